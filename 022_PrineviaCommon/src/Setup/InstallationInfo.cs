/*
 * Holds company, product name, version and setup folder for an installed product.
 * RegistryInstallationManager.Register requires IsValid before writing these values.
 */
using System;

namespace Prinevia.Common.Setup
{
    public class InstallationInfo
    {
        /// <summary>
        /// De naam van de software firma
        /// </summary>
        public string Company { get; set; }

        public String ProductName { get; set; }

        public String ProductVersion { get; set; }
        /// <summary>
        /// Folder waarin de product geinstalleerd is
        /// </summary>
        public String SetupPath { get; set; }

        /// <summary>
        /// Only null and empty strings fail, so whitespace-only values still count as valid.
        /// </summary>
        public bool IsValid
        {
            get
            {
                if (String.IsNullOrEmpty(Company))
                    return false;

                if (String.IsNullOrEmpty(ProductName))
                    return false;

                if (String.IsNullOrEmpty(ProductVersion))
                    return false;

                if (String.IsNullOrEmpty(SetupPath))
                    return false;

                return true;
            }
        }
    }
}
