' Starts the web-service stand-in (stubs/Services) on a free 127.0.0.1 port for the tests that share it.

Public Class ServicesFixture
    Implements IDisposable

    Private ReadOnly m_process As Process

    ''' <summary>Base address, e.g. http://127.0.0.1:40123 (no trailing slash).</summary>
    Public ReadOnly Property Url As String

    Public Sub New()
        Dim port = StandIn.FreePort()
        Url = "http://127.0.0.1:" & port
        Dim dll = IO.Path.Combine(StandIn.RepoRoot(), "stubs", "Services", "bin", "Debug", "net10.0", "Services.dll")
        m_process = Process.Start(New ProcessStartInfo("dotnet", $"""{dll}"" --urls {Url}") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        m_process.BeginOutputReadLine()
        m_process.BeginErrorReadLine()
        StandIn.WaitForPort(m_process, port, 15, "Services stand-in " & dll)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_process.HasExited Then m_process.Kill()
        m_process.Dispose()
    End Sub

End Class
