Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Under Mono, Application.Exit called from frmMain's Load (the start-up licence and
        ''' integrity checks) disposes frmMain while Application.Run is still showing it. The
        ''' program has then ended as asked, so that exception ends the run quietly.
        ''' </summary>
        Protected Overrides Sub OnRun()
            Try
                MyBase.OnRun()
            Catch ex As ObjectDisposedException When ex.ObjectName = GetType(frmMain).FullName
            End Try
        End Sub

    End Class

End Namespace
