/*
 * Reads operating-system, processor and physical-memory details of the local machine through WMI
 * and derives a processor fingerprint from them. GetHostInfo resets the values to placeholders,
 * then runs the OS, CPU and memory queries and the fingerprint in that order. The first exception
 * stops the remaining steps and is only traced, so every value not yet filled in keeps its
 * placeholder.
 */
using System;
using System.Collections.Generic;
using System.Management;
using System.Diagnostics;
using System.Security.Cryptography;
using System.Text;

namespace Prinevia.Common.Diagnostics
{
    /// <summary>
    /// Verzamelt informatie over OS, CPU en Geheugen
    /// </summary>
    public class HostInfo
    {
        public string OSDescription { get; private set; }
        public Version OSVersion { get; private set; }

        public string ProcessorName { get; private set; }
        public int ProcessorCount { get; private set; }
        /// <summary>
        /// Not reset by Init; only GetCPUInfo clears it, and only when processor instances are
        /// found.
        /// </summary>
        public List<string> ProcessorIds { get; private set; } = new List<string>();
        public string ProcessorFingerprint { get; private set; }

        public ulong MemoryCapacity { get; private set; }
        public string MemoryDescription { get; private set; }
        public int MemoryMB { get; private set; }

        public void GetHostInfo()
        {
            Init();

            try {
                GetOSInfo();
                GetCPUInfo();
                GetMemInfo();

                // Runs last because it hashes ProcessorName, ProcessorCount and ProcessorIds as
                // filled by GetCPUInfo.
                CalculateProcessorFingerprint();
            } catch (Exception e) {
                Trace.WriteLine(e);
            }
        }

        private void Init()
        {
            OSDescription = "Unknown";
            OSVersion = new Version("0.0");

            ProcessorName = "Unknown";
            ProcessorCount = 0;

            MemoryCapacity = 0;
            MemoryDescription = "Unknown";
            MemoryMB = 0;
        }

        private string GetStringFromObject(ManagementObject obj, string field)
        {
            string s = null;
            try {
                // A missing or null property, or any other failure, yields an empty string instead
                // of throwing.
                s = obj[field].ToString().Trim();
            } catch {
                s = String.Empty;
            }
            return s;
        }

        /// <summary>
        /// Calculates a unique fingerprint based on the processors ProcessorName, Number of Processors, ProcessorId
        /// </summary>
        private void CalculateProcessorFingerprint()
        {
            StringBuilder sb = new StringBuilder();
            sb.AppendLine("CPU       : " + ProcessorName);
            sb.AppendLine(String.Format("CPU_COUNT : {0}", ProcessorCount));
            foreach (var processorId in ProcessorIds) {
                sb.AppendLine("CPU_ID    : " + processorId);
            }

            // The text lines are hashed with SHA-256 and the 32-byte digest is stored as a
            // 44-character Base64 string, so the same processors give the same fingerprint.
            string data = sb.ToString();
            var ba = Encoding.UTF8.GetBytes(data);
            using (SHA256 sha256 = SHA256.Create()) {
                var fl = sha256.ComputeHash(ba);
                ProcessorFingerprint = Convert.ToBase64String(fl);
            }
        }

        /// <summary>
        /// Register everything through WMI (kernel)
        /// Requires WMI service to be running
        /// </summary>
        private void GetOSInfo()
        {
            ManagementClass result = new ManagementClass("Win32_OperatingSystem");
            ManagementObjectCollection coll = result.GetInstances();
            if (coll.Count == 0) {
                return;
            }

            foreach (ManagementObject queryObj in result.GetInstances()) {
                OSDescription = GetStringFromObject(queryObj, "Caption");
                // An empty or malformed version string makes the Version constructor throw, which
                // ends GetHostInfo before the CPU step.
                OSVersion = new Version(GetStringFromObject(queryObj, "Version"));

            }
        }

        private void GetCPUInfo()
        {
            ManagementClass m = new ManagementClass("Win32_Processor");
            ManagementObjectCollection c = m.GetInstances();
            if (c.Count == 0) {
                return;
            }

            // ProcessorCount counts Win32_Processor instances, and ProcessorName is taken from the
            // last instance.
            ProcessorCount = 0;

            ProcessorIds.Clear();

            foreach (ManagementObject queryObj in c) {
                ProcessorName = GetStringFromObject(queryObj, "Name");
                ProcessorCount++;

                string processorId = GetStringFromObject(queryObj, "ProcessorId");
                // Empty ids, including ones that could not be read, are left out of the list and
                // so out of the fingerprint.
                if (!String.IsNullOrEmpty(processorId)) {
                    ProcessorIds.Add(processorId);
                }
            }
        }

        private void GetMemInfo()
        {
            ManagementClass result = new ManagementClass("Win32_PhysicalMemory");
            foreach (ManagementObject queryObj in result.GetInstances()) {
                ulong cap = (ulong)queryObj["Capacity"];
                // The capacity of each module is added up in bytes; Init sets the total to zero
                // first, so repeated GetHostInfo calls do not accumulate.
                MemoryCapacity += cap;

            }
            // Two 8 GiB modules give 17179869184 bytes, so MemoryDescription is "16 GB" and
            // MemoryMB is 16384.
            double totalGB = MemoryCapacity / Math.Pow(1024, 3);
            double memoryMB = MemoryCapacity / Math.Pow(1024, 2);

            MemoryDescription = String.Format("{0} GB", totalGB);
            MemoryMB = (int)memoryMB;
        }

    }
}
