' Stand-in for XML-RPC.NET (CookComputing.XmlRpc), which no package registry here serves. It holds
' only what olctl calls: XmlRpcProxyGen.Create makes a proxy for an interface marked XmlRpcUrl,
' and each call of a method marked XmlRpcMethod is sent as an XML-RPC request by HTTP POST. A
' fault reply becomes an exception.
Imports System.Globalization
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Security
Imports System.Xml

<AttributeUsage(AttributeTargets.Interface)>
Public Class XmlRpcUrlAttribute
    Inherits Attribute

    Public ReadOnly Uri As String

    Public Sub New(ByVal uri As String)
        Me.Uri = uri
    End Sub
End Class

<AttributeUsage(AttributeTargets.Method)>
Public Class XmlRpcMethodAttribute
    Inherits Attribute

    Public ReadOnly Method As String

    Public Sub New(ByVal method As String)
        Me.Method = method
    End Sub
End Class

Public Class XmlRpcProxyGen

    Public Shared Function Create(Of T)() As T
        Return DirectCast(New XmlRpcProxy(GetType(T)).GetTransparentProxy(), T)
    End Function

    Private Class XmlRpcProxy
        Inherits RealProxy

        Private ReadOnly Url As String

        Public Sub New(ByVal proxyType As Type)
            MyBase.New(proxyType)
            Url = DirectCast(Attribute.GetCustomAttribute(proxyType, GetType(XmlRpcUrlAttribute)), XmlRpcUrlAttribute).Uri
        End Sub

        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            Dim callMsg As IMethodCallMessage = DirectCast(msg, IMethodCallMessage)
            Try
                Dim method As MethodInfo = DirectCast(callMsg.MethodBase, MethodInfo)
                Dim name As String = DirectCast(Attribute.GetCustomAttribute(method, GetType(XmlRpcMethodAttribute)), XmlRpcMethodAttribute).Method
                Dim result As Object = Convert.ChangeType(CallServer(name, callMsg.Args), method.ReturnType, CultureInfo.InvariantCulture)
                Return New ReturnMessage(result, Nothing, 0, callMsg.LogicalCallContext, callMsg)
            Catch ex As Exception
                Return New ReturnMessage(ex, callMsg)
            End Try
        End Function

        Private Function CallServer(ByVal name As String, ByVal args() As Object) As Object
            Dim request As New System.Text.StringBuilder("<?xml version=""1.0""?><methodCall><methodName>" & name & "</methodName><params>")
            For Each arg As Object In args
                request.Append("<param><value>" & Encode(arg) & "</value></param>")
            Next
            request.Append("</params></methodCall>")

            Dim reply As New XmlDocument
            Using client As New WebClient
                client.Headers(HttpRequestHeader.ContentType) = "text/xml"
                reply.LoadXml(client.UploadString(Url, request.ToString))
            End Using

            Dim fault As XmlNode = reply.SelectSingleNode("/methodResponse/fault/value/struct")
            If fault IsNot Nothing Then
                ' A fault reply throws a plain Exception here, with code and text in its message,
                ' unlike XML-RPC.NET, which throws XmlRpcFaultException.
                Throw New Exception("XML-RPC fault " & fault.SelectSingleNode("member[name='faultCode']/value").InnerText & ": " &
                                    fault.SelectSingleNode("member[name='faultString']/value").InnerText)
            End If
            Return Decode(reply.SelectSingleNode("/methodResponse/params/param/value"))
        End Function

        Private Shared Function Encode(ByVal arg As Object) As String
            If TypeOf arg Is Double Then Return "<double>" & DirectCast(arg, Double).ToString("R", CultureInfo.InvariantCulture) & "</double>"
            If TypeOf arg Is Integer Then Return "<i4>" & arg.ToString & "</i4>"
            If TypeOf arg Is String Then Return "<string>" & SecurityElement.Escape(DirectCast(arg, String)) & "</string>"
            ' Only Double, Integer and String arguments are encoded here; XML-RPC.NET also sends
            ' Boolean, DateTime, arrays and structs.
            Throw New ArgumentException("XML-RPC type not handled: " & arg.GetType.Name)
        End Function

        ''' <summary>
        ''' A value without a type element is a string.
        ''' </summary>
        Private Shared Function Decode(ByVal value As XmlNode) As Object
            Dim typed As XmlNode = value.SelectSingleNode("*")
            If typed Is Nothing Then Return value.InnerText
            ' Only double, i4 and int are parsed here, and any other type comes back as its text,
            ' unlike XML-RPC.NET, which also maps boolean, dateTime, arrays and structs.
            Select Case typed.Name
                Case "double"
                    Return Double.Parse(typed.InnerText, CultureInfo.InvariantCulture)
                Case "i4", "int"
                    Return Integer.Parse(typed.InnerText, CultureInfo.InvariantCulture)
                Case Else
                    Return typed.InnerText
            End Select
        End Function

    End Class

End Class
