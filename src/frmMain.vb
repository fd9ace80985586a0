' Lists the blog accounts stored in the SQL Server Compact "Blog" table in a custom list view,
' then adds a fixed entry for creating a new account. Menu clicks and list activation both go
' through SelectListItem. It opens the account wizard for the new-account entry and a blog form
' for a stored account. ConfigView enables the Delete, Post and Select menu items only while an
' item is selected. When the wizard returns OK, the list is reloaded before the new blog can be
' opened.
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlServerCe

Public Class frmMain

#Region " Global Variables "

    Private fontBrushSelected As Brush
    Private fontBrush As Brush

    Private fontBold As Font
    Private fontRegular As Font

#End Region

#Region " Menu Handlers "

    Private Sub menuItemSelect_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles menuItemSelect.Click

        SelectListItem()

    End Sub

    Private Sub menuItemAccount_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles menuItemAccount.Click

        CreateAccount()

    End Sub

    Private Sub menuItemExit_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles menuItemExit.Click

        Application.Exit()

    End Sub

#End Region

#Region " Listview Handlers "

    Private Sub vwAccounts_ItemActivate( _
        ByVal sender As Object, _
        ByVal e As EventArgs _
        ) Handles vwAccounts.ItemActivate

        SelectListItem()

    End Sub

    Private Sub vwAccounts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vwAccounts.SelectedIndexChanged
        ConfigView()
    End Sub

#End Region

#Region " Form Events "

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Vivo Writer"

        LoadAccounts()
        ConfigView()

    End Sub

#End Region

#Region " Core Functions "

    Private Sub LoadAccounts()

        vwAccounts.Items.Clear()

        Dim sql As String

        Dim dt As DataTable

        Dim da As SqlCeDataAdapter
        Dim cmd As SqlCeCommand

        'setup database connection
        da = New SqlCeDataAdapter
        ' Renames the adapter's default "Table" result to "Blog"; the code still reads it by
        ' position through ds.Tables(0).
        da.TableMappings.Add("Table", "Blog")

        sql = "SELECT * FROM Blog"

        cmd = New SqlCeCommand(sql)
        cmd.CommandType = CommandType.Text

        ' The adapter runs this command during Fill, so the command needs its connection before
        ' that call.
        SetConnection(cmd)
        da.SelectCommand = cmd

        Dim ds As DataSet = New DataSet()

        'load this place up
        If da.Fill(ds) > 0 Then
            dt = ds.Tables(0)

            Dim dr As DataRow

            For Each dr In dt.Rows
                vwAccounts.AddListViewItem( _
                    dr("UniqueId").ToString, _
                    dr("Name").ToString, _
                    "", _
                    "", _
                    VivoWriter.Controls.vwListViewItemIcon.Blog, _
                    True _
                )
            Next
        End If

        ' Added after the stored rows, even when Fill returns no rows, so the list always ends
        ' with it. Its value "-1" is the marker that SelectListItem turns into a call to
        ' CreateAccount.
        vwAccounts.AddListViewItem( _
            "-1", _
            "New Blog Account", _
            "Tap to setup a new account", _
            "", _
            VivoWriter.Controls.vwListViewItemIcon.Blog_Add, _
            False _
        )
    End Sub

    Private Sub CreateAccount()
        Dim t As New frmAccountWizzard

        Dim dr As DialogResult

        dr = t.ShowDialog()

        If dr = DialogResult.OK Then
            ' Reloads first so the new account is in the list before its blog form opens. The
            ' wizard is disposed only after its checkbox and BlogId have been read.
            LoadAccounts()

            If t.chkUseBlog.Checked = True Then
                ShowBlog(t.BlogId)
            End If
        End If
        t.Dispose()

    End Sub

    Private Sub ConfigView()
        Dim li As ListViewItem

        li = vwAccounts.SelectedItem

        menuItemDelete.Enabled = Not li Is Nothing
        menuItemPost.Enabled = Not li Is Nothing
        menuItemSelect.Enabled = Not li Is Nothing

    End Sub

    Private Sub ShowBlog(ByVal blogId As Integer)
        'do blog setup stuff, then display form
        If ConnectToBlog(blogId) Then
            ' Shown modelessly, and only when ConnectToBlog returns True.
            Dim t As New frmBlog

            'show form
            t.Show()
        End If
    End Sub

    Private Sub SelectListItem()
        ' An empty value does nothing. Any other value is converted implicitly to Integer for
        ' ShowBlog, so "7" opens blog 7.
        If vwAccounts.SelectedItemValue = "" Then
        ElseIf vwAccounts.SelectedItemValue = "-1" Then
            CreateAccount()
        Else
            ShowBlog(vwAccounts.SelectedItemValue)
        End If
    End Sub

#End Region

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        Me.MinimizeBox = False
    End Sub

    Public Shared Sub Main()
        ' Starts the message loop with the default instance of this form.
        Application.Run(My.Forms.frmMain)
    End Sub

End Class
