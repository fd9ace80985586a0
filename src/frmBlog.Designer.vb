<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBlog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBlog))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuItemDefaultAction = New System.Windows.Forms.MenuItem
        Me.menuItemMenu = New System.Windows.Forms.MenuItem
        Me.menuItemNew = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.menuItemPublish = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.contextMenuBlog = New System.Windows.Forms.ContextMenu
        Me.contextMenuItemOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.panelTop = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboCount = New System.Windows.Forms.ComboBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.contextMenuHeader = New System.Windows.Forms.ContextMenu
        Me.menuItemAll = New System.Windows.Forms.MenuItem
        Me.menuItemDrafts = New System.Windows.Forms.MenuItem
        Me.menuItemRecent = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.menuItemMore = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.menuItemFilter = New System.Windows.Forms.MenuItem
        Me.Button1 = New System.Windows.Forms.Button
        Me.vwBlogPost = New VivoWriter.vwListview1
        Me.VwImageButton1 = New VivoWriter.Controls.vwImageButton
        Me.vwTextWatermarkFilter = New VivoWriter.Controls.vwTextboxWatermark
        Me.vwHeader = New VivoWriter.vwHeaderPane
        Me.panelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.menuItemDefaultAction)
        Me.mainMenu1.MenuItems.Add(Me.menuItemMenu)
        '
        'menuItemDefaultAction
        '
        Me.menuItemDefaultAction.Enabled = False
        Me.menuItemDefaultAction.Text = "&Delete"
        '
        'menuItemMenu
        '
        Me.menuItemMenu.MenuItems.Add(Me.menuItemNew)
        Me.menuItemMenu.MenuItems.Add(Me.MenuItem13)
        Me.menuItemMenu.MenuItems.Add(Me.menuItemPublish)
        Me.menuItemMenu.MenuItems.Add(Me.MenuItem1)
        Me.menuItemMenu.MenuItems.Add(Me.MenuItem2)
        Me.menuItemMenu.Text = "&Menu"
        '
        'menuItemNew
        '
        Me.menuItemNew.Text = "&New "
        '
        'MenuItem13
        '
        Me.MenuItem13.Text = "-"
        '
        'menuItemPublish
        '
        Me.menuItemPublish.Enabled = False
        Me.menuItemPublish.Text = "&Publish"
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "-"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem8)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem6)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem9)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem7)
        Me.MenuItem2.Text = "&Select Items"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "All"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "All Below"
        '
        'MenuItem8
        '
        Me.MenuItem8.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "Drafts"
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "Published"
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "-"
        '
        'MenuItem7
        '
        Me.MenuItem7.Text = "Several"
        '
        'contextMenuBlog
        '
        Me.contextMenuBlog.MenuItems.Add(Me.contextMenuItemOpen)
        Me.contextMenuBlog.MenuItems.Add(Me.MenuItem12)
        Me.contextMenuBlog.MenuItems.Add(Me.MenuItem11)
        Me.contextMenuBlog.MenuItems.Add(Me.MenuItem10)
        '
        'contextMenuItemOpen
        '
        Me.contextMenuItemOpen.Text = "&Open..."
        '
        'MenuItem12
        '
        Me.MenuItem12.Text = "Publish"
        '
        'MenuItem11
        '
        Me.MenuItem11.Text = "-"
        '
        'MenuItem10
        '
        Me.MenuItem10.Text = "&Delete"
        '
        'panelTop
        '
        Me.panelTop.BackColor = System.Drawing.SystemColors.Info
        Me.panelTop.Controls.Add(Me.VwImageButton1)
        Me.panelTop.Controls.Add(Me.Button1)
        Me.panelTop.Controls.Add(Me.Label1)
        Me.panelTop.Controls.Add(Me.cboCount)
        Me.panelTop.Controls.Add(Me.lblTitle)
        Me.panelTop.Controls.Add(Me.vwTextWatermarkFilter)
        Me.panelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelTop.Location = New System.Drawing.Point(0, 27)
        Me.panelTop.Name = "panelTop"
        Me.panelTop.Size = New System.Drawing.Size(240, 55)
        Me.panelTop.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(84, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 16)
        Me.Label1.Text = "items"
        '
        'cboCount
        '
        Me.cboCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cboCount.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cboCount.Items.Add("10")
        Me.cboCount.Items.Add("25")
        Me.cboCount.Items.Add("50")
        Me.cboCount.Items.Add("100")
        Me.cboCount.Items.Add("500")
        Me.cboCount.Location = New System.Drawing.Point(42, 5)
        Me.cboCount.Name = "cboCount"
        Me.cboCount.Size = New System.Drawing.Size(41, 20)
        Me.cboCount.TabIndex = 4
        Me.cboCount.Text = "500"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTitle.Location = New System.Drawing.Point(7, 7)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(34, 16)
        Me.lblTitle.Text = "Show:"
        '
        'contextMenuHeader
        '
        Me.contextMenuHeader.MenuItems.Add(Me.menuItemAll)
        Me.contextMenuHeader.MenuItems.Add(Me.menuItemDrafts)
        Me.contextMenuHeader.MenuItems.Add(Me.menuItemRecent)
        Me.contextMenuHeader.MenuItems.Add(Me.MenuItem16)
        Me.contextMenuHeader.MenuItems.Add(Me.menuItemMore)
        Me.contextMenuHeader.MenuItems.Add(Me.MenuItem14)
        Me.contextMenuHeader.MenuItems.Add(Me.menuItemFilter)
        '
        'menuItemAll
        '
        Me.menuItemAll.Checked = True
        Me.menuItemAll.Text = "All"
        '
        'menuItemDrafts
        '
        Me.menuItemDrafts.Text = "&Drafts"
        '
        'menuItemRecent
        '
        Me.menuItemRecent.Text = "&Recent"
        '
        'MenuItem16
        '
        Me.MenuItem16.Text = "-"
        '
        'menuItemMore
        '
        Me.menuItemMore.Text = "Load more..."
        '
        'MenuItem14
        '
        Me.MenuItem14.Text = "-"
        '
        'menuItemFilter
        '
        Me.menuItemFilter.Text = "Filter"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(203, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(31, 20)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Go"
        '
        'vwBlogPost
        '
        Me.vwBlogPost.Column1Left = 5
        Me.vwBlogPost.Column2Left = 28
        Me.vwBlogPost.ContextMenu = Me.contextMenuBlog
        Me.vwBlogPost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vwBlogPost.Location = New System.Drawing.Point(0, 82)
        Me.vwBlogPost.Name = "vwBlogPost"
        Me.vwBlogPost.Size = New System.Drawing.Size(240, 186)
        Me.vwBlogPost.TabIndex = 17
        '
        'VwImageButton1
        '
        Me.VwImageButton1.Image = CType(resources.GetObject("VwImageButton1.Image"), System.Drawing.Image)
        Me.VwImageButton1.Location = New System.Drawing.Point(158, 3)
        Me.VwImageButton1.Name = "VwImageButton1"
        Me.VwImageButton1.Size = New System.Drawing.Size(76, 20)
        Me.VwImageButton1.TabIndex = 8
        Me.VwImageButton1.Text = "Texting"
        '
        'vwTextWatermarkFilter
        '
        Me.vwTextWatermarkFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.vwTextWatermarkFilter.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.vwTextWatermarkFilter.Location = New System.Drawing.Point(7, 30)
        Me.vwTextWatermarkFilter.Name = "vwTextWatermarkFilter"
        Me.vwTextWatermarkFilter.Size = New System.Drawing.Size(192, 21)
        Me.vwTextWatermarkFilter.TabIndex = 6
        Me.vwTextWatermarkFilter.WatermarkText = "Filter posts"
        '
        'vwHeader
        '
        Me.vwHeader.ContextMenu = Me.contextMenuHeader
        Me.vwHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.vwHeader.Location = New System.Drawing.Point(0, 0)
        Me.vwHeader.Name = "vwHeader"
        Me.vwHeader.Size = New System.Drawing.Size(240, 27)
        Me.vwHeader.TabIndex = 19
        '
        'frmBlog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.vwBlogPost)
        Me.Controls.Add(Me.panelTop)
        Me.Controls.Add(Me.vwHeader)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmBlog"
        Me.Text = "Blog Form"
        Me.panelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents menuItemDefaultAction As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemMenu As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemNew As System.Windows.Forms.MenuItem
    Friend WithEvents vwBlogPost As VivoWriter.vwListview1
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemPublish As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents contextMenuBlog As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents contextMenuItemOpen As System.Windows.Forms.MenuItem
    Friend WithEvents panelTop As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCount As System.Windows.Forms.ComboBox
    Friend WithEvents vwTextWatermarkFilter As VivoWriter.Controls.vwTextboxWatermark
    Friend WithEvents vwHeader As VivoWriter.vwHeaderPane
    Friend WithEvents contextMenuHeader As System.Windows.Forms.ContextMenu
    Friend WithEvents menuItemAll As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemDrafts As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemRecent As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemMore As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemFilter As System.Windows.Forms.MenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents VwImageButton1 As VivoWriter.Controls.vwImageButton
End Class
