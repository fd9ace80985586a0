' Stand-in for a MetaWeblog blog server, which this machine can't have. It serves one blog to one
' user over XML-RPC on 127.0.0.1 and keeps posts in memory while it runs. It answers
' blogger.getUsersBlogs and metaWeblog.getCategories, newPost, getPost and editPost; a wrong user
' name or password, or an unknown post, gets a fault.
' Usage: BlogServer.exe port blogid blogname username password [category ...]
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Public Class MetaweblogServer
    Private ReadOnly listener As New HttpListener
    Private ReadOnly blogId, blogName, username, password As String
    Private ReadOnly categories As String()
    Private ReadOnly posts As New Dictionary(Of String, Dictionary(Of String, Object))
    Public ReadOnly Url As String

    Public Sub New(ByVal port As Integer, ByVal blogId As String, ByVal blogName As String, ByVal username As String, ByVal password As String, ByVal categories As String())
        Me.blogId = blogId
        Me.blogName = blogName
        Me.username = username
        Me.password = password
        Me.categories = categories
        Url = "http://127.0.0.1:" & port & "/"
        listener.Prefixes.Add(Url)
    End Sub

    ''' <summary>
    ''' The posts as the server holds them, by post id.
    ''' </summary>
    Public ReadOnly Property Stored() As Dictionary(Of String, Dictionary(Of String, Object))
        Get
            Return posts
        End Get
    End Property

    Public Sub Start()
        listener.Start()
        Dim thread As New Threading.Thread(AddressOf Serve)
        thread.IsBackground = True
        thread.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Serve()
        While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim reply As String
            Try
                Dim doc As New XmlDocument
                doc.Load(context.Request.InputStream)
                Dim args As New List(Of Object)
                For Each node As XmlNode In doc.SelectNodes("/methodCall/params/param/value")
                    args.Add(Parse(node))
                Next
                SyncLock posts
                    reply = "<params><param>" & Write(Answer(doc.SelectSingleNode("/methodCall/methodName").InnerText.Trim(), args)) & "</param></params>"
                End SyncLock
            Catch ex As Exception
                Dim fault As New Dictionary(Of String, Object) From {{"faultCode", 1}, {"faultString", ex.Message}}
                reply = "<fault>" & Write(fault) & "</fault>"
            End Try
            Dim bytes = Encoding.UTF8.GetBytes("<?xml version=""1.0""?><methodResponse>" & reply & "</methodResponse>")
            context.Response.ContentType = "text/xml"
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        End While
    End Sub

    Private Function Answer(ByVal method As String, ByVal args As List(Of Object)) As Object
        If args.Count < 3 OrElse CStr(args(1)) <> username OrElse CStr(args(2)) <> password Then
            Throw New Exception("Invalid user name or password.")
        End If
        Select Case method
            Case "blogger.getUsersBlogs"
                Return New Object() {New Dictionary(Of String, Object) From {{"blogid", blogId}, {"blogName", blogName}, {"url", Url}}}
            ' The blog id in args(0) is ignored, so every call gets the one blog's categories.
            Case "metaWeblog.getCategories"
                Return categories.Select(Function(c) CObj(New Dictionary(Of String, Object) From {{"description", c}, {"title", c}})).ToArray()
            ' The publish flag in args(4) is ignored, so a post is stored the same whether it is
            ' sent as a draft or published, while a MetaWeblog server keeps a post sent with
            ' publish false as a draft.
            Case "metaWeblog.newPost"
                Dim id As String = (posts.Count + 1).ToString()
                posts(id) = CType(args(3), Dictionary(Of String, Object))
                posts(id)("postid") = id
                Return id
            Case "metaWeblog.getPost"
                Return FindPost(CStr(args(0)))
            ' The publish flag in args(4) is ignored here as well.
            Case "metaWeblog.editPost"
                Dim post = FindPost(CStr(args(0)))
                For Each member In CType(args(3), Dictionary(Of String, Object))
                    If member.Key <> "postid" Then post(member.Key) = member.Value
                Next
                Return True
        End Select
        Throw New Exception("Unknown method " & method)
    End Function

    Private Function FindPost(ByVal postId As String) As Dictionary(Of String, Object)
        If Not posts.ContainsKey(postId) Then Throw New Exception("Unknown post " & postId)
        Return posts(postId)
    End Function

    Private Shared Function Parse(ByVal value As XmlNode) As Object
        Dim node = value.SelectSingleNode("*")
        If node Is Nothing Then Return value.InnerText
        Select Case node.Name
            Case "int", "i4" : Return Integer.Parse(node.InnerText)
            Case "boolean" : Return node.InnerText.Trim() = "1"
            Case "dateTime.iso8601" : Return Date.ParseExact(node.InnerText.Trim(), "yyyyMMdd\THH\:mm\:ss", Nothing)
            Case "array" : Return (From v As XmlNode In node.SelectNodes("data/value") Select Parse(v)).ToArray()
            Case "struct"
                Dim members As New Dictionary(Of String, Object)
                For Each member As XmlNode In node.SelectNodes("member")
                    members(member.SelectSingleNode("name").InnerText) = Parse(member.SelectSingleNode("value"))
                Next
                Return members
        End Select
        Return node.InnerText
    End Function

    Private Shared Function Write(ByVal value As Object) As String
        If TypeOf value Is Integer Then Return "<value><int>" & value & "</int></value>"
        If TypeOf value Is Boolean Then Return "<value><boolean>" & If(CBool(value), 1, 0) & "</boolean></value>"
        If TypeOf value Is Date Then Return "<value><dateTime.iso8601>" & CDate(value).ToString("yyyyMMdd\THH\:mm\:ss") & "</dateTime.iso8601></value>"
        If TypeOf value Is Object() Then Return "<value><array><data>" & String.Concat(CType(value, Object()).Select(AddressOf Write)) & "</data></array></value>"
        If TypeOf value Is Dictionary(Of String, Object) Then
            Return "<value><struct>" & String.Concat(CType(value, Dictionary(Of String, Object)).Select(Function(m) "<member><name>" & m.Key & "</name>" & Write(m.Value) & "</member>")) & "</struct></value>"
        End If
        Return "<value><string>" & Global.System.Security.SecurityElement.Escape(CStr(value)) & "</string></value>"
    End Function
End Class

Module Program
    Sub Main(ByVal args As String())
        Dim server As New MetaweblogServer(CInt(args(0)), args(1), args(2), args(3), args(4), args.Skip(5).ToArray())
        server.Start()
        Console.WriteLine("Blog server stand-in on " & server.Url)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
