''' <summary>
''' A real fldigi, started with a config of its own so that its XML-RPC server answers on
''' 127.0.0.1:7362, and the plain XML-RPC calls the tests read it back with.
''' </summary>
Public Class FldigiServer
    Implements IDisposable

    Private ReadOnly ConfigDir As String = IO.Path.Combine(IO.Path.GetTempPath, "olctl-tests-fldigi") & "/"
    Private Server As Process

    Public Sub New()
        IO.Directory.CreateDirectory(ConfigDir)
        IO.File.WriteAllText(ConfigDir & "fldigi_def.xml", "<FLDIGI_DEFS><XMLRPC_ADDRESS>127.0.0.1</XMLRPC_ADDRESS>" &
            "<XMLRPC_PORT>7362</XMLRPC_PORT><AUDIOIO>3</AUDIOIO><CHECK_FOR_UPDATES>0</CHECK_FOR_UPDATES>" &
            "<PSKREP_AUTOSTART>0</PSKREP_AUTOSTART></FLDIGI_DEFS>")
        Start()
    End Sub

    Public Sub Start()
        Server = Process.Start("fldigi", "--config-dir " & ConfigDir & " --xmlrpc-server-port 7362")
        For i As Integer = 1 To 100
            Try
                Rpc("fldigi.version")
                Return
            Catch ex As Net.WebException
                Threading.Thread.Sleep(200)
            End Try
        Next
        Throw New TimeoutException("fldigi's XML-RPC server did not answer")
    End Sub

    Public Sub [Stop]()
        Server.Kill()
        Server.WaitForExit()
    End Sub

    ''' <summary>
    ''' Returns fldigi's whole reply, such as "...&lt;value&gt;&lt;i4&gt;1500&lt;/i4&gt;&lt;/value&gt;...".
    ''' </summary>
    Public Function Rpc(ByVal method As String, Optional ByVal param As String = "") As String
        Using client As New Net.WebClient
            Return client.UploadString("http://127.0.0.1:7362/RPC2", "<?xml version=""1.0""?><methodCall><methodName>" &
                method & "</methodName><params>" & param & "</params></methodCall>")
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
    End Sub

End Class
