<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Private mainMenuMobile As System.Windows.Forms.MainMenu
    Friend WithEvents menuItemSelect As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemMenu As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemOptions As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemPost As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemAccount As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemExit As System.Windows.Forms.MenuItem
    Friend WithEvents vwTitle As VivoWriter.Controls.vwTitlePane
    Friend WithEvents vwAccounts As VivoWriter.vwListview1

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenuMobile = New System.Windows.Forms.MainMenu
        Me.menuItemSelect = New System.Windows.Forms.MenuItem
        Me.menuItemMenu = New System.Windows.Forms.MenuItem
        Me.menuItemPost = New System.Windows.Forms.MenuItem
        Me.menuItemAccount = New System.Windows.Forms.MenuItem
        Me.menuItemDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.menuItemOptions = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.menuItemExit = New System.Windows.Forms.MenuItem
        Me.vwAccounts = New VivoWriter.vwListview1
        Me.vwTitle = New VivoWriter.Controls.vwTitlePane
        Me.SuspendLayout()
        '
        'mainMenuMobile
        '
        Me.mainMenuMobile.MenuItems.Add(Me.menuItemSelect)
        Me.mainMenuMobile.MenuItems.Add(Me.menuItemMenu)
        '
        'menuItemSelect
        '
        Me.menuItemSelect.Text = "&Select"
        '
        'menuItemMenu
        '
        Me.menuItemMenu.MenuItems.Add(Me.menuItemPost)
        Me.menuItemMenu.MenuItems.Add(Me.menuItemAccount)
        Me.menuItemMenu.MenuItems.Add(Me.menuItemDelete)
        Me.menuItemMenu.MenuItems.Add(Me.MenuItem1)
        Me.menuItemMenu.MenuItems.Add(Me.menuItemOptions)
        Me.menuItemMenu.MenuItems.Add(Me.MenuItem3)
        Me.menuItemMenu.MenuItems.Add(Me.menuItemExit)
        Me.menuItemMenu.Text = "&Menu"
        '
        'menuItemPost
        '
        Me.menuItemPost.Text = "New &Post"
        '
        'menuItemAccount
        '
        Me.menuItemAccount.Text = "New &Account"
        '
        'menuItemDelete
        '
        Me.menuItemDelete.Text = "&Delete"
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "-"
        '
        'menuItemOptions
        '
        Me.menuItemOptions.Text = "&Options..."
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "-"
        '
        'menuItemExit
        '
        Me.menuItemExit.Text = "E&xit"
        '
        'vwAccounts
        '
        Me.vwAccounts.Column1Left = 5
        Me.vwAccounts.Column2Left = 28
        Me.vwAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vwAccounts.Location = New System.Drawing.Point(0, 24)
        Me.vwAccounts.Name = "vwAccounts"
        Me.vwAccounts.Size = New System.Drawing.Size(240, 244)
        Me.vwAccounts.TabIndex = 15
        '
        'vwTitle
        '
        Me.vwTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.vwTitle.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.vwTitle.ForeColor = System.Drawing.SystemColors.MenuText
        Me.vwTitle.LeftPadding = 9
        Me.vwTitle.Location = New System.Drawing.Point(0, 0)
        Me.vwTitle.Name = "vwTitle"
        Me.vwTitle.Size = New System.Drawing.Size(240, 24)
        Me.vwTitle.TabIndex = 1
        Me.vwTitle.TabStop = False
        Me.vwTitle.Text = "Select an Account"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.vwAccounts)
        Me.Controls.Add(Me.vwTitle)
        Me.Menu = Me.mainMenuMobile
        Me.Name = "frmMain"
        Me.Text = "Vivo Writer"
        Me.ResumeLayout(False)

    End Sub

End Class
