using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace CsTests
{
    /// <summary>
    /// Starts the SQL Server stand-in (stubs/SqlServer, built by the solution) on a free port with a fresh
    /// data folder and the schema of database/, and stops it on Dispose. Use as IClassFixture&lt;SqlServerFixture&gt;.
    /// </summary>
    public class SqlServerFixture : IDisposable
    {
        private readonly Process process;
        private readonly string data;
        private readonly StringBuilder log = new StringBuilder();

        public int Port { get; }
        /// <summary>Database EasyWork, user sa.</summary>
        public string ConnectionString { get; }
        /// <summary>What the stand-in printed, e.g. schema errors.</summary>
        public string Log { get { lock (log) return log.ToString(); } }

        public SqlServerFixture()
        {
            var root = StandIn.RepoRoot();
            var dll = Path.Combine(root, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll");
            Port = StandIn.FreePort();
            data = Path.Combine(Path.GetTempPath(), "sqlstandin-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(data);
            process = Process.Start(new ProcessStartInfo("dotnet", $"\"{dll}\" --port {Port} --data \"{data}\" --schema \"{Path.Combine(root, "database")}\"")
            { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true, CreateNoWindow = true });
            process.OutputDataReceived += OnOutput;
            process.ErrorDataReceived += OnOutput;
            process.BeginOutputReadLine();
            process.BeginErrorReadLine();
            ConnectionString = $"Data Source=127.0.0.1,{Port};Initial Catalog=EasyWork;User ID=sa;Password=EasyWork1";
            StandIn.WaitForPort(process, Port, 30, "The SQL Server stand-in", () => Log);
        }

        private void OnOutput(object sender, DataReceivedEventArgs e)
        {
            if (e.Data == null) return;
            lock (log) log.AppendLine(e.Data);
        }

        public void Dispose()
        {
            try
            {
                if (!process.HasExited) process.Kill();
                process.WaitForExit(5000);
            }
            catch (InvalidOperationException) { }
            process.Dispose();
            try { Directory.Delete(data, true); } catch (IOException) { }
        }
    }

    /// <summary>What the fixtures share to start a stand-in process on a free 127.0.0.1 port.</summary>
    internal static class StandIn
    {
        /// <summary>The checkout's root: the folder above the test assembly that holds Prinevia.sln.</summary>
        public static string RepoRoot()
        {
            var root = Path.GetDirectoryName(typeof(StandIn).Assembly.Location);
            while (root != null && !File.Exists(Path.Combine(root, "Prinevia.sln"))) root = Path.GetDirectoryName(root);
            return root ?? throw new InvalidOperationException("Prinevia.sln not found above the test assembly.");
        }

        public static int FreePort()
        {
            var listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            return port;
        }

        /// <summary>Waits until the process answers on port; throws when it stops first or after seconds.</summary>
        public static void WaitForPort(Process process, int port, int seconds, string what, Func<string> log = null)
        {
            for (var until = DateTime.Now.AddSeconds(seconds); ; Thread.Sleep(100))
            {
                if (process.HasExited) throw new InvalidOperationException(what + " stopped: " + log?.Invoke());
                try { using (var probe = new TcpClient()) { probe.Connect(IPAddress.Loopback, port); return; } }
                catch (SocketException) { if (DateTime.Now > until) throw new TimeoutException(what + " did not answer on port " + port); }
            }
        }
    }
}
