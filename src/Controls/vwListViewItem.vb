' Holds one list entry's display data as public fields: an icon kind, title, description, date and
' state, plus a free Tag. Both constructors leave State at None.
Namespace Controls

Public Class vwListViewItem

    Public Tag As Object

    Public Icon As Controls.vwListViewItemIcon = Controls.vwListViewItemIcon.None
    Public Title As String = ""
    Public Description As String = ""
    ''' <summary>
    ''' Nothing here gives DateTime's default value, the minimum date, not a null.
    ''' </summary>
    Public [Date] As DateTime = Nothing

    Public State As Controls.vwListViewItemState = Controls.vwListViewItemState.None

    Public Sub New()

    End Sub

    Public Sub New(ByVal icon As Controls.vwListViewItemIcon, _
                   ByVal title As String, _
                   ByVal description As String, _
                   ByVal [date] As DateTime)
        Me.Icon = icon
        Me.Title = title
        Me.Description = description
        Me.Date = [date]
        Me.State = Controls.vwListViewItemState.None
    End Sub

End Class

End Namespace
