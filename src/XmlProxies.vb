Imports CookComputing.XmlRpc

''' <summary>
''' The fldigi XML-RPC methods that olctl calls, on fldigi's default port on this machine.
''' </summary>
<XmlRpcUrl("http://127.0.0.1:7362/RPC2")>
Public Interface IFldigi
    <XmlRpcMethod("fldigi.version")> Function Version() As String
    <XmlRpcMethod("main.get_frequency")> Function GetFrequency() As Double
    <XmlRpcMethod("main.set_frequency")> Function SetFrequency(ByVal frequency As Double) As Double
    <XmlRpcMethod("modem.get_carrier")> Function GetCarrier() As Integer
    <XmlRpcMethod("modem.set_carrier")> Function SetCarrier(ByVal carrier As Integer) As Integer
    <XmlRpcMethod("modem.set_by_name")> Function SetByName(ByVal name As String) As String
End Interface

Module XmlProxies

    ''' <summary>
    ''' Holds Nothing until MakeXMLProxies runs; a FreqControl call made before then while connected
    ''' throws, which its CallFldigi catches, marking the link down.
    ''' </summary>
    Public Fldigi As IFldigi

    Public Sub MakeXMLProxies()
        Fldigi = XmlRpcProxyGen.Create(Of IFldigi)()
    End Sub

End Module
