<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnectionError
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panelMain = New System.Windows.Forms.Panel()
        Me.panelErrorDetail = New System.Windows.Forms.Panel()
        Me.txtError = New System.Windows.Forms.TextBox()
        Me.panelErrorMessage = New System.Windows.Forms.Panel()
        Me.lnkWorkOffline = New System.Windows.Forms.LinkLabel()
        Me.lnkDetail = New System.Windows.Forms.LinkLabel()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.panelButtons = New System.Windows.Forms.Panel()
        Me.panelButtonsWrapper = New System.Windows.Forms.Panel()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdRetry = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.vwTitle = New VivoWriter.Controls.vwTitlePane()
        Me.panelMain.SuspendLayout()
        Me.panelErrorDetail.SuspendLayout()
        Me.panelErrorMessage.SuspendLayout()
        Me.panelButtons.SuspendLayout()
        Me.panelButtonsWrapper.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelMain
        '
        Me.panelMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.panelMain.Controls.Add(Me.panelErrorDetail)
        Me.panelMain.Controls.Add(Me.panelErrorMessage)
        Me.panelMain.Controls.Add(Me.panelButtons)
        Me.panelMain.Controls.Add(Me.vwTitle)
        Me.panelMain.Location = New System.Drawing.Point(10, 21)
        Me.panelMain.Name = "panelMain"
        Me.panelMain.Size = New System.Drawing.Size(220, 279)
        '
        'panelErrorDetail
        '
        Me.panelErrorDetail.Controls.Add(Me.txtError)
        Me.panelErrorDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelErrorDetail.Location = New System.Drawing.Point(0, 100)
        Me.panelErrorDetail.Name = "panelErrorDetail"
        Me.panelErrorDetail.Size = New System.Drawing.Size(220, 145)
        '
        'txtError
        '
        Me.txtError.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtError.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtError.Location = New System.Drawing.Point(7, 3)
        Me.txtError.Multiline = True
        Me.txtError.Name = "txtError"
        Me.txtError.ReadOnly = True
        Me.txtError.Size = New System.Drawing.Size(207, 136)
        Me.txtError.TabIndex = 0
        Me.txtError.Visible = False
        '
        'panelErrorMessage
        '
        Me.panelErrorMessage.Controls.Add(Me.lnkWorkOffline)
        Me.panelErrorMessage.Controls.Add(Me.lnkDetail)
        Me.panelErrorMessage.Controls.Add(Me.lblErrorMessage)
        Me.panelErrorMessage.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelErrorMessage.Location = New System.Drawing.Point(0, 24)
        Me.panelErrorMessage.Name = "panelErrorMessage"
        Me.panelErrorMessage.Size = New System.Drawing.Size(220, 76)
        '
        'lnkWorkOffline
        '
        Me.lnkWorkOffline.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Underline)
        Me.lnkWorkOffline.Location = New System.Drawing.Point(7, 55)
        Me.lnkWorkOffline.Name = "lnkWorkOffline"
        Me.lnkWorkOffline.Size = New System.Drawing.Size(69, 16)
        Me.lnkWorkOffline.TabIndex = 0
        Me.lnkWorkOffline.Text = "Work Offline"
        '
        'lnkDetail
        '
        Me.lnkDetail.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Underline)
        Me.lnkDetail.Location = New System.Drawing.Point(76, 55)
        Me.lnkDetail.Name = "lnkDetail"
        Me.lnkDetail.Size = New System.Drawing.Size(93, 16)
        Me.lnkDetail.TabIndex = 1
        Me.lnkDetail.Text = "Show error detail"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblErrorMessage.Location = New System.Drawing.Point(7, 3)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(207, 49)
        Me.lblErrorMessage.Text = "Error Message"
        '
        'panelButtons
        '
        Me.panelButtons.Controls.Add(Me.panelButtonsWrapper)
        Me.panelButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelButtons.Location = New System.Drawing.Point(0, 245)
        Me.panelButtons.Name = "panelButtons"
        Me.panelButtons.Size = New System.Drawing.Size(220, 34)
        '
        'panelButtonsWrapper
        '
        Me.panelButtonsWrapper.Controls.Add(Me.cmdOK)
        Me.panelButtonsWrapper.Controls.Add(Me.cmdRetry)
        Me.panelButtonsWrapper.Controls.Add(Me.cmdCancel)
        Me.panelButtonsWrapper.Location = New System.Drawing.Point(4, 2)
        Me.panelButtonsWrapper.Name = "panelButtonsWrapper"
        Me.panelButtonsWrapper.Size = New System.Drawing.Size(213, 30)
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.cmdOK.Location = New System.Drawing.Point(13, 5)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(59, 20)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "&OK"
        '
        'cmdRetry
        '
        Me.cmdRetry.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.cmdRetry.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.cmdRetry.Location = New System.Drawing.Point(77, 5)
        Me.cmdRetry.Name = "cmdRetry"
        Me.cmdRetry.Size = New System.Drawing.Size(59, 20)
        Me.cmdRetry.TabIndex = 1
        Me.cmdRetry.Text = "&Retry"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.cmdCancel.Location = New System.Drawing.Point(141, 5)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(59, 20)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel"
        '
        'vwTitle
        '
        Me.vwTitle.BackColor = System.Drawing.SystemColors.Highlight
        Me.vwTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.vwTitle.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.vwTitle.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.vwTitle.LeftPadding = 9
        Me.vwTitle.Location = New System.Drawing.Point(0, 0)
        Me.vwTitle.Name = "vwTitle"
        Me.vwTitle.Size = New System.Drawing.Size(220, 24)
        Me.vwTitle.TabIndex = 0
        Me.vwTitle.TabStop = False
        Me.vwTitle.Text = "Connection Error"
        '
        'frmConnectionError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.Controls.Add(Me.panelMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmConnectionError"
        Me.Text = "frmDimBackground"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.panelMain.ResumeLayout(False)
        Me.panelErrorDetail.ResumeLayout(False)
        Me.panelErrorMessage.ResumeLayout(False)
        Me.panelButtons.ResumeLayout(False)
        Me.panelButtonsWrapper.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelMain As System.Windows.Forms.Panel
    Friend WithEvents panelErrorMessage As System.Windows.Forms.Panel
    Friend WithEvents lnkWorkOffline As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDetail As System.Windows.Forms.LinkLabel
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents panelButtons As System.Windows.Forms.Panel
    Friend WithEvents panelButtonsWrapper As System.Windows.Forms.Panel
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdRetry As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents panelErrorDetail As System.Windows.Forms.Panel
    Friend WithEvents txtError As System.Windows.Forms.TextBox
    Friend WithEvents vwTitle As VivoWriter.Controls.vwTitlePane
End Class
