Imports System.Drawing
Imports System.Windows.Forms
Imports System.Runtime.InteropServices


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vwHeaderPane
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblOffline = New System.Windows.Forms.Label
        Me.vwTitle = New VivoWriter.Controls.vwLinkLabel
        Me.SuspendLayout()
        '
        'lblOffline
        '
        Me.lblOffline.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblOffline.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblOffline.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblOffline.Location = New System.Drawing.Point(177, 8)
        Me.lblOffline.Name = "lblOffline"
        Me.lblOffline.Size = New System.Drawing.Size(39, 17)
        Me.lblOffline.Text = "offline"
        Me.lblOffline.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblOffline.Visible = False
        '
        'vwTitle
        '
        Me.vwTitle.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.vwTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.vwTitle.Location = New System.Drawing.Point(8, 7)
        Me.vwTitle.Name = "vwTitle"
        Me.vwTitle.Size = New System.Drawing.Size(158, 17)
        Me.vwTitle.TabIndex = 4
        Me.vwTitle.Text = "Title"
        '
        'vwHeaderPane
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.lblOffline)
        Me.Controls.Add(Me.vwTitle)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Name = "vwHeaderPane"
        Me.Size = New System.Drawing.Size(223, 30)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblOffline As System.Windows.Forms.Label
    Friend WithEvents vwTitle As VivoWriter.Controls.vwLinkLabel
End Class
