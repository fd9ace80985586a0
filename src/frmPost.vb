' Edits a single blog post in a form. On load it builds a blank draft Post, and when UniqueId is
' positive it loads the local copy and, if that copy has a server postid, fetches it again from
' the current provider. The title box, content box, date label and categories label hold the
' editable state. The labels' Tag values carry the chosen publish date and the comma-separated
' category ids. Publishing copies these back into postData, sends the post to the server as new or
' edited, then updates or inserts the local record, so UniqueId must be set before the form loads
' to edit an existing post.
Imports VivoWriter.Utility
Imports VivoWriter.Components

Public Class frmPost

    ''' <summary>
    ''' Zero means no local record exists yet; SavePost fills it from Insert so later saves on the
    ''' same form call Update.
    ''' </summary>
    Private _uniqueId As Integer = 0
    Public Property UniqueId() As Integer
        Get
            Return _uniqueId
        End Get
        Set(ByVal value As Integer)
            _uniqueId = value
        End Set
    End Property
    Private postData As Post

    Private Sub frmPost_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Vivo Writer"

        postData = New VivoWriter.Components.Post
        postData.BlogId = [Global].CurrentData.UniqueId
        postData.IsDraft = True
        postData.CategoriesText = ""

        ' Each Struct field starts empty rather than Nothing, so a new post has no server postid
        ' and SavePost will call newPost for it.
        postData.Struct.postid = ""
        postData.Struct.categories = New String() {}
        postData.Struct.permalink = ""
        postData.Struct.link = ""
        postData.Struct.mt_keywords = ""
        postData.Struct.wp_slug = ""
        postData.Struct.wp_password = ""
        postData.Struct.wp_page_parent_id = ""
        postData.Struct.wp_page_order = ""
        postData.Struct.wp_author_id = ""
        postData.Struct.mt_excerpt = ""
        postData.Struct.mt_text_more = ""
        postData.Struct.mt_tb_ping_urls = New String() {}
        postData.Struct.page_status = ""
        lblDate.Text = Format(Now, "MMM dd, yyyy hh:mm tt")
        ' A Nothing Tag means no publish date was chosen, and SavePost then leaves pubDate as it
        ' is.
        lblDate.Tag = Nothing

        ' AndAlso skips the local lookup when UniqueId is zero; if LoadByUniqueId returns False
        ' the controls keep the blank-post defaults.
        If UniqueId > 0 AndAlso postData.LoadByUniqueId(UniqueId) Then
            If Not String.IsNullOrEmpty(postData.Struct.postid) Then
                ' The exception is kept rather than handled inside the Using block, so the wait
                ' cursor is gone before the error dialog appears.
                Dim error_ As Exception = Nothing
                Using wc As New WaitCursor
                    Try
                        postData = [Global].CurrentProvider.getPost(UniqueId)
                    Catch ex As Exception
                        error_ = ex
                    End Try
                End Using
                If error_ IsNot Nothing Then
                    ' Cancel closes the form; any other answer keeps the locally loaded postData,
                    ' because a failed getPost leaves it unassigned.
                    If [Global].HandleConnectionError(error_, "Error loading post detail.  Local cache will be use.") = Windows.Forms.DialogResult.Cancel Then
                        Me.Close()
                    End If
                End If
            End If
            txtTitle.Text = postData.Struct.title
            txtContent.Text = postData.Struct.description
            ' pubDate equal to Null.NullDate means no publish date was set, so the creation date
            ' is shown instead.
            lblDate.Text = Format(If(postData.Struct.pubDate = Null.NullDate, postData.Struct.dateCreated, postData.Struct.pubDate), "MMM dd, yyyy hh:mm tt")
            lblCategories.Text = postData.CategoriesText
            ' The If guards against a Nothing categories array; this id string is what
            ' SetPostOptions hands to the options dialog.
            lblCategories.Tag = String.Join(",", If(postData.Struct.categories, New String() {}))
            panelCategories.Visible = Not (lblCategories.Text = "")
        End If

    End Sub

    Private Sub menuItemPostOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemPostOptions.Click
        SetPostOptions()
    End Sub

    Private Sub menuItemCancelPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemCancelPost.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub menuItemPublish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemPublish.Click
        If SavePost() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns True once the post is stored locally, either after a server success or when the user
    ''' picks OK or Ignore, and False on Cancel. publishPost is passed straight to the provider.
    ''' </summary>
    Private Function SavePost(Optional ByVal publishPost As Boolean = True) As Boolean
        postData.Struct.title = txtTitle.Text.Trim
        ' The focus placeholder is never saved as a real title.
        If postData.Struct.title = "Enter a post title..." Then postData.Struct.title = ""
        postData.Struct.description = txtContent.Text.Trim
        If lblDate.Tag IsNot Nothing Then
            postData.Struct.pubDate = CType(lblDate.Tag, DateTime)
        End If

        ' The creation date is stamped only while the post has no server postid.
        If String.IsNullOrEmpty(postData.Struct.postid) Then
            postData.Struct.dateCreated = Now
        End If
        postData.DateEdited = Now

        Dim postId As String = ""
        Dim error_ As Exception = Nothing
        Try
            Using wc As New WaitCursor
                If String.IsNullOrEmpty(postData.Struct.postid) Then
                    postData.Struct.postid = [Global].CurrentProvider.newPost([Global].CurrentData.Struct.blogid, postData, publishPost)
                Else
                    postData.Struct.postid = [Global].CurrentProvider.editPost(postData.Struct.postid, postData, publishPost)
                End If
                ' postId serves as an error flag: empty on success, "Error" when the provider
                ' returns no id, or the exception message.
                If Not String.IsNullOrEmpty(postData.Struct.postid) Then
                    postId = ""
                Else
                    postId = "Error"
                End If
            End Using
        Catch ex As Exception
            postId = ex.Message
            error_ = ex
        End Try
        ' IsDraft stays True whenever no server postid came back, for example after a failed
        ' newPost.
        postData.IsDraft = (postData.Struct.postid = "")
        Dim success As Boolean = True
        ' Example: a new post whose newPost returns "42" leaves postId empty and UniqueId 0, so
        ' Insert runs and its result becomes UniqueId.
        If postId = "" Then
            If UniqueId > 0 Then
                postData.Update()
            Else
                UniqueId = postData.Insert()
            End If
        Else
            Select Case [Global].HandleConnectionError(error_, "Error saving data to server, Post will be save as draft locally.")
                Case Windows.Forms.DialogResult.Retry
                    ' Retry repeats the whole save, reading the text boxes again, and recurses
                    ' again on each further Retry.
                    success = SavePost(publishPost)
                Case Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Ignore
                    If UniqueId > 0 Then
                        postData.Update()
                    Else
                        UniqueId = postData.Insert()
                    End If
                Case Windows.Forms.DialogResult.Cancel
                    success = False
            End Select
        End If
        Return success
    End Function

    Private Sub txtTitle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.GotFocus
        ' This placeholder must match the designer text, the LostFocus handler and SavePost.
        If txtTitle.Text = "Enter a post title..." Then
            txtTitle.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' This restores the placeholder whenever the box is left empty.
    ''' </summary>
    Private Sub txtTitle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.LostFocus
        If String.IsNullOrEmpty(txtTitle.Text) Then
            txtTitle.Text = "Enter a post title..."
        End If
    End Sub

    Private Sub SetPostOptions()
        ' Show post options dialog and click apply then save those value to postData.
        Dim dialog As New frmPostOptions
        ' The Tag holds comma-separated category ids, used by the dialog as its preselection.
        dialog.SelectedCategory = lblCategories.Tag
        If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim selectedCategories As String = ""
            Dim selectedCategoriesId As String = ""
            For Each lvi As ListViewItem In dialog.lviewCategories.Items
                If lvi.Checked Then
                    ' Example: checking "News" (tag 3) and "Tech" (tag 7) builds "News, Tech, "
                    ' and "3,7,". The cuts below trim at the last comma, giving "News, Tech" and
                    ' "3,7".
                    selectedCategories &= "" & lvi.Text.Trim() & ", "
                    selectedCategoriesId &= "" & lvi.Tag & ","
                End If
            Next
            If Not String.IsNullOrEmpty(selectedCategories) Then
                selectedCategories = Strings.Left(selectedCategories, selectedCategories.LastIndexOf(","c))
            End If
            If Not String.IsNullOrEmpty(selectedCategoriesId) Then
                selectedCategoriesId = Strings.Left(selectedCategoriesId, selectedCategoriesId.LastIndexOf(","c))
            End If
            panelCategories.Visible = Not (selectedCategories = "")
            lblCategories.Text = selectedCategories
            lblCategories.Tag = selectedCategoriesId
            lblDate.Text = Format(dialog.PublishDate, "MMM dd, yyyy hh:mm tt")
            lblDate.Tag = dialog.PublishDate

            ' With nothing checked the id string is empty, and Split returns a one-element array
            ' holding an empty string.
            postData.Struct.categories = selectedCategoriesId.Split(",")
            postData.CategoriesText = selectedCategories
        End If
        ' The dialog is disposed only after its list view items have been read.
        dialog.Dispose()

    End Sub
End Class
