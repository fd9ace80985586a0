' Stand-in for CookComputing.XmlRpc, an XML-RPC client library. Invoke takes the XmlRpcMethod name
' of the proxy method it is given, POSTs the call to Url and maps the answer onto that method's
' return type; a fault or an HTTP error is thrown.
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Text
Imports System.Xml

Namespace CookComputing.XmlRpc

    <AttributeUsage(AttributeTargets.Method)>
    Public Class XmlRpcMethodAttribute
        Inherits Attribute

        Public ReadOnly Method As String

        Public Sub New(ByVal method As String)
            Me.Method = method
        End Sub
    End Class

    ''' <summary>
    ''' Here the fault string is kept only as the exception's Message, whereas XML-RPC.NET's
    ''' XmlRpcFaultException also exposes it as FaultString.
    ''' </summary>
    Public Class XmlRpcFaultException
        Inherits Exception

        Public ReadOnly FaultCode As Integer

        Public Sub New(ByVal faultCode As Integer, ByVal faultString As String)
            MyBase.New(faultString)
            Me.FaultCode = faultCode
        End Sub
    End Class

    Public Class XmlRpcClientProtocol
        Public Url As String
        Public Credentials As ICredentials
        ''' <summary>
        ''' When set, a call with no arguments sends an empty params element.
        ''' </summary>
        Public UseEmptyParamsTag As Boolean = True

        Public Function Invoke(ByVal methodName As String, ByVal parameters As Object()) As Object
            Dim method As MethodInfo = Me.GetType().GetMethod(methodName)
            Dim attr = CType(method.GetCustomAttributes(GetType(XmlRpcMethodAttribute), True)(0), XmlRpcMethodAttribute)

            Dim body As New StringBuilder("<?xml version=""1.0""?><methodCall><methodName>" & Escape(attr.Method) & "</methodName>")
            If parameters.Length > 0 OrElse UseEmptyParamsTag Then
                body.Append("<params>")
                For Each value In parameters
                    body.Append("<param>").Append(Serialize(value)).Append("</param>")
                Next
                body.Append("</params>")
            End If
            body.Append("</methodCall>")

            Dim request = CType(WebRequest.Create(Url), HttpWebRequest)
            request.Method = "POST"
            request.ContentType = "text/xml"
            request.Credentials = Credentials
            Dim bytes = Encoding.UTF8.GetBytes(body.ToString())
            Using stream = request.GetRequestStream()
                stream.Write(bytes, 0, bytes.Length)
            End Using

            Dim doc As New XmlDocument
            Using response = request.GetResponse(), stream = response.GetResponseStream()
                doc.Load(stream)
            End Using

            Dim fault = doc.SelectSingleNode("/methodResponse/fault/value")
            If fault IsNot Nothing Then
                Dim members = CType(Deserialize(fault, GetType(Object)), Dictionary(Of String, Object))
                Throw New XmlRpcFaultException(CInt(members("faultCode")), CStr(members("faultString")))
            End If
            Return Deserialize(doc.SelectSingleNode("/methodResponse/params/param/value"), method.ReturnType)
        End Function

        Private Shared Function Escape(ByVal text As String) As String
            Return Global.System.Security.SecurityElement.Escape(text)
        End Function

        Private Shared Function Serialize(ByVal value As Object) As String
            Dim sb As New StringBuilder("<value>")
            Select Case True
                ' A Nothing argument is sent as an empty string here, whereas XML-RPC.NET rejects
                ' a null parameter with an exception.
                Case value Is Nothing, TypeOf value Is String
                    sb.Append("<string>").Append(Escape(CStr(value))).Append("</string>")
                Case TypeOf value Is Integer
                    sb.Append("<int>").Append(value).Append("</int>")
                Case TypeOf value Is Boolean
                    sb.Append("<boolean>").Append(If(CBool(value), "1", "0")).Append("</boolean>")
                Case TypeOf value Is Double
                    sb.Append("<double>").Append(CDbl(value).ToString(Globalization.CultureInfo.InvariantCulture)).Append("</double>")
                Case TypeOf value Is Date
                    sb.Append("<dateTime.iso8601>").Append(CDate(value).ToString("yyyyMMdd\THH\:mm\:ss")).Append("</dateTime.iso8601>")
                Case TypeOf value Is Array
                    sb.Append("<array><data>")
                    For Each item In CType(value, Array)
                        sb.Append(Serialize(item))
                    Next
                    sb.Append("</data></array>")
                Case Else
                    ' A struct: its public fields, by name; fields left Nothing are not sent.
                    sb.Append("<struct>")
                    For Each field In value.GetType().GetFields(BindingFlags.Public Or BindingFlags.Instance)
                        Dim member = field.GetValue(value)
                        If member IsNot Nothing Then
                            sb.Append("<member><name>").Append(field.Name).Append("</name>").Append(Serialize(member)).Append("</member>")
                        End If
                    Next
                    sb.Append("</struct>")
            End Select
            Return sb.Append("</value>").ToString()
        End Function

        Private Shared Function Deserialize(ByVal valueNode As XmlNode, ByVal target As Type) As Object
            Dim node As XmlNode = valueNode.SelectSingleNode("*")
            If node Is Nothing Then Return Convert(valueNode.InnerText, target)
            Select Case node.Name
                Case "array"
                    Dim items = node.SelectNodes("data/value")
                    Dim elementType = If(target.IsArray, target.GetElementType(), GetType(Object))
                    Dim result = Array.CreateInstance(elementType, items.Count)
                    For i = 0 To items.Count - 1
                        result.SetValue(Deserialize(items(i), elementType), i)
                    Next
                    Return result
                Case "struct"
                    ' A struct read into Object comes back as a Dictionary(Of String, Object)
                    ' here, whereas XML-RPC.NET gives an XmlRpcStruct.
                    If target Is GetType(Object) Then
                        Dim members As New Dictionary(Of String, Object)
                        For Each member As XmlNode In node.SelectNodes("member")
                            members(member.SelectSingleNode("name").InnerText) = Deserialize(member.SelectSingleNode("value"), GetType(Object))
                        Next
                        Return members
                    End If
                    ' Typed ValueType so that Visual Basic sets the fields of this box, not of a copy.
                    Dim result As ValueType = Activator.CreateInstance(target)
                    For Each member As XmlNode In node.SelectNodes("member")
                        Dim field = target.GetField(member.SelectSingleNode("name").InnerText)
                        If field IsNot Nothing Then field.SetValue(result, Deserialize(member.SelectSingleNode("value"), field.FieldType))
                    Next
                    Return result
                Case "int", "i4"
                    Return Convert(Integer.Parse(node.InnerText), target)
                Case "boolean"
                    Return Convert(node.InnerText.Trim() = "1", target)
                Case "double"
                    Return Convert(Double.Parse(node.InnerText, Globalization.CultureInfo.InvariantCulture), target)
                Case "dateTime.iso8601"
                    Return Convert(Date.ParseExact(node.InnerText.Trim().Replace("-", ""), {"yyyyMMdd\THH\:mm\:ss", "yyyyMMdd\THH\:mm\:ssZ"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None), target)
                Case Else
                    Return Convert(node.InnerText, target)
            End Select
        End Function

        Private Shared Function Convert(ByVal value As Object, ByVal target As Type) As Object
            If target Is GetType(Object) OrElse target.IsInstanceOfType(value) Then Return value
            Return CTypeDynamic(value, target)
        End Function
    End Class

End Namespace
