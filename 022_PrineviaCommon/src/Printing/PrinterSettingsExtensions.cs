/*
 * Moves a printer's DEVMODE block between PrinterSettings and a byte array. GetDevModeData takes a
 * global DEVMODE handle from PrinterSettings and locks it. It reads the fixed header to learn the
 * full size including driver-specific bytes, then copies that many bytes out. SetDevModeData
 * copies bytes into newly allocated global memory and checks the header's declared sizes against
 * the array length. It then passes the memory to SetHdevmode and frees it. All native work sits in
 * finally blocks so that acquiring and releasing memory stay paired.
 */
using System;
using System.Drawing.Printing;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using Prinevia.Common.Logging;


namespace Prinevia.Common.Printing
{
    public static class PrinterSettingsExtensions
    {
        public static byte[] GetDevModeData(this PrinterSettings settings)
        {
            if (settings == null)
            {
                throw new ArgumentNullException("settings");
            }
            byte[] array;
            // The empty try with all work in its finally block prepares a constrained region, so a
            // thread abort cannot land between acquiring and releasing the native memory.
            RuntimeHelpers.PrepareConstrainedRegions();
            try
            {
            }
            finally
            {
                // The handle returned by GetHdevmode belongs to this method, which frees it in the
                // outer finally.
                IntPtr hdevmode = settings.GetHdevmode();
                try
                {
                    IntPtr intPtr = NativeMethods.GlobalLock(hdevmode);
                    try
                    {
                        NativeMethods.DEVMODE dEVMODE = (NativeMethods.DEVMODE)Marshal.PtrToStructure(intPtr, typeof(NativeMethods.DEVMODE));
                        // The total length is the public header plus the driver's private data:
                        // dmSize 220 and dmDriverExtra 1000 give a 1220-byte array.
                        int num = dEVMODE.dmSize + dEVMODE.dmDriverExtra;
                        array = new byte[num];
                        Marshal.Copy(intPtr, array, 0, num);
                    }
                    finally
                    {
                        // Unlocking happens before the outer finally frees the handle, including
                        // when reading or copying throws.
                        NativeMethods.GlobalUnlock(hdevmode);
                    }
                }
                finally
                {
                    Marshal.FreeHGlobal(hdevmode);
                }
            }
            return array;
        }
        public static void SetDevModeData(this PrinterSettings settings, byte[] data, ILogger logger = null)
        {
            if (settings == null)
            {
                throw new ArgumentNullException("settings");
            }
            if (data == null)
            {
                throw new ArgumentNullException("data");
            }
            // Arrays shorter than the managed DEVMODE layout are rejected before any allocation,
            // so PtrToStructure never reads beyond the copied bytes.
            if (data.Length < Marshal.SizeOf(typeof(NativeMethods.DEVMODE)))
            {
                throw new ArgumentException("data is kleiner dan DEVMODE structure");
            }
            RuntimeHelpers.PrepareConstrainedRegions();
            try
            {
            }
            finally
            {
                IntPtr intPtr = Marshal.AllocHGlobal(data.Length);
                // The logger is optional; when it is null, the null-conditional calls skip every
                // log line.
                logger?.Log(String.Format("SetDevModeData: {0} bytes geheugen gereserveerd.", data.Length));

                try
                {
                    Marshal.Copy(data, 0, intPtr, data.Length);
                    logger?.Log("SetDevModeData: data gekopieerd naar pointer adres.");

                    NativeMethods.DEVMODE dEVMODE = (NativeMethods.DEVMODE)Marshal.PtrToStructure(intPtr, typeof(NativeMethods.DEVMODE));
                    logger?.Log("SetDevModeData: structure geinitialiseerd.");

                    logger?.Log("SetDevModeData: dmDeviceName          [" + dEVMODE.dmDeviceName + "]");
                    logger?.Log(String.Format("SetDevModeData: dmSize (bytes)        [{0}]", dEVMODE.dmSize));
                    logger?.Log(String.Format("SetDevModeData: dmDriverExtra (bytes) [{0}]", dEVMODE.dmDriverExtra));
                    logger?.Log(String.Format("SetDevModeData: dmSpecVersion         [{0}]", dEVMODE.dmSpecVersion));
                    logger?.Log(String.Format("SetDevModeData: dmDriverVersion       [{0}]", dEVMODE.dmDriverVersion));
                    // The length must equal the header's own total: a 1220-byte array whose header
                    // says 220 plus 1000 passes, while the same data cut to 1000 bytes fails.
                    bool verify = (data.Length == dEVMODE.dmSize + dEVMODE.dmDriverExtra);
                    if (!verify)
                    {
                        logger?.Log("SetDevModeData: ongeldige DEVMODE data!");
                        throw new ArgumentException("data bevat ongeldige printerinstellingen (DEVMODE formaat klopt niet)");
                    }
                    logger?.Log("SetDevModeData: DEVMODE data gecontroleerd.");

                    settings.SetHdevmode(intPtr);
                    logger?.Log("SetDevModeData: DEVMODE data toegekend aan PrinterSettings.");

                }
                finally
                {
                    // The buffer is freed after SetHdevmode returns and also when verification
                    // throws.
                    Marshal.FreeHGlobal(intPtr);
                }
            }
        }

    }
}
