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
            var root = Path.GetDirectoryName(typeof(SqlServerFixture).Assembly.Location);
            while (root != null && !File.Exists(Path.Combine(root, "Prinevia.sln"))) root = Path.GetDirectoryName(root);
            if (root == null) throw new InvalidOperationException("Prinevia.sln not found above the test assembly.");
            var dll = Path.Combine(root, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll");
            var listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            Port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            data = Path.Combine(Path.GetTempPath(), "sqlstandin-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(data);
            process = Process.Start(new ProcessStartInfo("dotnet", $"\"{dll}\" --port {Port} --data \"{data}\" --schema \"{Path.Combine(root, "database")}\"")
            { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true, CreateNoWindow = true });
            process.OutputDataReceived += OnOutput;
            process.ErrorDataReceived += OnOutput;
            process.BeginOutputReadLine();
            process.BeginErrorReadLine();
            ConnectionString = $"Data Source=127.0.0.1,{Port};Initial Catalog=EasyWork;User ID=sa;Password=EasyWork1";
            var until = DateTime.Now.AddSeconds(30);
            while (true)
            {
                if (process.HasExited) throw new InvalidOperationException("The SQL Server stand-in stopped: " + Log);
                try { using (var probe = new TcpClient()) { probe.Connect(IPAddress.Loopback, Port); break; } }
                catch (SocketException)
                {
                    if (DateTime.Now > until) throw new TimeoutException("The SQL Server stand-in did not answer on port " + Port);
                    Thread.Sleep(100);
                }
            }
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
}
