Imports VivoWriter.Components

Public Class AccountTests
    Inherits Fixture

    <Fact>
    Public Sub MainWindowListsStoredAccountsThenNewAccountRow()
        ' One account is stored for the fixture's server, so the list holds that account and then
        ' the fixed row for adding an account.
        Call New UserBlog().Insert("7", "Test Blog", Server.Url, "jdoe", "secret", "0", "1")
        Dim main = Shown(Of frmMain)()
        Assert.Equal("Vivo Writer", main.Text)
        Assert.Equal(2, main.vwAccounts.Items.Count)
        Assert.Equal("Test Blog", main.vwAccounts.Items(0).Text)
        Assert.Equal("New Blog Account", main.vwAccounts.Items(1).Text)
    End Sub

    <Fact>
    Public Sub WizardStoresTheServersBlogAndItOpens()
        ' A row with another blog id and an unused port is stored first, so the checks on blogid
        ' "7" below only pass if the wizard's BlogId names the row it stored itself.
        Call New UserBlog().Insert("", "Other", "http://127.0.0.1:1/", "x", "y", "0", "0")
        Dim wizard = Shown(Of frmAccountWizzard)()
        wizard.cboAccountType.SelectedValue = CStr(CInt(BlogServices.BlogType.Metaweblog))
        wizard.menuItemContinue.PerformClick()
        wizard.txtUrl.Text = Server.Url
        wizard.txtUserName.Text = "jdoe"
        wizard.txtPassword.Text = "secret"
        ' This second Continue tests the connection: the server's getUsersBlogs answer supplies
        ' the name "Test Blog" and the name panel is shown.
        wizard.menuItemContinue.PerformClick()
        Assert.True(wizard.panelName.Visible)
        Assert.Equal("Test Blog", wizard.txtBlogname.Text)
        wizard.menuItemContinue.PerformClick()
        Assert.Equal(DialogResult.OK, wizard.DialogResult)

        Assert.True(ConnectToBlog(wizard.BlogId))
        Assert.Equal("7", CurrentData.Struct.blogid)
        Assert.Equal("Test Blog", CurrentData.Struct.blogName)
    End Sub

    <Fact>
    Public Sub EachConnectionTestAfterGoingBackIsJudgedAfresh()
        ' The first connection-error dialog is answered OK and the second Cancel. seen collects
        ' each dialog's message, so its count is the number of failed connection tests.
        Dim seen = Answering(DialogResult.OK, DialogResult.Cancel)
        Dim wizard = Shown(Of frmAccountWizzard)()
        wizard.cboAccountType.SelectedValue = CStr(CInt(BlogServices.BlogType.Metaweblog))
        wizard.menuItemContinue.PerformClick()
        wizard.txtUrl.Text = Server.Url
        wizard.txtPassword.Text = "secret"
        wizard.menuItemContinue.PerformClick()
        Assert.Equal("Test Blog", wizard.txtBlogname.Text)

        wizard.menuItemBack.PerformClick()
        ' With a wrong password the server faults, one dialog appears, and the name field no
        ' longer holds the earlier result.
        wizard.txtPassword.Text = "wrong"
        wizard.menuItemContinue.PerformClick()
        Assert.Single(seen)
        Assert.Equal("jdoe", wizard.txtBlogname.Text)

        wizard.menuItemBack.PerformClick()
        wizard.menuItemBack.PerformClick()
        ' Switching the account type and continuing again gives a second failed test, answered
        ' Cancel, which leaves the wizard on its account panel.
        wizard.cboAccountType.SelectedValue = CStr(CInt(BlogServices.BlogType.Blogger))
        wizard.menuItemContinue.PerformClick()
        wizard.menuItemContinue.PerformClick()
        Assert.Equal(2, seen.Count)
        Assert.True(wizard.panelAccount.Visible)
    End Sub

    <Fact>
    Public Sub WrongPasswordReachesTheCallerWithTheServersText()
        ' The fault string from the server's credential check must reach the caller in the
        ' exception message.
        Dim provider As New BlogServices.MetaweblogProvider(Server.Url, "jdoe", "wrong")
        Dim ex = Assert.ThrowsAny(Of Exception)(Function() provider.getBlog())
        Assert.Contains("Invalid user name or password", ex.Message)
    End Sub
End Class
