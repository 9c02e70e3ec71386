Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer, built by the solution) on a free port with a fresh
''' data folder and the schema of database/, and stops it on Dispose. Use as IClassFixture(Of SqlServerFixture).
''' </summary>
Public Class SqlServerFixture
  Implements IDisposable

  Private ReadOnly fProcess As Process
  Private ReadOnly fData As String
  Private ReadOnly fLog As New StringBuilder()

  Public ReadOnly Property Port As Integer
  ''' <summary>Database EasyWork, user sa.</summary>
  Public ReadOnly Property ConnectionString As String
  ''' <summary>What the stand-in printed, e.g. schema errors.</summary>
  Public ReadOnly Property Log As String
    Get
      SyncLock fLog
        Return fLog.ToString()
      End SyncLock
    End Get
  End Property

  Public Sub New()
    Dim root As String = StandIn.RepoRoot()
    Dim dll As String = Path.Combine(root, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")
    Port = StandIn.FreePort()
    fData = Path.Combine(Path.GetTempPath(), "sqlstandin-" & Guid.NewGuid().ToString("N"))
    Directory.CreateDirectory(fData)
    Dim psi As New ProcessStartInfo("dotnet", $"""{dll}"" --port {Port} --data ""{fData}"" --schema ""{Path.Combine(root, "database")}""") With {
      .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True}
    fProcess = Process.Start(psi)
    AddHandler fProcess.OutputDataReceived, AddressOf OnOutput
    AddHandler fProcess.ErrorDataReceived, AddressOf OnOutput
    fProcess.BeginOutputReadLine()
    fProcess.BeginErrorReadLine()
    ConnectionString = $"Data Source=127.0.0.1,{Port};Initial Catalog=EasyWork;User ID=sa;Password=EasyWork1"
    StandIn.WaitForPort(fProcess, Port, 30, "The SQL Server stand-in", Function() Log)
  End Sub

  Private Sub OnOutput(sender As Object, e As DataReceivedEventArgs)
    If e.Data Is Nothing Then Return
    SyncLock fLog
      fLog.AppendLine(e.Data)
    End SyncLock
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Try
      If Not fProcess.HasExited Then fProcess.Kill()
      fProcess.WaitForExit(5000)
    Catch ex As InvalidOperationException
    End Try
    fProcess.Dispose()
    Try
      Directory.Delete(fData, True)
    Catch ex As IOException
    End Try
  End Sub

End Class

''' <summary>What the fixtures share to start a stand-in process on a free 127.0.0.1 port.</summary>
Friend Module StandIn

  ''' <summary>The checkout's root: the folder above the test assembly that holds Prinevia.sln.</summary>
  Function RepoRoot() As String
    Dim root As String = Path.GetDirectoryName(GetType(StandIn).Assembly.Location)
    While root IsNot Nothing AndAlso Not File.Exists(Path.Combine(root, "Prinevia.sln"))
      root = Path.GetDirectoryName(root)
    End While
    If root Is Nothing Then Throw New InvalidOperationException("Prinevia.sln not found above the test assembly.")
    Return root
  End Function

  Function FreePort() As Integer
    Dim listener As New TcpListener(IPAddress.Loopback, 0)
    listener.Start()
    FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
    listener.Stop()
  End Function

  ''' <summary>Waits until the process answers on port; raises when it stops first or after seconds.</summary>
  Sub WaitForPort(process As Process, port As Integer, seconds As Integer, what As String, Optional log As Func(Of String) = Nothing)
    Dim until As Date = Date.Now.AddSeconds(seconds)
    Do
      If process.HasExited Then Throw New InvalidOperationException(what & " stopped: " & log?.Invoke())
      Try
        Using probe As New TcpClient()
          probe.Connect(IPAddress.Loopback, port)
          Exit Do
        End Using
      Catch ex As SocketException
        If Date.Now > until Then Throw New TimeoutException(what & " did not answer on port " & port)
        Threading.Thread.Sleep(100)
      End Try
    Loop
  End Sub

End Module
