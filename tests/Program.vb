' The test entry point. Mono can abort while it stops xunit's runner threads after the run has
' ended, so the process leaves through libc's _exit with the runner's own result.
Module Program

    Private Declare Sub ExitNow Lib "libc" Alias "_exit" (ByVal status As Integer)

    Function Main(ByVal args As String()) As Integer
        ' Started again by a note's own Shell inside a test, the tests do not run a second time.
        If Environment.GetEnvironmentVariable("NORREMEX_TESTS_RUNNING") = "1" Then
            Return 0
        End If
        Environment.SetEnvironmentVariable("NORREMEX_TESTS_RUNNING", "1")
        Dim result As Integer = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult()
        Console.Out.Flush()
        ExitNow(result)
        Return result
    End Function

End Module
