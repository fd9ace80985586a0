<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vwListview1
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lviewControl As Microsoft.Controls.ListViewOwnerDrawn
    Friend WithEvents colHeadControl As System.Windows.Forms.ColumnHeader

    Private WithEvents imageListSmall As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(vwListview1))
        Me.lviewControl = New Microsoft.Controls.ListViewOwnerDrawn
        Me.colHeadControl = New System.Windows.Forms.ColumnHeader
        imageListSmall = New System.Windows.Forms.ImageList
        Me.SuspendLayout()
        '
        'lviewControl
        '
        Me.lviewControl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lviewControl.Columns.Add(Me.colHeadControl)
        Me.lviewControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lviewControl.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lviewControl.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lviewControl.FullRowSelect = True
        Me.lviewControl.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lviewControl.Location = New System.Drawing.Point(0, 0)
        Me.lviewControl.Name = "lviewControl"
        Me.lviewControl.OwnerDraw = True
        Me.lviewControl.Size = New System.Drawing.Size(150, 150)
        Me.lviewControl.SmallImageList = Me.imageListSmall
        Me.lviewControl.TabIndex = 0
        Me.lviewControl.View = System.Windows.Forms.View.Details
        '
        'colHeadControl
        '
        Me.colHeadControl.Text = ""
        Me.colHeadControl.Width = 141
        '
        'imageListSmall
        '
        Me.imageListSmall.ImageSize = New System.Drawing.Size(30, 30)
        Me.imageListSmall.Images.Clear()
        Me.imageListSmall.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Icon))
        '
        'vwListview1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.lviewControl)
        Me.Name = "vwListview1"
        Me.ResumeLayout(False)

    End Sub

End Class
