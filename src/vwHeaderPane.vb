' Builds the header strip and a set of owner-drawn controls. The pane forwards its Text to the
' vwTitle child, draws an optional bottom divider, and adds an online/offline toggle to its
' context menu. The toggle flips the shared WorkOffLine flag, and each Refresh re-labels the
' toggle and shows lblOffline to match. vwHeaderTitle, vwImageButton and vwListView compose each
' frame in an offscreen bitmap, copy it to the screen in one draw, and leave OnPaintBackground
' empty so nothing else paints over them. vwListView draws two-line rows with an icon taken from
' embedded resources.
Imports System.Drawing
Imports System.Windows.Forms


Partial Public Class vwHeaderPane
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' These stay Nothing until a context menu exists; the Nothing checks in InjectMenuItems keep
    ''' repeated Refresh calls from adding them twice.
    ''' </summary>
    Dim MenuItemSep As MenuItem
    Dim MenuItemStatus As MenuItem

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
    End Sub 'New
#End Region

#Region "Implementation"
    ''' <summary>
    ''' Defaults to True; the setter does not invalidate, so a change shows on the next paint.
    ''' </summary>
    Dim _ShowDivider As Boolean = True
    Public Property ShowDivider() As Boolean
        Get
            Return _ShowDivider
        End Get
        Set(ByVal Value As Boolean)
            _ShowDivider = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the vwTitle child's text, so setting the pane's Text relabels the title.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return vwTitle.Text
        End Get
        Set(ByVal Value As String)
            vwTitle.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' The line sits on the last pixel row, for example y = 29 when the client height is 30.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If ShowDivider Then
            e.Graphics.DrawLine(Pens.Black, 0, Me.ClientSize.Height - 1, Me.ClientSize.Width, Me.ClientSize.Height - 1)
        End If
    End Sub
    ''' <summary>
    ''' The divider's position depends on the size, so the whole pane is repainted after a resize
    ''' rather than only the newly exposed strip.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Refresh after the flip updates the menu item's caption and the offline label to the new
    ''' state.
    ''' </summary>
    Private Sub cmdStatus_Click(ByVal sender As Object, ByVal e As EventArgs)
        WorkOffLine = Not WorkOffLine
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Once the pane has a parent, Refresh injects the menu items and syncs the label.
    ''' </summary>
    Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
        MyBase.OnParentChanged(e)
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Order matters: the menu items are injected and lblOffline is synced before the base repaint.
    ''' </summary>
    Public Overrides Sub Refresh()
        InjectMenuItems()
        lblOffline.Visible = WorkOffLine
        MyBase.Refresh()
    End Sub
    ''' <summary>
    ''' Does nothing while ContextMenu is Nothing. Otherwise it appends a separator and the status
    ''' item once, at the end of the existing menu. The caption is reset on every call and names the
    ''' opposite of the current state; the "&amp;" makes O the mnemonic.
    ''' </summary>
    Private Sub InjectMenuItems()
        If Not Me.ContextMenu Is Nothing Then
            If MenuItemSep Is Nothing Then
                MenuItemSep = New MenuItem
                MenuItemSep.Text = "-"
                Me.ContextMenu.MenuItems.Add(MenuItemSep)
            End If
            If MenuItemStatus Is Nothing Then
                MenuItemStatus = New MenuItem
                AddHandler MenuItemStatus.Click, AddressOf cmdStatus_Click
                Me.ContextMenu.MenuItems.Add(MenuItemStatus)
            End If
            If Not MenuItemStatus Is Nothing Then
                If WorkOffLine Then
                    MenuItemStatus.Text = "Go &Online"
                Else
                    MenuItemStatus.Text = "Work &OffLine"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the pane's context menu just under the title's left edge, for example (4, 23) for
    ''' vwTitle.Left 4 and a pane height of 24; ContextMenu must already be assigned.
    ''' </summary>
    Private Sub vwTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vwTitle.Click
        Dim ptPoint As New Point(Me.vwTitle.Left, Me.Height - 1)
        Me.ContextMenu.Show(Me, ptPoint)
    End Sub

#End Region

End Class


Namespace Controls



'VivoWriter Header Title Class
Public Class vwHeaderTitle : Inherits Control


#Region "Private variables"
    ''' <summary>
    ''' True between mouse down and mouse up; it switches the fill to light gray and adds the black
    ''' border.
    ''' </summary>
    Private m_IsPushed As Boolean = False
    ''' <summary>
    ''' Owned by the control and disposed whenever it is replaced with one of a new size.
    ''' </summary>
    Private m_BmpOffscreen As Bitmap

#Region "Properties"

    Dim m_Image As Image
    Public Property Image() As Image
        Get
            Image = m_Image
        End Get
        Set(ByVal val As Image)
            m_Image = val
        End Set
    End Property

    Dim m_ImageAlign As AnchorStyles
    Public Property ImageAlign() As AnchorStyles
        Get
            ImageAlign = m_ImageAlign
        End Get
        Set(ByVal val As AnchorStyles)
            m_ImageAlign = val
        End Set
    End Property

#End Region

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Starts at 21 by 21 pixels until a layout or caller resizes it.
    ''' </summary>
    Public Sub New()
        Me.Size = New Size(21, 21)
    End Sub

#End Region

#Region "Drawing"


    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        ' The bitmap is sized on the first paint and made anew when the control's size changes.
        If m_BmpOffscreen Is Nothing OrElse m_BmpOffscreen.Size <> ClientSize Then
            If m_BmpOffscreen IsNot Nothing Then m_BmpOffscreen.Dispose()
            m_BmpOffscreen = New Bitmap(ClientSize.Width, ClientSize.Height)
        End If

        ' All drawing goes into the offscreen bitmap and reaches the screen only in the single
        ' copy at the end.
        Dim g As Graphics = Graphics.FromImage(m_BmpOffscreen)
        g.Clear(BackColor)

        Dim b_background As Brush
        ' When not pressed, the fill uses the parent's back color so the control blends in; this
        ' needs the control to have a parent.
        If m_IsPushed = False Then
            b_background = New SolidBrush(Parent.BackColor)
        Else
            b_background = New SolidBrush(Color.LightGray)
        End If
        g.FillRectangle(b_background, ClientRectangle)

        ' The arrow starts just past the text, at the text width plus 10 percent; text 80 px wide
        ' gives 88.
        Dim shiftleft As Integer = g.MeasureString(Text, Font).Width * 1.1

        Dim sFormat As StringFormat = New StringFormat()
        sFormat.Alignment = StringAlignment.Near
        sFormat.LineAlignment = StringAlignment.Center
        sFormat.FormatFlags = StringFormatFlags.NoWrap
        ' The text is left-aligned, vertically centered and kept on one line across the whole
        ' client area.
        g.DrawString(Text, Font, New SolidBrush(ForeColor), New Rectangle(ClientRectangle.X, ClientRectangle.Y, ClientRectangle.Width, ClientRectangle.Height), sFormat)

        'MS extend button (arrow)
        Dim dnStream As IO.Stream = Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("VivoWriter.dnicon.png")
        ' The arrow bitmap is read from the embedded resource on every paint and disposed right
        ' after drawing.
        Dim dnImage As Bitmap = New Bitmap(dnStream)
        Dim CAttr As New Imaging.ImageAttributes
        ' The bottom-left pixel's color is keyed out, so every pixel of that color in the arrow is
        ' drawn transparent.
        CAttr.SetColorKey(dnImage.GetPixel(0, dnImage.Height - 1), dnImage.GetPixel(0, dnImage.Height - 1))

        ' The position is in the control's own bitmap. Shiftleft 88 and a 10 px arrow give (88, 5).
        Dim imageDest As New Rectangle(shiftleft, dnImage.Height / 2, dnImage.Width, dnImage.Height)
        g.DrawImage(dnImage, imageDest, 0, 0, dnImage.Width, dnImage.Height, GraphicsUnit.Pixel, CAttr)
        dnImage.Dispose()
        dnStream.Dispose()

        If m_IsPushed = True Then
            Dim rec As Rectangle = ClientRectangle
            ' Shrinking by one keeps the right and bottom edges inside the bitmap; a 21 by 21
            ' control gets a border ending at 20.
            rec.Width = rec.Width - 1
            rec.Height = rec.Height - 1
            g.DrawRectangle(New Pen(Color.Black), rec)
        End If

        e.Graphics.DrawImage(m_BmpOffscreen, 0, 0)
        g.Dispose()

        MyBase.OnPaint(e)

    End Sub

    ''' <summary>
    ''' Left empty: OnPaint fills every pixel, so the base background paint is skipped.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub


    ''' <summary>
    ''' Pressing sets the flag and repaints; release clears it in OnMouseUp.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        m_IsPushed = True
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        m_IsPushed = False
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Returns the top-left pixel color of a copy of the given image.
    ''' </summary>
    Private Function BackgroundImageColor(ByVal image As Image) As Color
        Dim bm As New Bitmap(image)
        Return bm.GetPixel(0, 0)
    End Function

#End Region

End Class 'vwHeaderTitle

'VivoWriter Image Button Class
Public Class vwImageButton : Inherits Control


#Region "Private variables"
    ''' <summary>
    ''' True while the mouse button is held on the button; it drives the gray fill and the border.
    ''' </summary>
    Private m_IsPushed As Boolean = False
    Private m_BmpOffscreen As Bitmap

#Region "Properties"

    Dim m_Image As Image
    Public Property Image() As Image
        Get
            Image = m_Image
        End Get
        Set(ByVal val As Image)
            m_Image = val
        End Set
    End Property

    Dim m_ImageAlign As AnchorStyles
    Public Property ImageAlign() As AnchorStyles
        Get
            ImageAlign = m_ImageAlign
        End Get
        Set(ByVal val As AnchorStyles)
            m_ImageAlign = val
        End Set
    End Property

#End Region

#End Region

#Region "Constructor"

    Public Sub New()
        Me.Size = New Size(21, 21)
    End Sub

#End Region

#Region "Drawing"


    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        ' Same bitmap rule as vwHeaderTitle: it is made on first paint and remade when the client
        ' size changes.
        If m_BmpOffscreen Is Nothing OrElse m_BmpOffscreen.Size <> ClientSize Then
            If m_BmpOffscreen IsNot Nothing Then m_BmpOffscreen.Dispose()
            m_BmpOffscreen = New Bitmap(ClientSize.Width, ClientSize.Height)
        End If

        Dim g As Graphics = Graphics.FromImage(m_BmpOffscreen)
        g.Clear(BackColor)

        Dim b_background As Brush
        If m_IsPushed = False Then
            b_background = New SolidBrush(Parent.BackColor)
        Else
            b_background = New SolidBrush(Color.LightGray)
        End If
        g.FillRectangle(b_background, ClientRectangle)


        Dim tl_x As Integer
        Dim tl_y As Integer
        Dim tr_x As Integer
        Dim tr_y As Integer

        ' total_width and total_height are the text size plus the image size when there is an
        ' image; text 40x14 with a 16x16 image gives 56x30.
        Dim s As System.Drawing.SizeF = g.MeasureString(Text, Font)
        tl_x = 0
        tl_y = 0
        tr_x = 0
        tr_y = 0
        Dim total_width As Integer = CInt(s.Width)
        Dim total_height As Integer = CInt(s.Height)

        If Not m_Image Is Nothing Then
            total_width = total_width + m_Image.Width
            total_height = total_height + m_Image.Height
        End If
        ' For Bottom and Right, the image is centered on the text width and moved down by the text
        ' height; Top uses the text height as x instead. In these three cases tr stays (0, 0), so
        ' the text starts at the corner. Any other value, including the default None, centers the
        ' image-and-text block. For an 80x21 client and a 56x30 block, tl is (12, 0) and tr_x is
        ' 12 + 16 + 2 = 30.
        Select Case Me.ImageAlign
            Case AnchorStyles.Bottom
                tl_x = CInt(ClientRectangle.Width / 2 - s.Width / 2)
                tl_y = CInt(s.Height)
            Case AnchorStyles.Right
                tl_x = CInt(ClientRectangle.Width / 2 - s.Width / 2)
                tl_y = CInt(s.Height)
            Case AnchorStyles.Top
                tl_x = CInt(s.Height)
                tl_y = CInt(ClientRectangle.Width / 2 - s.Width / 2)
            Case Else
                tl_x = Math.Max(0, (ClientRectangle.Width - total_width) / 2)
                tl_y = Math.Max(0, (ClientRectangle.Height - total_height) / 2)
                tr_x = tl_x
                tr_y = tl_y
                If Not Me.m_Image Is Nothing Then
                    tr_x = tl_x + m_Image.Width + 2
                End If
        End Select

        Dim sFormat As StringFormat = New StringFormat()
        sFormat.Alignment = StringAlignment.Near
        sFormat.LineAlignment = StringAlignment.Center
        sFormat.FormatFlags = StringFormatFlags.NoWrap
        ' The image is drawn at (tl_x, tl_y) and the text from (tr_x, tr_y).
        If Not m_Image Is Nothing Then
            g.DrawImage(m_Image, tl_x, tl_y)
        End If
        ' The text band loses tr_y at both top and bottom, so it stays centered on the middle row.
        g.DrawString(Text, Font, New SolidBrush(ForeColor), New Rectangle(tr_x, tr_y, ClientRectangle.Width - tr_x, ClientRectangle.Height - tr_y * 2), sFormat)

        If m_IsPushed = True Then
            ' Shrunk by one pixel for the same reason as in vwHeaderTitle.
            Dim rec As Rectangle = Me.ClientRectangle
            rec.Width = rec.Width - 1
            rec.Height = rec.Height - 1
            g.DrawRectangle(New Pen(Color.Black), rec)
        End If

        e.Graphics.DrawImage(m_BmpOffscreen, 0, 0)
        g.Dispose()

        MyBase.OnPaint(e)

    End Sub


    ''' <summary>
    ''' Empty for the same reason as in vwHeaderTitle.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub


    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        m_IsPushed = True
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        m_IsPushed = False
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Returns the top-left pixel color of a copy of the image.
    ''' </summary>
    Private Function BackgroundImageColor(ByVal image As Image) As Color
        Dim bm As New Bitmap(image)
        Return bm.GetPixel(0, 0)
    End Function

#End Region

End Class 'vwImageButton

''' <summary>
''' Both paint overrides hand on to LinkLabel, which draws the text and its background.
''' </summary>
Public Class vwLinkLabel : Inherits LinkLabel

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub


    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(e)
    End Sub

End Class

'VivoWriter Custom List Class
Public Class vwListView : Inherits OwnerDrawnList

#Region "Defaults"
    ''' <summary>
    ''' The icon is drawn at x 5 and both text lines at x 25, so an icon wider than 20 px runs under
    ''' the text.
    ''' </summary>
    Private Const Column1Left As Integer = 5
    Private Const Column2Left As Integer = 25
#End Region

#Region "Constructor"
    ''' <summary>
    ''' ItemHeight is twice the height of "A" in 10 pt bold plus 10 percent, leaving room for a
    ''' title row and a description row. A measured height of 16 gives CInt(17.6) = 18, so
    ''' ItemHeight is 36.
    ''' </summary>
    Public Sub New()
        'Determine the ItemHeight from the height of the string + 10%
        Dim gr As Graphics
        gr = Me.CreateGraphics
        Dim f As New Font(Me.Font.Name, 10, FontStyle.Bold)
        Dim stringHeight As Integer
        stringHeight = CInt(gr.MeasureString("A", f).Height * 1.1)
        Me.ItemHeight = stringHeight * 2
        gr.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Enter shows the selected index in a message box before the key goes on to the base class;
    ''' other keys pass straight through.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)

        Select Case e.KeyCode
            Case Keys.Enter
                ' Handle the enter key now, so we
                ' don't loose it when we start an activity
                MessageBox.Show("You selected item " + SelectedIndex.ToString, "Item selected", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        End Select

        MyBase.OnKeyDown(e)

    End Sub

    ''' <summary>
    ''' Draws into the base class's OffScreen bitmap from the first visible row, VScrollBar.Value,
    ''' through Value + DrawCount inclusive. Indexes past the item count are skipped, and Y advances
    ''' only for rows actually drawn. For Value 3 and DrawCount 5, it tries items 3 to 8.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        With e
            Dim g As Graphics = Graphics.FromImage(OffScreen)
            g.FillRectangle(New SolidBrush(Me.BackColor), ClientRectangle)

            Dim Y As Integer = 0
            Dim clr As Color

            Dim i As Integer
            For i = Me.VScrollBar.Value To Me.VScrollBar.Value + DrawCount
                If i < Me.Items.Count Then

                    ' If item is selected, draw background color
                    If i = SelectedIndex Then
                        ' The highlight stops short of the scroll bar when the bar is visible; the
                        ' selected row's text color comes from CalcTextColor on the highlight
                        ' color.
                        g.FillRectangle(SystemBrushes.Highlight, 0, Y, ClientSize.Width - If(VScrollBar.Visible, VScrollBar.Width, 0), ItemHeight)
                        clr = CalcTextColor(SystemColors.Highlight)
                    Else
                        clr = Me.ForeColor
                    End If

                    ' Draw lower border
                    g.DrawLine(Pens.DarkGray, 1, Y + Me.ItemHeight, ClientSize.Width - If(VScrollBar.Visible, VScrollBar.Width, 2), Y + Me.ItemHeight)

                    'Get the Item
                    Dim listItem = DirectCast(Items(i), vwListViewItem)

                    'Determines Title Font and Icon
                    Dim titleFont As Font
                    Dim imageName As String
                    ' Blog and Blog_Add rows get a bold title and their own PNG; any other icon
                    ' value gets a regular title and read.bmp.
                    Select Case listItem.Icon
                        Case vwListViewItemIcon.Blog
                            titleFont = New Font(Font.Name, Font.Size, FontStyle.Bold)
                            imageName = "VivoWriter.blog.png"
                        Case vwListViewItemIcon.Blog_Add
                            titleFont = New Font(Font.Name, Font.Size, FontStyle.Bold)
                            imageName = "VivoWriter.addblog.png"
                        Case Else
                            titleFont = New Font(Font.Name, Font.Size, FontStyle.Regular)
                            imageName = "VivoWriter.read.bmp"
                    End Select

                    'Creates the new Fonts
                    Dim descrFont As Font
                    descrFont = New Font(Font.Name, Font.Size, FontStyle.Regular)

                    'Get the TopicIcon from the resource
                    Dim TopicIcon As Bitmap
                    ' The icon is read from the embedded resource for every row on every paint and
                    ' disposed at the end of the row.
                    TopicIcon = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(imageName))
                    Dim CAttr As New System.Drawing.Imaging.ImageAttributes
                    ' Pure red pixels in the icon are drawn transparent.
                    CAttr.SetColorKey(Color.Red, Color.Red)

                    'Draw the TopicIcon
                    Dim imageDest As Rectangle = New Rectangle(Column1Left, Y + 3, TopicIcon.Width, TopicIcon.Height)
                    g.DrawImage(TopicIcon, imageDest, 0, 0, TopicIcon.Width, TopicIcon.Height, GraphicsUnit.Pixel, CAttr)

                    'Draws the title
                    Dim textBrush As New SolidBrush(clr)
                    ' The title starts at the row top and the description half a row lower; with
                    ' ItemHeight 36, it starts 18 px down.
                    g.DrawString(listItem.Title, titleFont, textBrush, Column2Left, Y)

                    'Draws the description
                    g.DrawString(listItem.Description, descrFont, textBrush, Column2Left, Y + (ItemHeight / 2))

                    'Cleanup
                    textBrush.Dispose()
                    ' The fonts and icon made for this row are released before the next row is
                    ' drawn.
                    titleFont.Dispose()
                    descrFont.Dispose()
                    TopicIcon.Dispose()
                    ' Each drawn row moves the next one down by one full item height.
                    Y = Y + Me.ItemHeight
                End If
            Next

            ' Draw the offscreen bitmap to the screen
            e.Graphics.DrawImage(OffScreen, 0, 0)
            ' Released only after the bitmap has been copied to the screen.
            g.Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Empty so only OnPaint's full fill and the bitmap copy draw the list.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

End Class


End Namespace
