Imports VivoWriter.Components

Public Class PostTests
    Inherits Fixture

    ''' <summary>
    ''' Fixed creation time for every post StoreLocal makes; under an English culture the editor's
    ''' date label for it reads "Mar 05, 2026 02:30 PM".
    ''' </summary>
    Private Shared ReadOnly Created As New Date(2026, 3, 5, 14, 30, 0)

    ''' <summary>
    ''' Stores a post in the local database only. Its text is title &amp; " text", so "Draft" gets
    ''' "Draft text". Categories are split on commas with empty entries dropped, so the default ""
    ''' gives none. Returns what Insert returns, which the tests use as the unique id.
    ''' </summary>
    Private Function StoreLocal(ByVal blogId As Integer, ByVal title As String, ByVal isDraft As Boolean, Optional ByVal postId As String = "", Optional ByVal category As String = "") As Integer
        Dim post As New Post(0, postId, title, title & " text", Created, category.Split({","c}, StringSplitOptions.RemoveEmptyEntries), 0, 0)
        post.BlogId = blogId
        post.IsDraft = isDraft
        post.CategoriesText = category
        Return post.Insert()
    End Function

    ''' <summary>
    ''' Opens the editor on a unique id (0 for a new post), publishes through the menu and requires
    ''' the dialog to close with OK. The returned editor's UniqueId then names the stored row.
    ''' </summary>
    Private Function Publish(ByVal uniqueId As Integer, ByVal title As String, ByVal text As String) As frmPost
        Dim editor As New frmPost
        editor.UniqueId = uniqueId
        Shown(editor)
        editor.txtTitle.Text = title
        editor.txtContent.Text = text
        editor.menuItemPublish.PerformClick()
        Assert.Equal(DialogResult.OK, editor.DialogResult)
        Return editor
    End Function

    ''' <summary>
    ''' Reloads a post from the local database by unique id and fails the test when no row is found.
    ''' </summary>
    Private Shared Function Stored(ByVal uniqueId As Integer) As Post
        Dim post As New Post
        Assert.True(post.LoadByUniqueId(uniqueId))
        Return post
    End Function

    <Fact>
    Public Sub BlogShowsItsNameAndOwnPostsWithDraftsMarked()
        Dim blogId = OpenAccount()
        StoreLocal(blogId, "Published", False, "1")
        StoreLocal(blogId, "Draft", True)
        ' This post belongs to the next blog id, so it must not appear in the list.
        StoreLocal(blogId + 1, "Elsewhere", False, "2")
        Dim blog = Shown(Of frmBlog)()
        Assert.Equal("Test Blog", blog.vwHeader.Text)
        Dim items = blog.vwBlogPost.Items.Cast(Of ListViewItem)().ToList()
        Assert.Equal({"Published", "Draft"}, items.Select(Function(i) i.Text))
        Assert.Equal("Draft text", items(1).SubItems(1).Text)
        Assert.Equal(VivoWriter.Controls.vwListViewItemIcon.Post, items(0).Tag)
        Assert.Equal(VivoWriter.Controls.vwListViewItemIcon.Post_Draft, items(1).Tag)
        Assert.True(blog.menuItemDefaultAction.Enabled)
        Assert.Equal("&New", blog.menuItemDefaultAction.Text)
        ' The default action follows the selection: &New with nothing selected, &Open for a draft,
        ' and disabled for a published post.
        items(1).Selected = True
        Assert.Equal("&Open", blog.menuItemDefaultAction.Text)
        items(0).Selected = True
        Assert.False(blog.menuItemDefaultAction.Enabled)
    End Sub

    <Fact>
    Public Sub PublishSendsThePostAndKeepsTheServersId()
        OpenAccount()
        Dim editor = Publish(0, "Hello", "First words")
        ' A fresh server numbers posts as its count plus one, so the first post gets id "1", which
        ' the editor must keep locally as postid.
        Assert.Equal("First words", Server.Stored("1")("description"))
        Dim post = Stored(editor.UniqueId)
        Assert.Equal("1", post.Struct.postid)
        Assert.False(CBool(post.IsDraft))
        Assert.Equal("Hello", post.Struct.title)
    End Sub

    <Fact>
    Public Sub OpeningAPublishedPostShowsTheServersCopyAndPublishEditsIt()
        Dim blogId = OpenAccount()
        Dim uniqueId = Publish(0, "Hello", "First words").UniqueId
        ' The title is changed only on the server, so the editor shows it only if opening a
        ' published post fetches the server's copy.
        Server.Stored("1")("title") = "Hello from the server"
        Dim blog = Shown(Of frmBlog)()
        blog.vwBlogPost.Items(0).Selected = True
        Dim editor As New frmPost
        editor.UniqueId = CInt(blog.vwBlogPost.SelectedItemValue)
        Shown(editor)
        Assert.Equal("Hello from the server", editor.txtTitle.Text)
        Assert.Equal("First words", editor.txtContent.Text)

        editor.txtTitle.Text = "Edited"
        editor.txtContent.Text = "Second words"
        editor.menuItemPublish.PerformClick()
        ' There is still one server post: publishing an opened post edits it instead of adding a
        ' new one.
        Assert.Single(Server.Stored)
        Assert.Equal("Second words", Server.Stored("1")("description"))
        Assert.Equal("Edited", Stored(uniqueId).Struct.title)
    End Sub

    <Fact>
    Public Sub EditingAServerPostWithoutCategoriesPublishesIt()
        Dim blogId = OpenAccount()
        ' This server post has no categories member and is linked to a local row by postid "1".
        Server.Stored("1") = New Dictionary(Of String, Object) From {{"postid", "1"}, {"title", "From the site"}, {"description", "Site words"}}
        Dim uniqueId = StoreLocal(blogId, "Local copy", False, "1")
        Publish(uniqueId, "Edited", "Second words")
        Assert.Equal("Second words", Server.Stored("1")("description"))
        Assert.Equal("Edited", Stored(uniqueId).Struct.title)
    End Sub

    <Fact>
    Public Sub WorkOfflineOnASaveErrorKeepsADraft()
        ' The stored password is wrong, so every server call faults; the first error dialog is
        ' answered with Work Offline.
        OpenAccount("wrong")
        Answering(DialogResult.Ignore)
        Dim post = Stored(Publish(0, "Offline", "Kept words").UniqueId)
        Assert.True(CBool(post.IsDraft))
        Assert.Equal("Kept words", post.Struct.description)
    End Sub

    <Fact>
    Public Sub RetryThatFailsAgainThenCancelKeepsTheEditorOpen()
        OpenAccount("wrong")
        ' The retry faults again and the second dialog is cancelled, so the editor stays open with
        ' no unique id.
        Dim seen = Answering(DialogResult.Retry, DialogResult.Cancel)
        Dim editor = Shown(Of frmPost)()
        editor.txtContent.Text = "Unsent words"
        editor.menuItemPublish.PerformClick()
        Assert.Equal(2, seen.Count)
        Assert.NotEqual(DialogResult.OK, editor.DialogResult)
        Assert.Equal(0, editor.UniqueId)
    End Sub

    <Fact>
    Public Sub UpdateWithValuesRewritesThePostsOwnRow()
        Dim blogId = OpenAccount()
        Dim uniqueId = StoreLocal(blogId, "Draft", True)
        Dim other = StoreLocal(blogId, "Other", True)
        ' Update reports one row changed. The other post keeps its title and no row with the next
        ' id appears, so only the post's own row was rewritten.
        Assert.Equal(1, New Post().Update(uniqueId, blogId, "Changed", "New words", Created, Created, "News", "News", False, "9", Nothing))
        Dim post = Stored(uniqueId)
        Assert.Equal("Changed", post.Struct.title)
        Assert.Equal("News", post.CategoriesText)
        Assert.Equal("9", post.Struct.postid)
        Assert.Equal("Other", Stored(other).Struct.title)
        Assert.False(New Post().LoadByUniqueId(other + 1))
    End Sub

    <Fact>
    Public Sub ADraftPublishedLaterBecomesAPublishedPost()
        Dim blogId = OpenAccount()
        ' A draft with no server id and one category; the server stays empty until Publish sends
        ' it as a new post.
        Dim uniqueId = StoreLocal(blogId, "Draft", True, "", "News (ID:12)")
        Dim editor As New frmPost
        editor.UniqueId = uniqueId
        Shown(editor)
        Assert.Empty(Server.Stored)
        Assert.Equal("Draft", editor.txtTitle.Text)
        Assert.Equal(Format(Created, "MMM dd, yyyy hh:mm tt"), editor.lblDate.Text)
        Assert.Equal("News (ID:12)", editor.lblCategories.Text)
        Assert.Equal("News (ID:12)", editor.lblCategories.Tag)
        editor.menuItemPublish.PerformClick()
        Assert.Equal("Draft text", Server.Stored("1")("description"))
        Dim post = Stored(uniqueId)
        Assert.False(CBool(post.IsDraft))
        Assert.Equal("1", post.Struct.postid)
    End Sub

    <Fact>
    Public Sub OptionsListTheBlogsCategoriesCleanedAndChecked()
        OpenAccount()
        Dim options As New frmPostOptions
        ' The server offers "News (ID:12)" and "Tech". The list shows "News" with the full
        ' category in its Tag, and only the preselected "Tech" is checked.
        options.SelectedCategory = "Tech"
        Shown(options)
        Dim items = options.lviewCategories.Items.Cast(Of ListViewItem)().ToList()
        Assert.Equal({"News", "Tech"}, items.Select(Function(i) i.Text.Trim()))
        Assert.Equal("News (ID:12)", items(0).Tag)
        Assert.False(items(0).Checked)
        Assert.True(items(1).Checked)

        ' PublishDate joins the date part of dtpDate with the time of dtpTime, so 5 March 2026 and
        ' 14:30:15 give 2026-03-05 14:30:15.
        options.dtpDate.Value = New Date(2026, 3, 5, 1, 2, 3)
        options.dtpTime.Value = New Date(2020, 1, 1, 14, 30, 15)
        Assert.Equal(New Date(2026, 3, 5, 14, 30, 15), options.PublishDate)
    End Sub

    <Fact>
    Public Sub HeaderMenuTogglesFilterAndOfflineMode()
        Dim blogId = OpenAccount()
        StoreLocal(blogId, "Published", False, "1")
        Dim blog = Shown(Of frmBlog)()
        blog.menuItemFilter.PerformClick()
        Assert.True(blog.panelTop.Visible)
        Assert.True(blog.menuItemFilter.Checked)
        ' Painting a red image into a bitmap and finding red on row 8 shows that the image button
        ' draws the image it holds.
        Dim red As New Bitmap(16, 16)
        Graphics.FromImage(red).Clear(Color.Red)
        blog.VwImageButton1.Image = red
        Using shot As New Bitmap(blog.VwImageButton1.Width, blog.VwImageButton1.Height), g = Graphics.FromImage(shot)
            Raise(blog.VwImageButton1, "OnPaint", New PaintEventArgs(g, blog.VwImageButton1.ClientRectangle))
            Assert.Contains(Color.Red.ToArgb(), Enumerable.Range(0, shot.Width).Select(Function(x) shot.GetPixel(x, 8).ToArgb()))
        End Using

        ' The last header menu item toggles WorkOffLine, which Fixture resets to False. Clicking
        ' it shows the offline label and renames the item; a second click reverses both.
        Dim status = blog.contextMenuHeader.MenuItems(blog.contextMenuHeader.MenuItems.Count - 1)
        Assert.Equal("Work &OffLine", status.Text)
        status.PerformClick()
        Assert.True(WorkOffLine)
        Assert.True(blog.vwHeader.lblOffline.Visible)
        Assert.Equal("Go &Online", status.Text)
        status.PerformClick()
        Assert.False(blog.vwHeader.lblOffline.Visible)
    End Sub
End Class
