Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Locked while this copy runs. Process.GetProcessesByName does not find other copies under
        ''' Mono, where every copy is named after mono itself.
        ''' </summary>
        Private RunningLock As System.IO.FileStream

        ''' <summary>
        ''' A second copy shows frmAlreadyRunning, whose countdown ends the process; the first copy
        ''' goes on to open frmMain.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            RunningLock = New System.IO.FileStream(System.IO.Path.Combine(System.IO.Path.GetTempPath, Me.Info.ProductName & ".lock"), System.IO.FileMode.OpenOrCreate)
            Try
                RunningLock.Lock(0, 1)
            Catch ex As System.IO.IOException
                frmAlreadyRunning.ShowDialog()
                e.Cancel = True
            End Try
        End Sub

    End Class
End Namespace
