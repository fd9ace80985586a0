<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents panelErrorDetail As System.Windows.Forms.Panel
    Friend WithEvents txtError As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents panelButtons As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents panelErrorMessage As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.panelErrorDetail = New System.Windows.Forms.Panel()
        Me.txtError = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.panelButtons = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.panelErrorMessage = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.vwTitle = New VivoWriter.Controls.vwTitlePane()
        Me.panelErrorDetail.SuspendLayout()
        Me.panelButtons.SuspendLayout()
        Me.panelErrorMessage.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Button2.Location = New System.Drawing.Point(171, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(59, 20)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "&Cancel"
        '
        'panelErrorDetail
        '
        Me.panelErrorDetail.Controls.Add(Me.txtError)
        Me.panelErrorDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelErrorDetail.Location = New System.Drawing.Point(0, 146)
        Me.panelErrorDetail.Name = "panelErrorDetail"
        Me.panelErrorDetail.Size = New System.Drawing.Size(240, 148)
        '
        'txtError
        '
        Me.txtError.Location = New System.Drawing.Point(10, 6)
        Me.txtError.Multiline = True
        Me.txtError.Name = "txtError"
        Me.txtError.ReadOnly = True
        Me.txtError.Size = New System.Drawing.Size(138, 57)
        Me.txtError.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(106, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(59, 20)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "&Retry"
        '
        'panelButtons
        '
        Me.panelButtons.Controls.Add(Me.Button2)
        Me.panelButtons.Controls.Add(Me.Button1)
        Me.panelButtons.Controls.Add(Me.Button3)
        Me.panelButtons.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelButtons.Location = New System.Drawing.Point(0, 106)
        Me.panelButtons.Name = "panelButtons"
        Me.panelButtons.Size = New System.Drawing.Size(240, 40)
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Ignore
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Button3.Location = New System.Drawing.Point(10, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(81, 20)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Work &Offline"
        '
        'panelErrorMessage
        '
        Me.panelErrorMessage.Controls.Add(Me.LinkLabel1)
        Me.panelErrorMessage.Controls.Add(Me.lblErrorMessage)
        Me.panelErrorMessage.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelErrorMessage.Location = New System.Drawing.Point(0, 24)
        Me.panelErrorMessage.Name = "panelErrorMessage"
        Me.panelErrorMessage.Size = New System.Drawing.Size(240, 82)
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Underline)
        Me.LinkLabel1.Location = New System.Drawing.Point(10, 57)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(94, 20)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.Text = "view error detail"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Location = New System.Drawing.Point(10, 3)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(220, 20)
        Me.lblErrorMessage.Text = "Error Message"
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
        Me.vwTitle.TabIndex = 3
        Me.vwTitle.TabStop = False
        Me.vwTitle.Text = "Connection Error"
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.panelErrorDetail)
        Me.Controls.Add(Me.panelButtons)
        Me.Controls.Add(Me.panelErrorMessage)
        Me.Controls.Add(Me.vwTitle)
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.Text = "Connection Error"
        Me.panelErrorDetail.ResumeLayout(False)
        Me.panelButtons.ResumeLayout(False)
        Me.panelErrorMessage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents vwTitle As VivoWriter.Controls.vwTitlePane

End Class
