' Small replacements, on Windows Forms, for the handheld's drawing and list helpers:
' Microsoft.Drawing's Graphics.DrawAlpha, and Microsoft.Controls' owner-drawn ListView,
' its DrawListViewItemEventArgs and NativeMethods.GetSystemMetrics.
Imports System.Drawing.Imaging
Imports System.Runtime.CompilerServices

Namespace Microsoft.Drawing

    Public Module GraphicsExtension
        ''' <summary>
        ''' Draws the bitmap at (x, y) with a constant alpha, 0 clear to 255 opaque.
        ''' </summary>
        <Extension()>
        Public Sub DrawAlpha(ByVal gx As Graphics, ByVal image As Bitmap, ByVal transparency As Byte, ByVal x As Integer, ByVal y As Integer)
            Dim matrix As New ColorMatrix()
            matrix.Matrix33 = transparency / 255.0F
            Dim attributes As New ImageAttributes()
            attributes.SetColorMatrix(matrix)
            gx.DrawImage(image, New Rectangle(x, y, image.Width, image.Height), 0, 0, image.Width, image.Height, GraphicsUnit.Pixel, attributes)
        End Sub
    End Module

End Namespace

Namespace Microsoft.Controls

    Public Class NativeMethods
        Private Const SM_CXVSCROLL As Integer = 2

        Public Shared Function GetSystemMetrics(ByVal nIndex As Integer) As Integer
            If nIndex = SM_CXVSCROLL Then Return SystemInformation.VerticalScrollBarWidth
            Return 0
        End Function
    End Class

    Public Class DrawListViewItemEventArgs
        Inherits EventArgs

        Public ReadOnly Graphics As Graphics
        Public ReadOnly Item As ListViewItem
        Public ReadOnly Bounds As Rectangle

        Public Sub New(ByVal graphics As Graphics, ByVal item As ListViewItem, ByVal bounds As Rectangle)
            Me.Graphics = graphics
            Me.Item = item
            Me.Bounds = bounds
        End Sub
    End Class

    ''' <summary>
    ''' A ListView whose rows are drawn by the DrawItem handler, whole.
    ''' </summary>
    Public Class ListViewOwnerDrawn
        Inherits ListView

        Public Shadows Event DrawItem(ByVal sender As Object, ByVal e As DrawListViewItemEventArgs)

        Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawListViewItemEventArgs)
            RaiseEvent DrawItem(Me, New DrawListViewItemEventArgs(e.Graphics, e.Item, e.Bounds))
        End Sub

        Public ReadOnly Property IsScollBarVisibile() As Boolean
            Get
                Return IsHandleCreated AndAlso Items.Count > 0 AndAlso Items(Items.Count - 1).Bounds.Bottom > ClientSize.Height
            End Get
        End Property
    End Class

End Namespace
