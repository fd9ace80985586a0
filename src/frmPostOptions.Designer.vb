<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPostOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents menuItemOK As System.Windows.Forms.MenuItem
    Friend WithEvents menuItemCancel As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.menuItemOK = New System.Windows.Forms.MenuItem()
        Me.menuItemCancel = New System.Windows.Forms.MenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpTime = New System.Windows.Forms.DateTimePicker()
        Me.lblCategories = New System.Windows.Forms.Label()
        Me.lviewCategories = New System.Windows.Forms.ListView()
        Me.columnHeadName = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        ' 
        ' mainMenu1
        ' 
        Me.mainMenu1.MenuItems.Add(Me.menuItemOK)
        Me.mainMenu1.MenuItems.Add(Me.menuItemCancel)
        ' 
        ' menuItemOK
        ' 
        Me.menuItemOK.Text = "OK"
        ' 
        ' menuItemCancel
        ' 
        Me.menuItemCancel.Text = "Cancel"
        ' 
        ' Label1
        ' 
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 16)
        Me.Label1.Text = "Post date and time"
        ' 
        ' dtpDate
        ' 
        Me.dtpDate.CustomFormat = "MMM dd, yyy"
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(3, 27)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(104, 22)
        Me.dtpDate.TabIndex = 1
        ' 
        ' dtpTime
        ' 
        Me.dtpTime.CustomFormat = "hh:mm tt"
        Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTime.Location = New System.Drawing.Point(112, 27)
        Me.dtpTime.Name = "dtpTime"
        Me.dtpTime.ShowUpDown = True
        Me.dtpTime.Size = New System.Drawing.Size(84, 22)
        Me.dtpTime.TabIndex = 2
        ' 
        ' lblCategories
        ' 
        Me.lblCategories.Location = New System.Drawing.Point(3, 67)
        Me.lblCategories.Name = "lblCategories"
        Me.lblCategories.Size = New System.Drawing.Size(150, 16)
        Me.lblCategories.Text = "Categories"
        ' 
        ' lviewCategories
        ' 
        Me.lviewCategories.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
        Me.lviewCategories.CheckBoxes = True
        Me.lviewCategories.Columns.Add(Me.columnHeadName)
        Me.lviewCategories.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lviewCategories.Location = New System.Drawing.Point(3, 86)
        Me.lviewCategories.Name = "lviewCategories"
        Me.lviewCategories.Size = New System.Drawing.Size(234, 179)
        Me.lviewCategories.TabIndex = 8
        Me.lviewCategories.View = System.Windows.Forms.View.Details
        ' 
        ' columnHeadName
        ' 
        Me.columnHeadName.Text = "Cateogry"
        Me.columnHeadName.Width = 224
        ' 
        ' frmPostOptions
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblCategories)
        Me.Controls.Add(Me.dtpTime)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lviewCategories)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmPostOptions"
        Me.Text = "Post Options"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCategories As System.Windows.Forms.Label
    Friend WithEvents lviewCategories As System.Windows.Forms.ListView
    Friend WithEvents columnHeadName As System.Windows.Forms.ColumnHeader

End Class
