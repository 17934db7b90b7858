' Runs the stand-in service of stubs/PMIWS for the tests, at the address that example/App.config names.
Public Class StandIn
    Implements IDisposable

    Public Const Url As String = "http://127.0.0.1:8377/PMIWS/PMIWS.asmx"
    Private ReadOnly server As Process = Run("stubs/PMIWS/", "PMIWS.exe", "")

    Public Sub New()
        server.StandardOutput.ReadLine() ' "PMIWS stand-in listening at ..." once it answers
    End Sub

    ' Starts a program of this solution under Mono, as built beside the tests (bin/<configuration>/net48).
    Public Shared Function Run(project As String, program As String, arguments As String) As Process
        Dim file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory.Replace(Path.Combine("tests", "bin"), project & "bin"), program)
        Return Process.Start(New ProcessStartInfo("mono", """" & file & """ " & arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
    End Sub
End Class
