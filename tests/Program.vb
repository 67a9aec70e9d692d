' Runs the tests, then ends through Environment.Exit, which suspends the threads left running:
' on a plain return Mono aborts them, and an abort that lands while its timer thread sorts is
' reported as a fatal error that fails the run.
Module Program
    Sub Main(ByVal args() As String)
        Environment.Exit(Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult())
    End Sub
End Module
