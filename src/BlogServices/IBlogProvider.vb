Namespace BlogServices

    ''' <summary>
    ''' Members take the Integer values 0, 1 and 2 in declaration order, so a stored number maps
    ''' back to the same type only while this order is kept.
    ''' </summary>
    Public Enum BlogType As Integer
        Metaweblog
        Blogger
        Blogspot
    End Enum

    ''' <summary>
    ''' Global.ConnectToBlog builds a MetaweblogProvider for the loaded account and keeps it in
    ''' CurrentProvider, where callers reach the blog through this interface.
    ''' </summary>
    Public Interface IBlogProvider
        Function editPost(ByVal postId As String, ByVal post As Components.Post, ByVal publish As Boolean) As String
        Function getCategories(ByVal blogid As String) As Components.Structs.CategoryInfo()
        Function getPost(ByVal uniqueId As String) As Components.Post
        Function getRecentPosts(ByVal blogid As String, ByVal numberOfPosts As Integer) As Components.Post()
        Function getUserInfo() As Structures.UserInfo
        Function newMediaObject(ByVal blogid As String, ByVal struct As Object) As String
        Function newPost(ByVal blogId As String, ByVal post As Components.Post, ByVal publish As Boolean) As String
        Function getUserBlogs() As Components.UserBlog()
        Function getBlog() As Components.UserBlog
        Function getBlogName() As String
    End Interface

End Namespace
