<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPost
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
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.menuItemPublish = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.menuItemPostOptions = New System.Windows.Forms.MenuItem()
        Me.menuItemCancelPost = New System.Windows.Forms.MenuItem()
        Me.panelContent = New System.Windows.Forms.Panel()
        Me.txtContent = New System.Windows.Forms.TextBox()
        Me.panelTitle = New System.Windows.Forms.Panel()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.panelCategories = New System.Windows.Forms.Panel()
        Me.lblCategories = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.panelOptions = New System.Windows.Forms.Panel()
        Me.panelContent.SuspendLayout()
        Me.panelTitle.SuspendLayout()
        Me.panelCategories.SuspendLayout()
        Me.panelOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItemPublish)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'menuItemPublish
        '
        Me.menuItemPublish.Text = "&Publish"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem7)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem13)
        Me.MenuItem2.MenuItems.Add(Me.menuItemPostOptions)
        Me.MenuItem2.MenuItems.Add(Me.menuItemCancelPost)
        Me.MenuItem2.Text = "&Menu"
        '
        'MenuItem3
        '
        Me.MenuItem3.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem3.MenuItems.Add(Me.MenuItem15)
        Me.MenuItem3.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem3.Text = "Save draft"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "Save local draft"
        '
        'MenuItem15
        '
        Me.MenuItem15.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "Post draft to blog"
        '
        'MenuItem7
        '
        Me.MenuItem7.MenuItems.Add(Me.MenuItem8)
        Me.MenuItem7.MenuItems.Add(Me.MenuItem9)
        Me.MenuItem7.MenuItems.Add(Me.MenuItem10)
        Me.MenuItem7.MenuItems.Add(Me.MenuItem11)
        Me.MenuItem7.MenuItems.Add(Me.MenuItem12)
        Me.MenuItem7.Text = "Insert"
        '
        'MenuItem8
        '
        Me.MenuItem8.Text = "Picture"
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "Video"
        '
        'MenuItem10
        '
        Me.MenuItem10.Text = "Audio"
        '
        'MenuItem11
        '
        Me.MenuItem11.Text = "-"
        '
        'MenuItem12
        '
        Me.MenuItem12.Text = "Attachment"
        '
        'MenuItem13
        '
        Me.MenuItem13.Text = "-"
        '
        'menuItemPostOptions
        '
        Me.menuItemPostOptions.Text = "Post Options..."
        '
        'menuItemCancelPost
        '
        Me.menuItemCancelPost.Text = "Cancel Post"
        '
        'panelContent
        '
        Me.panelContent.Controls.Add(Me.txtContent)
        Me.panelContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelContent.Location = New System.Drawing.Point(0, 28)
        Me.panelContent.Name = "panelContent"
        Me.panelContent.Size = New System.Drawing.Size(240, 200)
        '
        'txtContent
        '
        Me.txtContent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtContent.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtContent.Location = New System.Drawing.Point(5, 2)
        Me.txtContent.Multiline = True
        Me.txtContent.Name = "txtContent"
        Me.txtContent.Size = New System.Drawing.Size(231, 194)
        Me.txtContent.TabIndex = 0
        '
        'panelTitle
        '
        Me.panelTitle.Controls.Add(Me.txtTitle)
        Me.panelTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelTitle.Location = New System.Drawing.Point(0, 0)
        Me.panelTitle.Name = "panelTitle"
        Me.panelTitle.Size = New System.Drawing.Size(240, 28)
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTitle.Location = New System.Drawing.Point(5, 4)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(231, 19)
        Me.txtTitle.TabIndex = 1
        Me.txtTitle.Text = "Enter a post title..."
        '
        'panelCategories
        '
        Me.panelCategories.Controls.Add(Me.lblCategories)
        Me.panelCategories.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelCategories.Location = New System.Drawing.Point(0, 228)
        Me.panelCategories.Name = "panelCategories"
        Me.panelCategories.Size = New System.Drawing.Size(240, 20)
        Me.panelCategories.Visible = False
        '
        'lblCategories
        '
        Me.lblCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCategories.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCategories.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblCategories.Location = New System.Drawing.Point(5, 4)
        Me.lblCategories.Name = "lblCategories"
        Me.lblCategories.Size = New System.Drawing.Size(231, 16)
        Me.lblCategories.Text = "Set categories"
        '
        'lblDate
        '
        Me.lblDate.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblDate.Location = New System.Drawing.Point(5, 2)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(175, 16)
        Me.lblDate.Text = "September 26, 2010"
        '
        'panelOptions
        '
        Me.panelOptions.Controls.Add(Me.lblDate)
        Me.panelOptions.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelOptions.Location = New System.Drawing.Point(0, 248)
        Me.panelOptions.Name = "panelOptions"
        Me.panelOptions.Size = New System.Drawing.Size(240, 20)
        '
        'frmPost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.panelContent)
        Me.Controls.Add(Me.panelTitle)
        Me.Controls.Add(Me.panelCategories)
        Me.Controls.Add(Me.panelOptions)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmPost"
        Me.Text = "Post"
        Me.panelContent.ResumeLayout(False)
        Me.panelTitle.ResumeLayout(False)
        Me.panelCategories.ResumeLayout(False)
        Me.panelOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents menuItemPublish As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemCancelPost As System.Windows.Forms.MenuItem
    Friend WithEvents panelContent As System.Windows.Forms.Panel
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents panelTitle As System.Windows.Forms.Panel
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtContent As System.Windows.Forms.TextBox
    Friend WithEvents menuItemPostOptions As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents panelCategories As System.Windows.Forms.Panel
    Friend WithEvents lblCategories As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents panelOptions As System.Windows.Forms.Panel

End Class
