' The tests' entry point, in place of the one xunit generates: on Mono 6.8 the process can
' abort at exit while xunit's shutdown watchdog, queued as Run returns, is still starting up,
' so Main gives it a moment to settle before the runtime shuts down.
Friend Module Program
    Public Function Main(ByVal args As String()) As Integer
        Dim result As Integer = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult()
        Threading.Thread.Sleep(200)
        Return result
    End Function
End Module
