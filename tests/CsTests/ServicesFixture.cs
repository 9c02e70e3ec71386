using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace CsTests
{
    /// <summary>
    /// Starts the web-service stand-in (stubs/Services, built by the solution) on a free 127.0.0.1 port and stops it on
    /// Dispose. Use as IClassFixture&lt;ServicesFixture&gt;.
    /// </summary>
    public class ServicesFixture : IDisposable
    {
        private readonly Process process;

        /// <summary>E.g. http://127.0.0.1:40123 (no trailing slash).</summary>
        public string BaseUrl { get; }

        public ServicesFixture()
        {
            var root = Path.GetDirectoryName(typeof(ServicesFixture).Assembly.Location);
            while (root != null && !File.Exists(Path.Combine(root, "Prinevia.sln"))) root = Path.GetDirectoryName(root);
            if (root == null) throw new InvalidOperationException("Prinevia.sln not found above the test assembly.");
            var dll = Path.Combine(root, "stubs", "Services", "bin", "Debug", "net10.0", "Services.dll");
            var listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            BaseUrl = "http://127.0.0.1:" + port;
            process = Process.Start(new ProcessStartInfo("dotnet", $"\"{dll}\" --urls {BaseUrl}")
            { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true, CreateNoWindow = true });
            process.BeginOutputReadLine();
            process.BeginErrorReadLine();
            for (var until = DateTime.Now.AddSeconds(30); ; Thread.Sleep(100))
            {
                if (process.HasExited) throw new InvalidOperationException("The Services stand-in stopped: " + dll);
                try { using (var probe = new TcpClient()) { probe.Connect(IPAddress.Loopback, port); return; } }
                catch (SocketException) { if (DateTime.Now > until) throw new TimeoutException("The Services stand-in did not answer on port " + port); }
            }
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
        }
    }
}
