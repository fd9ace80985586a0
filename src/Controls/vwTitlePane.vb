' Paints one line of title text with an optional divider along the bottom edge. OnPaint draws Text
' in ForeColor, left-aligned and vertically centred, shifted right by LeftPadding, and OnResize
' repaints the whole control whenever its size changes.
Namespace Controls
Public Class vwTitlePane
    Inherits System.Windows.Forms.Control

    Private _LeftPadding As Integer
    Public Property LeftPadding() As Integer
        Get
            Return _LeftPadding
        End Get
        Set(ByVal value As Integer)
            _LeftPadding = value
        End Set
    End Property

    Private _ShowDivider As Boolean = True
    Public Property ShowDivider() As Boolean
        Get
            Return _ShowDivider
        End Get
        Set(ByVal value As Boolean)
            _ShowDivider = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim rect As Rectangle = Me.ClientRectangle

        Dim sf As System.Drawing.StringFormat = New System.Drawing.StringFormat
            sf.Alignment = StringAlignment.Near
            sf.LineAlignment = StringAlignment.Center
            sf.FormatFlags = StringFormatFlags.NoClip

        Dim brush As New SolidBrush(Me.ForeColor)
        ' The text box is narrowed by LeftPadding so it still ends at the right edge; with NoClip,
        ' text longer than the box is not cut at its bounds.
        g.DrawString(Me.Text, Me.Font, brush, New Rectangle(rect.X + Me.LeftPadding, rect.Y, rect.Width - Me.LeftPadding, rect.Height), sf)
        brush.Dispose()
        sf.Dispose()

        If ShowDivider Then
            ' Height - 1 puts the line on the last visible pixel row, since the row at Height lies
            ' outside the client area.
            g.DrawLine(Pens.Black, 0, Me.ClientSize.Height - 1, Me.ClientSize.Width, Me.ClientSize.Height - 1)
        End If

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        MyBase.Invalidate()
    End Sub

End Class
End Namespace
