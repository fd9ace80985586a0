' Adapts the blog-provider interface to a MetaWeblog XML-RPC endpoint. MetaweblogProvider sends
' the stored blog user name and password as plain parameters on every remote call. MetaweblogProxy
' does the wire work: it maps each method to its remote name through XmlRpcMethod and gives the
' HTTP layer the process's default network credentials. getPost reads the local Post row first to
' learn the server's post id, and getBlog and getBlogName each call getUserBlogs, so each makes
' its own server round trip.
Imports CookComputing.XmlRpc
Imports VivoWriter.Components

Namespace BlogServices
Public Class MetaweblogProvider
    Implements IBlogProvider

    ''' <summary>
    ''' Created by the constructors and used by every remote call; of the two constructors, only the
    ''' three-argument one gives it an endpoint URL.
    ''' </summary>
    Private objMeta As MetaweblogProxy

    ''' <summary>
    ''' Sent as a call parameter with each request; it starts as an empty string rather than
    ''' Nothing.
    ''' </summary>
    Private _username As String = ""
    Public Property Username() As String
        Get
            Return _username
        End Get
        Set(ByVal Value As String)
            _username = Value
        End Set
    End Property

    Private _password As String = ""
    Public Property Password() As String
        Get
            Return _password
        End Get
        Set(ByVal Value As String)
            _password = Value
        End Set
    End Property

    Public Sub New()
        objMeta = New MetaweblogProxy
    End Sub

    Public Sub New(ByVal url As String, ByVal username As String, ByVal password As String)
        objMeta = New MetaweblogProxy(url)
        _username = username
        _password = password
    End Sub

    ''' <summary>
    ''' Returns the post id when the server accepts the edit, otherwise an empty string.
    ''' </summary>
    Public Function editPost(ByVal postId As String, ByVal post As Components.Post, ByVal publish As Boolean) As String Implements IBlogProvider.editPost
        If objMeta.editPost(postId, Username, Password, post.Struct, publish) Then Return postId
        Return ""
    End Function

    Public Function getCategories(ByVal blogid As String) As VivoWriter.Components.Structs.CategoryInfo() Implements IBlogProvider.getCategories
        Return objMeta.getCategories(blogid, Username, Password)
    End Function

    ''' <summary>
    ''' The local row supplies the server's postid, then the server's copy replaces the whole Struct
    ''' while BlogId, IsDraft and CategoriesText keep their values from the row. With no matching
    ''' row, no remote call is made and a default Post (UniqueId 0, empty title, created Now) comes
    ''' back; uniqueId is converted implicitly to Integer, so a non-numeric string fails at the
    ''' lookup.
    ''' </summary>
    Public Function getPost(ByVal uniqueId As String) As VivoWriter.Components.Post Implements IBlogProvider.getPost
        Dim objPost As New Post
        If objPost.LoadByUniqueId(uniqueId) Then
            objPost.Struct = objMeta.getPost(objPost.Struct.postid, Username, Password)
        End If
        Return objPost
    End Function

    Public Function getRecentPosts(ByVal blogid As String, ByVal numberOfPosts As Integer) As VivoWriter.Components.Post() Implements IBlogProvider.getRecentPosts

    End Function

    Public Function getUserInfo() As VivoWriter.Structures.UserInfo Implements IBlogProvider.getUserInfo

    End Function

    Public Function newMediaObject(ByVal blogid As String, ByVal struct As Object) As String Implements IBlogProvider.newMediaObject

    End Function

    ''' <summary>
    ''' The server's reply, the new post's id, is returned converted to String; nothing is written
    ''' locally here.
    ''' </summary>
    Public Function newPost(ByVal blogId As String, ByVal post As Components.Post, ByVal publish As Boolean) As String Implements IBlogProvider.newPost
        'Submit the new post
        Return objMeta.newPost(blogId, Username, Password, post.Struct, publish)
    End Function

    ''' <summary>
    ''' An empty string is passed as the Blogger app key. Each BlogInfo is wrapped in a UserBlog
    ''' built with 0 as its first argument. An empty reply yields Nothing rather than an empty
    ''' array, which is why getBlog and getBlogName test for Nothing.
    ''' </summary>
    Public Function getUserBlogs() As VivoWriter.Components.UserBlog() Implements IBlogProvider.getUserBlogs
        Dim structBlogs As Components.Structs.BlogInfo() = objMeta.getUsersBlogs("", _username, _password)

        Dim objBlogs As Components.UserBlog() = Nothing

        If structBlogs.Length > 0 Then
            System.Array.Resize(objBlogs, structBlogs.Length)
            Dim Ctr As Integer
            For Ctr = 0 To structBlogs.Length - 1
                objBlogs(Ctr) = New Components.UserBlog(0, structBlogs(Ctr))
            Next
        End If
        Return objBlogs
    End Function

    ''' <summary>
    ''' Takes the first blog the server lists, or Nothing when there is none.
    ''' </summary>
    Public Function getBlog() As Components.UserBlog Implements IBlogProvider.getBlog
        Dim objBlog As Components.UserBlog = Nothing

        Dim blogs() As Components.UserBlog = getUserBlogs()
        If blogs IsNot Nothing AndAlso blogs.Length > 0 Then objBlog = blogs(0)

        Return objBlog
    End Function

    ''' <summary>
    ''' Uses the same first-blog choice as getBlog and returns an empty string when the account
    ''' lists no blogs.
    ''' </summary>
    Public Function getBlogName() As String Implements IBlogProvider.getBlogName
        Dim strBlogName As String = ""

        Dim objBlog() As Components.UserBlog = getUserBlogs()
        If objBlog IsNot Nothing AndAlso objBlog.Length > 0 Then strBlogName = objBlog(0).Struct.blogName

        Return strBlogName
    End Function
End Class

''' <summary>
''' Invoke is given the .NET method name, which XML-RPC.NET uses to find the calling method and its
''' XmlRpcMethod attribute, so each string passed to Invoke must match its method's name exactly.
''' </summary>
Public Class MetaweblogProxy
    Inherits XmlRpcClientProtocol

    Sub New()
        MyBase.Credentials = System.Net.CredentialCache.DefaultCredentials
    End Sub

    Sub New(ByVal url As String)
        MyBase.Url = url
        MyBase.Credentials = System.Net.CredentialCache.DefaultCredentials
    End Sub

    <XmlRpcMethod("metaWeblog.newPost")> _
    Public Function newPost(ByVal blogId As String, ByVal _username As String, ByVal _password As String, ByVal post As Components.Structs.PostInfo, ByVal publish As Boolean) As String
        Return Me.Invoke("newPost", New Object() {blogId, _username, _password, post, publish})
    End Function

    <XmlRpcMethod("metaWeblog.editPost")> _
    Public Function editPost(ByVal postId As String, ByVal _username As String, ByVal _password As String, ByVal post As Components.Structs.PostInfo, ByVal publish As Boolean) As Boolean
        Return CType(Me.Invoke("editPost", New Object() {postId, _username, _password, post, publish}), Boolean)
    End Function

    <XmlRpcMethod("metaWeblog.getPost")> _
    Public Function getPost(ByVal postId As String, ByVal _username As String, ByVal _password As String) As Components.Structs.PostInfo
        Return CType(Me.Invoke("getPost", New Object() {postId, _username, _password}), Components.Structs.PostInfo)
    End Function

    <XmlRpcMethod("metaWeblog.getCategories")> _
    Public Function getCategories(ByVal blogId As String, ByVal _username As String, ByVal _password As String) As Components.Structs.CategoryInfo()
        Return CType(Me.Invoke("getCategories", New Object() {blogId, _username, _password}), Components.Structs.CategoryInfo())
    End Function

    <XmlRpcMethod("blogger.getUsersBlogs")> _
    Public Function getUsersBlogs(ByVal appKey As String, ByVal _username As String, ByVal _password As String) As Components.Structs.BlogInfo()
        ' The flag stays set on this proxy instance, so it also applies to every later call made
        ' through it.
        UseEmptyParamsTag = False
        Return CType(Me.Invoke("getUsersBlogs", New String() {appKey, _username, _password}), Components.Structs.BlogInfo())
    End Function

End Class
End Namespace
