' Shows a connection-error dialog with a message, an optional expandable detail text and a set of
' choices, and reports the user's choice through DialogResult. Callers set ErrorMessage and
' ErrorDetail before the form loads, because Load copies them into the controls only once. When no
' detail is given, Load hides the detail text and its link. The form paints a translucent black
' layer with a frame around the main panel, and it recenters the button group when the display
' rotation changes. Each button, the work-offline link and the Escape key close the form with OK,
' Retry, Cancel or Ignore.
Imports Microsoft.WindowsMobile.Status
Imports Microsoft.Drawing
Public Class frmConnectionError

    Private ReadOnly GWL_STYLE As Integer = (-16)
    Private ReadOnly WS_CAPTION As UInt32 = &HC00000
    Private ReadOnly WS_BORDER As UInt32 = &H800000
    Private ReadOnly WS_POPUP As UInt32 = &H8000000

    Dim DisplayRotationState As New SystemState(SystemProperty.DisplayRotation)

#Region " Properties "
    Private _ErrorMessage As String = ""
    Public Property ErrorMessage() As String
        Get
            Return _ErrorMessage
        End Get
        Set(ByVal Value As String)
            _ErrorMessage = Value
        End Set
    End Property

    Private _ErrorDetail As String = ""
    Public Property ErrorDetail() As String
        Get
            Return _ErrorDetail
        End Get
        Set(ByVal Value As String)
            _ErrorDetail = Value
        End Set
    End Property

    ''' <summary>
    ''' Whether the error detail shows; its link toggles it.
    ''' </summary>
    Private ShowErrorDetail As Boolean = False

#End Region


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()

    End Sub


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The bitmap is cleared to black and blended at alpha 100 over the whole form, which
        ' darkens whatever shows through instead of painting an opaque background.
        Dim bmp As New Bitmap(Me.Width, Me.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.Black)

        e.Graphics.DrawAlpha(bmp, 100, 0, 0)

        ' The frame is one pixel larger than panelMain on every side, so only a one-pixel border
        ' shows around the panel. For example, a panel at (10,20) sized 200x100 gives a frame at
        ' (9,19) sized 202x102.
        Dim frameToDraw As New Rectangle(panelMain.Bounds.X - 1, panelMain.Bounds.Y - 1, panelMain.Bounds.Width + 2, panelMain.Bounds.Height + 2)
        e.Graphics.FillRectangle(SystemBrushes.WindowFrame, frameToDraw)

        g.Dispose()
        bmp.Dispose()
    End Sub

    ''' <summary>
    ''' Left empty so the default background erase is skipped and OnPaint's translucent drawing
    ''' stays the only background.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Private Sub frmConnectionError_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblErrorMessage.Text = ErrorMessage
        txtError.Text = ErrorDetail
        ' With no detail, both the text and its link are hidden, so the toggle can never reveal an
        ' empty box.
        If String.IsNullOrEmpty(ErrorDetail) Then txtError.Visible = False : lnkDetail.Visible = False

        AddHandler DisplayRotationState.Changed, AddressOf ConfigFormView
        ConfigErrorDetailView()
        ConfigFormView()
        cmdOK.Focus()
    End Sub

    Private Sub frmConnectionError_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub


    Private Sub InitializeForm()
        Me.Text = "Vivo Writer"
        ' The form sees Escape while a button has the focus.
        Me.KeyPreview = True
        AddHandler DisplayRotationState.Changed, AddressOf ConfigFormView
    End Sub

    Private Sub ConfigErrorDetailView()
        txtError.Visible = ShowErrorDetail
        ' IIf returns Object, and & joins it as text, giving "Show error detail" or "Hide error
        ' detail".
        lnkDetail.Text = IIf(ShowErrorDetail, "Hide", "Show") & " error detail"
    End Sub

    Private Sub ConfigFormView()
        ' Centers the wrapper inside panelButtons. For example, a 240-wide panel and a 160-wide
        ' wrapper give X = 40. An odd gap such as 81/2 = 40.5 is converted to Integer with
        ' banker's rounding, giving 40.
        Dim buttonsAreaX As Integer = (panelButtons.Width - panelButtonsWrapper.Width) / 2
        Dim buttonsAreaY As Integer = (panelButtons.Height - panelButtonsWrapper.Height) / 2
        panelButtonsWrapper.Location = New Point(buttonsAreaX, buttonsAreaY)
    End Sub

    Private Sub lnkDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkDetail.Click
        ShowErrorDetail = Not ShowErrorDetail
        ConfigErrorDetailView()
    End Sub

    Private Sub lnkWorkOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkWorkOffline.Click
        ' Ignore is the result the caller sees for the work-offline choice.
        Me.DialogResult = Windows.Forms.DialogResult.Ignore
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRetry.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
