<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountWizzard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenuMain As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mainMenuMain = New System.Windows.Forms.MainMenu()
        Me.menuItemBack = New System.Windows.Forms.MenuItem()
        Me.menuItemContinue = New System.Windows.Forms.MenuItem()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtUrl = New System.Windows.Forms.TextBox()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.panelAccount = New System.Windows.Forms.Panel()
        Me.panelName = New System.Windows.Forms.Panel()
        Me.chkUseBlog = New System.Windows.Forms.CheckBox()
        Me.txtBlogname = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.panelAccountType = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboAccountType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.chkSavePassword = New System.Windows.Forms.CheckBox()
        Me.panelAccount.SuspendLayout()
        Me.panelName.SuspendLayout()
        Me.panelAccountType.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenuMain
        '
        Me.mainMenuMain.MenuItems.Add(Me.menuItemBack)
        Me.mainMenuMain.MenuItems.Add(Me.menuItemContinue)
        '
        'menuItemBack
        '
        Me.menuItemBack.Text = "&Cancel"
        '
        'menuItemContinue
        '
        Me.menuItemContinue.Text = "&Continue"
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(15, 15)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(165, 20)
        Me.lblTitle.Text = "Add a blog account"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(15, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 20)
        Me.Label2.Text = "&Web address:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(15, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(194, 20)
        Me.Label3.Text = "&Username:"
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(15, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(194, 20)
        Me.Label4.Text = "&Password:"
        '
        'txtUrl
        '
        Me.txtUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUrl.Location = New System.Drawing.Point(15, 55)
        Me.txtUrl.Multiline = True
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(196, 43)
        Me.txtUrl.TabIndex = 0
        '
        'txtUserName
        '
        Me.txtUserName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserName.Location = New System.Drawing.Point(15, 119)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(196, 21)
        Me.txtUserName.TabIndex = 1
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.Location = New System.Drawing.Point(15, 161)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(196, 21)
        Me.txtPassword.TabIndex = 2
        '
        'panelAccount
        '
        Me.panelAccount.Controls.Add(Me.chkSavePassword)
        Me.panelAccount.Controls.Add(Me.txtUrl)
        Me.panelAccount.Controls.Add(Me.lblTitle)
        Me.panelAccount.Controls.Add(Me.Label2)
        Me.panelAccount.Controls.Add(Me.txtPassword)
        Me.panelAccount.Controls.Add(Me.Label4)
        Me.panelAccount.Controls.Add(Me.txtUserName)
        Me.panelAccount.Controls.Add(Me.Label3)
        Me.panelAccount.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelAccount.Location = New System.Drawing.Point(0, 148)
        Me.panelAccount.Name = "panelAccount"
        Me.panelAccount.Size = New System.Drawing.Size(227, 233)
        '
        'panelName
        '
        Me.panelName.Controls.Add(Me.chkUseBlog)
        Me.panelName.Controls.Add(Me.txtBlogname)
        Me.panelName.Controls.Add(Me.Label5)
        Me.panelName.Controls.Add(Me.Label6)
        Me.panelName.Controls.Add(Me.Label7)
        Me.panelName.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelName.Location = New System.Drawing.Point(0, 381)
        Me.panelName.Name = "panelName"
        Me.panelName.Size = New System.Drawing.Size(227, 177)
        '
        'chkUseBlog
        '
        Me.chkUseBlog.Location = New System.Drawing.Point(15, 129)
        Me.chkUseBlog.Name = "chkUseBlog"
        Me.chkUseBlog.Size = New System.Drawing.Size(100, 20)
        Me.chkUseBlog.TabIndex = 1
        Me.chkUseBlog.Text = "Use this blog"
        '
        'txtBlogname
        '
        Me.txtBlogname.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBlogname.Location = New System.Drawing.Point(15, 55)
        Me.txtBlogname.Name = "txtBlogname"
        Me.txtBlogname.Size = New System.Drawing.Size(196, 21)
        Me.txtBlogname.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(15, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 20)
        Me.Label5.Text = "Blog Ready"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(15, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 20)
        Me.Label6.Text = "Blog Name:"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(15, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(192, 23)
        Me.Label7.Text = "You are now ready to use this blog."
        '
        'panelAccountType
        '
        Me.panelAccountType.Controls.Add(Me.Label9)
        Me.panelAccountType.Controls.Add(Me.cboAccountType)
        Me.panelAccountType.Controls.Add(Me.Label1)
        Me.panelAccountType.Controls.Add(Me.Label8)
        Me.panelAccountType.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelAccountType.Location = New System.Drawing.Point(0, 0)
        Me.panelAccountType.Name = "panelAccountType"
        Me.panelAccountType.Size = New System.Drawing.Size(227, 148)
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label9.Location = New System.Drawing.Point(15, 87)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(192, 31)
        Me.Label9.Text = "Above are the list of support services.  Select one to continue."
        '
        'cboAccountType
        '
        Me.cboAccountType.Location = New System.Drawing.Point(15, 55)
        Me.cboAccountType.Name = "cboAccountType"
        Me.cboAccountType.Size = New System.Drawing.Size(196, 22)
        Me.cboAccountType.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 20)
        Me.Label1.Text = "Blog Account Type"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(15, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(119, 20)
        Me.Label8.Text = "Select type:"
        '
        'chkSavePassword
        '
        Me.chkSavePassword.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkSavePassword.Location = New System.Drawing.Point(15, 187)
        Me.chkSavePassword.Name = "chkSavePassword"
        Me.chkSavePassword.Size = New System.Drawing.Size(119, 20)
        Me.chkSavePassword.TabIndex = 3
        Me.chkSavePassword.Text = "&Save password"
        '
        'frmAccountWizzard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.panelName)
        Me.Controls.Add(Me.panelAccount)
        Me.Controls.Add(Me.panelAccountType)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenuMain
        Me.Name = "frmAccountWizzard"
        Me.Text = "Renmelix Writer"
        Me.panelAccount.ResumeLayout(False)
        Me.panelName.ResumeLayout(False)
        Me.panelAccountType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents menuItemBack As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemContinue As System.Windows.Forms.MenuItem
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUrl As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents panelAccount As System.Windows.Forms.Panel
    Friend WithEvents panelName As System.Windows.Forms.Panel
    Friend WithEvents chkUseBlog As System.Windows.Forms.CheckBox
    Friend WithEvents txtBlogname As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents panelAccountType As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboAccountType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents chkSavePassword As System.Windows.Forms.CheckBox
End Class
