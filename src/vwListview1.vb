' Wraps an owner-drawn list, lviewControl, whose rows show an icon, a title line and a description
' line, and passes on its selection and activation events. InitControl sets the row height from
' the font and creates the brushes and fonts that DrawItemCustom reuses for every row.
' AddListViewItem stores the icon kind in Tag and the id in the fourth subitem. Drawing reads Tag
' to pick the image and font, and SelectedItemValue reads the id back. ResizeColumn fits the
' single column after each resize and, by default, after each add.
Imports System.Drawing.Imaging

Public Class vwListview1

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' InitControl must follow InitializeComponent because it reads lviewControl's font and
        ' sizes colHeadControl.
        InitControl()

    End Sub


    Private fontBrushSelected As Brush
    Private fontBrush As Brush

    Private fontBold As Font 'bold
    Private fontRegular As Font

    Private _Column1Left As Integer = 5
    Public Property Column1Left() As Integer
        Get
            Return _Column1Left
        End Get
        Set(ByVal value As Integer)
            _Column1Left = value
        End Set
    End Property

    Private _Column2Left As Integer = 25
    Public Property Column2Left() As Integer
        Get
            Return _Column2Left
        End Get
        Set(ByVal value As Integer)
            _Column2Left = value
        End Set
    End Property

    ''' <summary>
    ''' InitControl replaces the 30 with a value measured from the font. DrawItemCustom uses this
    ''' value for the row's fill height, the description's offset and the divider's position.
    ''' </summary>
    Private _ItemHeight As Integer = 30
    Public Property ItemHeight() As Integer
        Get
            Return _ItemHeight
        End Get
        Set(ByVal value As Integer)
            _ItemHeight = value
        End Set
    End Property


    Public ReadOnly Property Items() As ListView.ListViewItemCollection
        Get
            Return lviewControl.Items
        End Get
    End Property

    Public ReadOnly Property SelectedItem() As ListViewItem
        Get
            Dim item As ListViewItem = Nothing

            If lviewControl.SelectedIndices.Count > 0 Then
                item = lviewControl.Items(lviewControl.SelectedIndices(0))
            End If

            Return item
        End Get
    End Property

    Public ReadOnly Property SelectedItemValue() As String
        Get
            Dim val As String = ""
            If Not SelectedItem Is Nothing Then
                ' Items from AddListViewItem's first overload carry the id at subitem 3. Items
                ' with fewer subitems yield an empty string rather than an error.
                If SelectedItem.SubItems.Count >= 4 Then
                    val = SelectedItem.SubItems(3).Text
                End If
            End If
            Return val
        End Get
    End Property

    Public ReadOnly Property SelectedItemText() As String
        Get
            Dim val As String = ""
            If Not SelectedItem Is Nothing Then
                val = SelectedItem.Text
            End If
            Return val
        End Get
    End Property

    Public ReadOnly Property SelectedIndices() As ListView.SelectedIndexCollection
        Get
            Return lviewControl.SelectedIndices
        End Get
    End Property

    Public Event SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ItemActivate(ByVal sender As Object, ByVal e As EventArgs) 'press enter on item

    Private Sub lviewControl_ItemActivate(ByVal sender As Object, ByVal e As EventArgs) Handles lviewControl.ItemActivate
        RaiseEvent ItemActivate(sender, e)
    End Sub

    Private Sub lviewControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles lviewControl.SelectedIndexChanged

        RaiseEvent SelectedIndexChanged(sender, e)

    End Sub

    Private Sub lviewControl_DrawItem(ByVal sender As Object, ByVal e As Microsoft.Controls.DrawListViewItemEventArgs) Handles lviewControl.DrawItem
        DrawItemCustom(e)
    End Sub

    Private Sub DrawItemCustom(ByVal e As Microsoft.Controls.DrawListViewItemEventArgs)

        Dim g As Graphics = e.Graphics

        ' The fill spans the whole list width and ItemHeight pixels rather than e.Bounds.
        Dim rect As New Rectangle(e.Bounds.X, e.Bounds.Y, lviewControl.Width, ItemHeight)
        If e.Item.Selected Then
            g.FillRectangle(SystemBrushes.Highlight, rect)
        Else
            g.FillRectangle(SystemBrushes.Window, rect)
        End If

        ' Tag holds the icon kind stored by AddListViewItem. A fresh bitmap is loaded from
        ' resources for each drawn row and disposed at the end of this method.
        Dim bitmap As Bitmap = GetItemImage(CInt(e.Item.Tag))

        Dim destRectangle As Rectangle = New Rectangle(Me.Column1Left, rect.Y + 5, bitmap.Width, bitmap.Height)

        Dim attr As New ImageAttributes
        ' Pure red pixels in the image count as transparent, so the row background shows through
        ' them.
        attr.SetColorKey(Color.Red, Color.Red)

        g.DrawImage(bitmap, destRectangle, 0, 0, bitmap.Width, bitmap.Height, GraphicsUnit.Pixel, attr)

        If e.Item.Selected Then
            g.DrawString(e.Item.Text, GetFont(e.Item), fontBrushSelected, Me.Column2Left, rect.Y)
        Else
            g.DrawString(e.Item.Text, GetFont(e.Item), fontBrush, Me.Column2Left, rect.Y)
        End If

        ' The description sits half a row below the title: with ItemHeight 30 and a row at Y 60,
        ' it is drawn at 60 + 15 - 1 = 74. SubItems(1) must exist, as it does for items from the
        ' first AddListViewItem overload.
        g.DrawString(e.Item.SubItems(1).Text, fontRegular, fontBrush, Me.Column2Left, rect.Y + (Me.ItemHeight / 2) - 1)

        ' The divider goes at the row's bottom edge, for example at y 90 for a row starting at 60.
        Dim y As Integer = (rect.Y + Me.ItemHeight)

        Dim pen As Pen = New Pen(SystemColors.GrayText)
        e.Graphics.DrawLine(pen, 0, y, rect.Width, y)

        bitmap.Dispose()
        pen.Dispose()
        attr.Dispose()
        g = Nothing

    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)

        ResizeColumn()

        MyBase.Invalidate()

    End Sub

    Private Sub InitControl()

        Dim gfx As Graphics = Me.CreateGraphics()
        ' A row holds two lines, so ItemHeight is twice a bold capital's measured height plus ten
        ' percent. A measured 13 gives CInt(14.3) = 14 and an ItemHeight of 28.
        Dim fontHeight As Integer = CInt(((gfx.MeasureString("A", New Font(Me.Font.Name, Me.Font.Size, FontStyle.Bold)).Height) * 1.1))
        Me.ItemHeight = fontHeight * 2
        gfx.Dispose()

        Me.fontBrushSelected = New SolidBrush(SystemColors.HighlightText)
        Me.fontBrush = New SolidBrush(SystemColors.ControlText)

        Me.fontBold = New Font(lviewControl.Font.Name, lviewControl.Font.Size, FontStyle.Bold)
        Me.fontRegular = New Font(lviewControl.Font.Name, lviewControl.Font.Size, FontStyle.Regular)

        ResizeColumn()

    End Sub

    'Fit column to the visible width when the scroll bar is shown
    Private Sub ResizeColumn()

        Dim width As Integer = lviewControl.Width

        ' While the scroll bar shows, the width comes from the primary screen's width less a
        ' system metric, not from lviewControl's width.
        If lviewControl.IsScollBarVisibile Then
            Me.colHeadControl.Width = Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Microsoft.Controls.NativeMethods.GetSystemMetrics(2)
        Else
            Me.colHeadControl.Width = width
        End If

    End Sub

    Private Function GetItemImage(ByVal icon As Controls.vwListViewItemIcon) As Bitmap
        Dim bitmap As Bitmap = Nothing

        Dim res As String = ""

        ' Any kind other than Blog and Blog_Add falls to Case Else, so res is never empty after
        ' this Select.
        Select Case icon

            Case VivoWriter.Controls.vwListViewItemIcon.Blog
                res = "VivoWriter.blog.png"

            Case VivoWriter.Controls.vwListViewItemIcon.Blog_Add
                res = "VivoWriter.addblog.png"

            Case Else 'Not defined
                res = "VivoWriter.read.bmp"

        End Select

        If res <> "" Then
            ' Manifest names are the root namespace plus the file name. Renaming the file or the
            ' namespace breaks this lookup. The caller gets a copy, so the stream is closed here.
            Using stream As IO.Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(res), image As New Bitmap(stream)
                bitmap = New Bitmap(image)
            End Using
        End If

        Return bitmap

    End Function

    Private Function GetFont(ByVal item As ListViewItem) As Font

        Dim font As Font

        ' Blog, Blog_Add and Post_Draft rows get the bold title font; every other kind gets the
        ' regular one.
        Select Case CInt(item.Tag)

            Case VivoWriter.Controls.vwListViewItemIcon.Blog, VivoWriter.Controls.vwListViewItemIcon.Blog_Add
                font = fontBold

            Case VivoWriter.Controls.vwListViewItemIcon.Post_Draft
                font = fontBold
            Case Else
                font = fontRegular
        End Select

        Return font

    End Function

    Public Sub AddListViewItem(ByVal id As String, _
                               ByVal text As String, _
                               ByVal description As String, _
                               ByVal [date] As String, _
                               ByVal icon As Controls.vwListViewItemIcon, _
                               Optional ByVal noUpdate As Boolean = False)

        ' The subitem order is fixed: description at 1, drawn by DrawItemCustom, then date at 2,
        ' then id at 3, read by SelectedItemValue.
        Dim item As ListViewItem = New ListViewItem(text)
        item.SubItems.Add(description)
        item.SubItems.Add([date])
        item.SubItems.Add(id)
        item.Tag = icon

        lviewControl.Items.Add(item)

        ' With noUpdate set to True, the column keeps its width until a later resize or an add
        ' without it.
        If Not noUpdate Then
            ResizeColumn()
        End If

    End Sub

    ''' <summary>
    ''' The item is added as given. DrawItemCustom still needs its Tag to convert to an icon kind
    ''' and needs a second subitem.
    ''' </summary>
    Public Sub AddListViewItem(ByVal item As ListViewItem, Optional ByVal noUpdate As Boolean = False)

        lviewControl.Items.Add(item)

        If Not noUpdate Then
            ResizeColumn()
        End If

    End Sub

End Class
