' Runs the tests as xunit.v3's generated entry point does, less the work item that its Run queues
' to wait for foreground threads: under Mono that item can abort the runtime as the process ends.
Module Program
    Function Main(args As String()) As Integer
        Using runner As New Xunit.Runner.InProc.SystemConsole.ConsoleRunner(args)
            Return runner.EntryPoint().GetAwaiter().GetResult()
        End Using
    End Function
End Module
