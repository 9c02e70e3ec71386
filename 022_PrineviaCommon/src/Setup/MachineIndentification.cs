/*
 * Identifies the computer by Environment.MachineName and the MachineGuid value under the
 * registry's Cryptography key. The public factory reads the 64-bit registry view first and falls
 * back to the 32-bit view. It returns null when neither view yields a valid identity. The setters
 * are protected, so outside code reads the values but cannot change them.
 */
using Microsoft.Win32;
using System;

namespace Prinevia.Common.Setup
{
    public class MachineIndentification
    {
        public Guid MachineGuid
        {
            get;
            protected set;
        }

        public String MachineName
        {
            get;
            protected set;
        }

        /// <summary>
        /// Both parts are required: a name alone with Guid.Empty is invalid.
        /// </summary>
        public bool IsValid { get => !String.IsNullOrEmpty(MachineName) && MachineGuid != Guid.Empty; }

        public override string ToString() => String.Format("{0} [{1}]", MachineName, MachineGuid);

        private static MachineIndentification GetMachineIndentification(bool use64bit)
        {
            MachineIndentification machineIndentification = new MachineIndentification()
            {
                MachineGuid = Guid.Empty,
                MachineName = Environment.MachineName
            };

            RegistryView view = use64bit ? RegistryView.Registry64 : RegistryView.Registry32;

            using (RegistryKey hklm = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, view))
            {
                using (RegistryKey key = hklm.OpenSubKey(@"SOFTWARE\Microsoft\Cryptography", RegistryKeyPermissionCheck.ReadSubTree))
                {
                    // "default" marks an absent value, so a missing MachineGuid leaves Guid.Empty
                    // and makes the result invalid.
                    object value = key.GetValue("MachineGuid", "default");

                    if (value != null && value.ToString() != "default")
                    {
                        // Guid.Parse throws FormatException when the stored text is not a GUID.
                        machineIndentification.MachineGuid = Guid.Parse(value.ToString());
                    }
                }
            }
            return machineIndentification;
        }

        public static MachineIndentification GetMachineIndentification()
        {
            MachineIndentification machineIndentification = GetMachineIndentification(true);
            // If the 64-bit view yields no valid identity, the 32-bit view is tried before giving
            // up with null.
            if (machineIndentification.IsValid)
                return machineIndentification;
            else
            {
                MachineIndentification machineIndentification2 = GetMachineIndentification(false);
                if (machineIndentification2.IsValid)
                    return machineIndentification2;
                else
                    return null;
            }
        }
    }
}
