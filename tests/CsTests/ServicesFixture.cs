using System;
using System.Diagnostics;
using System.IO;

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
            var dll = Path.Combine(StandIn.RepoRoot(), "stubs", "Services", "bin", "Debug", "net10.0", "Services.dll");
            int port = StandIn.FreePort();
            BaseUrl = "http://127.0.0.1:" + port;
            process = Process.Start(new ProcessStartInfo("dotnet", $"\"{dll}\" --urls {BaseUrl}")
            { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true, CreateNoWindow = true });
            process.BeginOutputReadLine();
            process.BeginErrorReadLine();
            StandIn.WaitForPort(process, port, 30, "The Services stand-in " + dll);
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
