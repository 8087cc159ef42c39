' The test entry point. Mono can abort while it stops xunit's runner threads after the run has
' ended, so the process leaves through libc's _exit with the runner's own result.
Module Program

    Private Declare Sub ExitNow Lib "libc" Alias "_exit" (ByVal status As Integer)

    Function Main(ByVal args As String()) As Integer
        Dim result As Integer = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult()
        Console.Out.Flush()
        ExitNow(result)
        Return result
    End Function

End Module
