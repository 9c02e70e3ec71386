' Starts the web-service stand-in (stubs/Services) on a free 127.0.0.1 port for the tests that share it.
Imports System.Net
Imports System.Net.Sockets

Public Class ServicesFixture
    Implements IDisposable

    Private ReadOnly m_process As Process

    ''' <summary>Base address, e.g. http://127.0.0.1:40123 (no trailing slash).</summary>
    Public ReadOnly Property Url As String

    Public Sub New()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Url = "http://127.0.0.1:" & port
        Dim root = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", ".."))
        Dim dll = IO.Path.Combine(root, "stubs", "Services", "bin", "Debug", "net10.0", "Services.dll")
        m_process = Process.Start(New ProcessStartInfo("dotnet", $"""{dll}"" --urls {Url}") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        m_process.BeginOutputReadLine()
        m_process.BeginErrorReadLine()
        For i = 1 To 150
            Try
                Using c As New TcpClient("127.0.0.1", port)
                    Return
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New InvalidOperationException("Services stand-in did not start: " & dll)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_process.HasExited Then m_process.Kill()
        m_process.Dispose()
    End Sub

End Class
