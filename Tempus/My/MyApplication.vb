Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Runs before Main. A kiosk restarted on command (usrTerminal.EndTerminal) first waits for
        ''' the end of the one that started it: until then, that one holds the single-instance
        ''' channel, and the new one would hand it its command line and end.
        ''' </summary>
        Shared Sub New()
            Dim lProcessID As String = Environment.GetEnvironmentVariable("TEMPUS_RESTARTED_FROM")

            If String.IsNullOrEmpty(lProcessID) Then Exit Sub
            Environment.SetEnvironmentVariable("TEMPUS_RESTARTED_FROM", Nothing)
            Try
                ' HasExited, as Mono's WaitForExit returns at once for a process it did not start.
                Dim lProcess As Process = Process.GetProcessById(CInt(lProcessID))
                Do Until lProcess.HasExited
                    Threading.Thread.Sleep(100)
                Loop
            Catch ex As ArgumentException
                ' Already ended.
            End Try
        End Sub

    End Class

End Namespace
