''' <summary>
''' A list form for the current blog's posts. Loading reads the blog's rows from the local SQL
''' Server CE Post table into a list view, with a draft icon for draft rows. Opening, activating or
''' using the default menu action goes through OpenPostForm, which shows frmPost modally and reloads
''' the list only when the dialog returns OK. ConfigView runs after each reload and each selection
''' change, and it keeps the Publish item and the label of the default action in step with the
''' selection.
''' </summary>
Public Class frmBlog

    Private Sub frmBlog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Vivo Writer"
        vwHeader.Text = CurrentData.Struct.blogName
        vwTextWatermarkFilter.Text = ""
        LoadBlogPost()
    End Sub


    Private Sub menuItemNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemNew.Click
        OpenPostForm()
    End Sub

    Private Sub vwBlogPost_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles vwBlogPost.ItemActivate
        If vwBlogPost.SelectedItem IsNot Nothing Then OpenPostForm(vwBlogPost.SelectedItemValue)
    End Sub

    Private Sub vwBlogPost_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vwBlogPost.SelectedIndexChanged
        ConfigView()
    End Sub

    ''' <summary>
    ''' The list is cleared first so a reload after an edit does not duplicate rows. If the query
    ''' returns no rows, the post editor opens straight away, and an OK from it runs this method
    ''' again.
    ''' </summary>
    Private Sub LoadBlogPost()
        vwBlogPost.Items.Clear()

        Dim adapter As New System.Data.SqlServerCe.SqlCeDataAdapter()
        ' Mapping "Table" to "Post" names the filled table Post, though rows are read by index 0.
        adapter.TableMappings.Add("Table", "Post")

        Dim cmd = New System.Data.SqlServerCe.SqlCeCommand("SELECT * FROM Post Where BlogId = @BlogId")
        cmd.Parameters.AddWithValue("@BlogId", CurrentData.UniqueId)
        cmd.CommandType = CommandType.Text
        SetConnection(cmd)
        adapter.SelectCommand = cmd

        Dim ds As New DataSet()
        If adapter.Fill(ds) > 0 Then
            For Each dr As DataRow In ds.Tables(0).Rows
                ' The IsDraft column picks the icon, Post_Draft or Post.
                If CBool(dr.Item("IsDraft")) Then
                    vwBlogPost.AddListViewItem(dr.Item("UniqueId").ToString, dr.Item("Title").ToString, dr.Item("Description").ToString, dr.Item("DateCreated").ToString, VivoWriter.Controls.vwListViewItemIcon.Post_Draft, False)
                Else
                    vwBlogPost.AddListViewItem(dr.Item("UniqueId").ToString, dr.Item("Title").ToString, dr.Item("Description").ToString, dr.Item("DateCreated").ToString, VivoWriter.Controls.vwListViewItemIcon.Post, False)
                End If

            Next
        Else
            OpenPostForm()
        End If
        ConfigView()
    End Sub

    Private Sub ConfigView()
        Dim selItem = Me.vwBlogPost.SelectedItem

        Me.menuItemPublish.Enabled = selItem IsNot Nothing
        ' The Delete branch of the default action does nothing, so the key is offered only for New
        ' and Open.
        Me.menuItemDefaultAction.Enabled = Me.vwBlogPost.SelectedIndices.Count <= 1
        
        ' For example, two selected items give "&Delete", none gives "&New", and one gives
        ' "&Open".
        If Me.vwBlogPost.SelectedIndices.Count > 1 Then
            Me.menuItemDefaultAction.Text = "&Delete"
        Else
            If selItem Is Nothing Then
                Me.menuItemDefaultAction.Text = "&New"
            Else
                Me.menuItemDefaultAction.Text = "&Open"
            End If
        End If
    End Sub

    ''' <summary>
    ''' A uniqueId of 0, the default, is passed to frmPost when no post is selected, as for the New
    ''' item.
    ''' </summary>
    Private Sub OpenPostForm(Optional ByVal uniqueId As Integer = 0)
        Dim f As New frmPost
        f.UniqueId = uniqueId
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then LoadBlogPost()
    End Sub

    Private Sub contextMenuItemOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles contextMenuItemOpen.Click
        If vwBlogPost.SelectedItem IsNot Nothing Then OpenPostForm(vwBlogPost.SelectedItemValue)
    End Sub


    Private Sub menuItemDefaultAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemDefaultAction.Click
        If vwBlogPost.SelectedIndices.Count > 1 Then
        Else
            ' With nothing selected, the colon-joined Exit Sub stops the fall-through to the Open
            ' call below.
            If vwBlogPost.SelectedItem Is Nothing Then OpenPostForm() : Exit Sub

            OpenPostForm(vwBlogPost.SelectedItemValue)
        End If
    End Sub

    Private Sub menuItemFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemFilter.Click
        ' The check mark is set from the panel's new visibility, so the two cannot drift apart.
        Me.panelTop.Visible = Not Me.panelTop.Visible
        Me.menuItemFilter.Checked = Me.panelTop.Visible
    End Sub

    Private Sub panelTop_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelTop.Paint
        Dim g As Graphics = e.Graphics

        Dim x1 As Integer = 0
        ' Height - 1 is the last pixel row inside the panel. For a 30-pixel panel, the line runs
        ' at y = 29 from x = 0 to the full width, which draws a bottom border.
        Dim y1 As Integer = Me.panelTop.ClientSize.Height - 1

        Dim x2 As Integer = Me.panelTop.ClientSize.Width
        Dim y2 As Integer = Me.panelTop.ClientSize.Height - 1

        g.DrawLine(Pens.Black, x1, y1, x2, y2)
    End Sub

   
End Class
