''' <summary>
''' Shows an error message in a small form: the caller sets ErrorMessage before showing it, and on
''' load the form copies that text into its text box and sets a fixed caption.
''' </summary>
Public Class frmSettings

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private m_error As String = ""
    Public Property ErrorMessage() As String
        Get
            Return m_error
        End Get
        Set(ByVal Value As String)
            m_error = Value
        End Set
    End Property

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Vivo Writer"
        Me.txtError.Text = Me.ErrorMessage
    End Sub

End Class
