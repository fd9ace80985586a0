Namespace Controls

    ''' <summary>
    ''' A text box that shows its WatermarkText, greyed, while it is empty.
    ''' </summary>
    Public Class vwTextboxWatermark
        Inherits TextBox

        Private ReadOnly lblWatermark As New Label

        Public Sub New()
            lblWatermark.ForeColor = SystemColors.GrayText
            lblWatermark.BackColor = SystemColors.Window
            ' The label fills the box and hides the caret area while the watermark shows.
            lblWatermark.Dock = DockStyle.Fill
            ' The label covers the box, so without this a click on the watermark would not move
            ' focus to the text box.
            AddHandler lblWatermark.Click, Sub() Me.Focus()
            Me.Controls.Add(lblWatermark)
        End Sub

        Public Property WatermarkText() As String
            Get
                Return lblWatermark.Text
            End Get
            Set(ByVal value As String)
                lblWatermark.Text = value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            ' The label shows again as soon as the text is cleared back to empty.
            lblWatermark.Visible = (Me.Text = "")
        End Sub

    End Class

End Namespace
