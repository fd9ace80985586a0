Namespace Controls

    ''' <summary>
    ''' A list that its subclass paints itself, row by row, into OffScreen.
    ''' </summary>
    Public Class OwnerDrawnList
        Inherits Control

        Public ItemHeight As Integer = 30
        Public SelectedIndex As Integer = -1
        Public ReadOnly Items As New ArrayList
        Protected ReadOnly VScrollBar As New VScrollBar

        Public Sub New()
            VScrollBar.Dock = DockStyle.Right
            VScrollBar.Visible = False
            AddHandler VScrollBar.ValueChanged, Sub() Me.Invalidate()
            Me.Controls.Add(VScrollBar)
        End Sub

        ''' <summary>
        ''' How many more rows than the first fit in the client area.
        ''' </summary>
        Protected ReadOnly Property DrawCount() As Integer
            Get
                Return Math.Max(0, ClientSize.Height \ Math.Max(1, ItemHeight))
            End Get
        End Property

        Private _OffScreen As Bitmap
        Protected ReadOnly Property OffScreen() As Bitmap
            Get
                If _OffScreen Is Nothing OrElse _OffScreen.Size <> ClientSize Then
                    _OffScreen = New Bitmap(Math.Max(1, ClientSize.Width), Math.Max(1, ClientSize.Height))
                End If
                Return _OffScreen
            End Get
        End Property

        ''' <summary>
        ''' Black or white, whichever reads better on the given background.
        ''' </summary>
        Protected Function CalcTextColor(ByVal background As Color) As Color
            If background.GetBrightness() > 0.5 Then Return Color.Black
            Return Color.White
        End Function

    End Class

End Namespace
