''' <summary>
''' Walks a user through adding a blog account: pick a type, enter address and credentials, test the
''' connection, then name and save it. CurrentView holds the step, and both menu handlers change it
''' before calling ConfigView, which shows the matching panel, relabels the menu and runs
''' TestBlogAccount on reaching Connect. That test fills BlogData and the name box, moves the step
''' to Ready or back to Account, and calls ConfigView again. Finish saves through UserBlog.Insert,
''' keeps its result in BlogId and closes with OK.
''' </summary>
Public Class frmAccountWizzard

    Private CurrentView As CurrentViewEnum = CurrentViewEnum.Type
    Public BlogId As Integer = 0
    ''' <summary>
    ''' Set only by a connection test that read a blog; while Nothing, Finish saves an empty blog
    ''' id.
    ''' </summary>
    Public BlogData As Components.UserBlog = Nothing

    ''' <summary>
    ''' Connect has no panel of its own; ConfigView hides all three panels there and runs the test,
    ''' which moves the step on at once.
    ''' </summary>
    Private Enum CurrentViewEnum As Integer
        Type
        Account
        Connect
        Ready
    End Enum

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub menuItemBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemBack.Click
        Select Case CurrentView
            Case CurrentViewEnum.Type
                DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            Case CurrentViewEnum.Account
                CurrentView = CurrentViewEnum.Type
            Case Else
                ' From Connect or Ready, Back returns to Account, so a new test always needs
                ' another Continue.
                CurrentView = CurrentViewEnum.Account
        End Select
        ConfigView()
    End Sub

    Private Sub menuItemContinue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItemContinue.Click
        Select Case CurrentView
            Case CurrentViewEnum.Type
                CurrentView = CurrentViewEnum.Account
            Case CurrentViewEnum.Account
                CurrentView = CurrentViewEnum.Connect
            Case CurrentViewEnum.Connect
                CurrentView = CurrentViewEnum.Ready
            Case CurrentViewEnum.Ready
                Dim oUserBlog As New Components.UserBlog
                ' The blog id comes from the tested blog when one was read, else it is empty; the
                ' save-password box is passed as 1 or 0.
                BlogId = oUserBlog.Insert(If(BlogData IsNot Nothing, BlogData.Struct.blogid, ""), txtBlogname.Text, txtUrl.Text, _
                                          txtUserName.Text, txtPassword.Text, cboAccountType.SelectedValue, _
                                          IIf(Me.chkSavePassword.Checked, 1, 0))
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
        End Select
        ConfigView()
    End Sub

    Private Sub frmAccountWizzard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Vivo Writer"
        panelName.Visible = False
        panelAccount.Visible = False
        BindBlogType()
        ConfigView()

        txtUrl.Text = "http://blog.example/dnn512/DesktopModules/IndexItem/MetaWeblogHandler.ashx?tabid=63&ModuleId=389"
        txtUserName.Text = "jdoe"
        txtPassword.Text = "password"
    End Sub

    Private Sub ConfigView()
        panelAccountType.Visible = CurrentView = CurrentViewEnum.Type
        panelName.Visible = CurrentView = CurrentViewEnum.Ready
        panelAccount.Visible = CurrentView = CurrentViewEnum.Account

        If CurrentView <> CurrentViewEnum.Type Then
            menuItemBack.Text = "Back"
        Else
            menuItemBack.Text = "Cancel"
        End If

        If CurrentView <> CurrentViewEnum.Ready Then
            menuItemContinue.Text = "Continue"
        Else
            menuItemContinue.Text = "Finish"
        End If

        ' One Continue press can end on Ready or Account, because the test resets CurrentView and
        ' calls ConfigView again; a Retry answer sets Connect and repeats this path.
        If CurrentView = CurrentViewEnum.Connect Then
            TestBlogAccount()
        End If
    End Sub

    Private Sub TestBlogAccount()
        Dim ex As Exception = Nothing
        ' A result or name left by an earlier test must not pass this one.
        BlogData = Nothing
        txtBlogname.Text = ""
        Using oCursor As New Utility.WaitCursor
            Try
                Dim oProvider As BlogServices.IBlogProvider = Nothing
                ' Only Metaweblog builds a provider; Blogger and Blogspot leave it Nothing, so
                ' BlogData stays Nothing and the failure prompt is shown with no exception.
                Select Case CType(cboAccountType.SelectedValue, BlogServices.BlogType)
                    Case BlogServices.BlogType.Metaweblog
                        oProvider = New BlogServices.MetaweblogProvider(txtUrl.Text, txtUserName.Text, txtPassword.Text)
                    Case BlogServices.BlogType.Blogger
                    Case BlogServices.BlogType.Blogspot
                End Select
                If oProvider IsNot Nothing Then
                    BlogData = oProvider.getBlog
                    If BlogData IsNot Nothing Then
                        txtBlogname.Text = BlogData.Struct.blogName
                    End If
                End If

            Catch exc As Exception
                txtBlogname.Text = ""
                ex = exc
            End Try
        End Using

        If BlogData IsNot Nothing Then
            CurrentView = CurrentViewEnum.Ready
        Else
            CurrentView = CurrentViewEnum.Account
            ' Each test starts with the name cleared, so every failed test reaches the prompt. OK
            ' continues without a connection, Retry tests again, and any other answer stays on
            ' Account.
            If txtBlogname.Text = "" Then
                Select Case HandleConnectionError(ex, "Unable to connect to your blog.  Click ""OK"" to continue.")
                    Case Windows.Forms.DialogResult.OK
                        CurrentView = CurrentViewEnum.Ready
                    Case Windows.Forms.DialogResult.Retry
                        CurrentView = CurrentViewEnum.Connect
                End Select
            End If
        End If
        ConfigView()
        ' When no blog was read or its name is empty, the user name becomes the suggested blog
        ' name.
        If txtBlogname.Text = "" Then
            txtBlogname.Text = txtUserName.Text
        End If
    End Sub

    Private Sub BindBlogType()
        cboAccountType.Items.Clear()
        Dim enumBlogType As Type = GetType(BlogServices.BlogType)
        Dim table As New DataTable
        table.Columns.Add("Name")
        table.Columns.Add("Value")
        ' The public static fields of an enum are its members, so each member becomes one row;
        ' GetValue ignores its argument for static fields.
        For Each field As System.Reflection.FieldInfo In enumBlogType.GetFields(System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.Public)
            Dim valueRow As DataRow = table.NewRow
            valueRow("Name") = field.Name
            valueRow("Value") = CType(field.GetValue(field), Integer)
            table.Rows.Add(valueRow)
        Next
        ' Rows are sorted by name, and SelectedValue returns the Value column, which
        ' TestBlogAccount converts back to BlogType.
        cboAccountType.DataSource = New DataView(table, "", "Name", DataViewRowState.CurrentRows)
        cboAccountType.DisplayMember = "Name"
        cboAccountType.ValueMember = "Value"
    End Sub

End Class
