' Carries a user's blog profile as seven public text fields, each starting as an empty string so
' the empty constructor leaves no field at Nothing.
Namespace Structures

Public Class UserInfo
  Public BlogId As String = ""
    Public BlogName As String = ""
    Public FirstName As String = ""
    Public LastName As String = ""
    Public NickName As String = ""
    Public Url As String = ""
    Public Email As String = ""

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments map in order, with _name going to BlogName; a Nothing argument replaces the empty
    ''' default.
    ''' </summary>
    Public Sub New(ByVal _blogid As String, ByVal _name As String, ByVal _firstname As String, ByVal _lastname As String, ByVal _nickname As String, ByVal _url As String, ByVal _email As String)
        BlogId = _blogid
        BlogName = _name
        FirstName = _firstname
        LastName = _lastname
        NickName = _nickname
        Url = _url
        Email = _email
    End Sub

End Class 'UserInfo


End Namespace
