' Collects post options in a dialog: a set of blog categories and a publish date and time. On
' load, when the current blog id is non-empty, categories are fetched from the current provider.
' Each category becomes a checkable list item whose text is shortened by CleanCategory, whose Tag
' keeps the full description, and whose check state comes from SelectedCategory, so that property
' must be set before the form loads. PublishDate merges the date picker's date with the time
' picker's time.
Imports VivoWriter.Components

Public Class frmPostOptions

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Comma-separated category descriptions, compared case-insensitively on load to decide which
    ''' items start checked.
    ''' </summary>
    Private _SelectedCategory As String = ""
    Public Property SelectedCategory() As String
        Get
            Return _SelectedCategory
        End Get
        Set(ByVal Value As String)
            _SelectedCategory = Value
        End Set
    End Property

    Public ReadOnly Property PublishDate() As Date
        Get
            Dim lngYear As Integer = Me.dtpDate.Value.Year
            Dim lngMonth As Integer = Me.dtpDate.Value.Month
            Dim lngDay As Integer = Me.dtpDate.Value.Day
            Dim lngHour As Integer = Me.dtpTime.Value.Hour
            Dim lngMinute As Integer = Me.dtpTime.Value.Minute
            ' Seconds also come from the time picker, and any milliseconds are dropped.
            Dim dtPublish As Date = New DateTime(lngYear, lngMonth, lngDay, lngHour, lngMinute, Me.dtpTime.Value.Second)

            Return dtPublish
        End Get
    End Property
    Private Sub menuItemCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub menuItemOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemOK.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub frmPostOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ResizeColumnHeader()

        Me.lviewCategories.Items.Clear()

        If (CurrentData.Struct.blogid <> "") Then
            'get categories
            Dim excLast As Exception = Nothing

            Try
                Using wait As New Utility.WaitCursor()
                    'Request categories
                    Dim ctgArray As VivoWriter.Components.Structs.CategoryInfo() = CurrentProvider.getCategories(CurrentData.Struct.blogid)

                    If (Not ctgArray Is Nothing) Then
                        Dim lvItem As ListViewItem
                        Dim ctgInfo As VivoWriter.Components.Structs.CategoryInfo
                        For Each ctgInfo In ctgArray
                            lvItem = New ListViewItem(Me.CleanCategory(ctgInfo.description))
                            lvItem.Tag = ctgInfo.description
                            lvItem.Checked = Me.IsCategorySelected(ctgInfo.description)
                            Me.lviewCategories.Items.Add(lvItem)
                        Next

                        'show hide controls
                        Me.lviewCategories.Visible = (Me.lviewCategories.Items.Count > 0)
                        Me.lblCategories.Visible = (Me.lviewCategories.Items.Count > 0)
                    End If
                End Using
            Catch ex As Exception
                excLast = ex
            End Try

            ' The error is reported after the Try, by which point the wait cursor object has
            ' already been disposed.
            If (Not excLast Is Nothing) Then
                [Global].HandleConnectionError(excLast, "Unable to connect to retrieve blog categories.")
            End If
        End If
    End Sub

    Private Sub frmPostOptions_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.ResizeColumnHeader()
    End Sub

    Private Sub ResizeColumnHeader()
        Me.columnHeadName.Width = Me.lviewCategories.Width - Global.Microsoft.Controls.NativeMethods.GetSystemMetrics(2)
    End Sub

    Private Function CleanCategory(ByVal value As String) As String
        'split by colon
        Dim strTmp() As String = value.Split("(:)".ToCharArray())
        Dim strReturn As String = value

        If (strTmp.Length >= 3) Then
            If (IsNumeric(strTmp(strTmp.Length - 2))) Then
                If (strTmp(strTmp.Length - 3) = "ID") Then
                    strReturn = strTmp(0)
                End If
            End If
        End If

        Return strReturn
    End Function

    Private Function IsCategorySelected(ByVal Value As String) As Boolean
        Dim blnSelected As Boolean = False

        If (Me.SelectedCategory <> "") Then
            ' Commas are wrapped around both sides so only whole entries match: with "news,tech",
            ' "Tech" matches through ",tech," but "tec" does not.
            blnSelected = (InStr("," + Me.SelectedCategory.Trim().ToLower() + ",", "," + Value.ToLower() + ",") > 0)
        End If

        Return blnSelected
    End Function
End Class
