' Runs these tests through xunit's console runner (its path in XUNIT_CONSOLE, further options
' in XUNIT_ARGS) inside this process, so that the process's command line, which galteRel's
' start reads for a device reference, holds no arguments of the runner.

Module Runner

    Function Main() As Integer
        Dim runner As Reflection.Assembly = Reflection.Assembly.LoadFrom(Environment.GetEnvironmentVariable("XUNIT_CONSOLE"))
        Dim runnerArgs As String() = {Reflection.Assembly.GetExecutingAssembly().Location, "-noappdomain", "-parallel", "none"}
        Dim options As String() = If(Environment.GetEnvironmentVariable("XUNIT_ARGS"), "").Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Return CInt(runner.EntryPoint.Invoke(Nothing, {runnerArgs.Concat(options).ToArray()}))
    End Function

End Module
