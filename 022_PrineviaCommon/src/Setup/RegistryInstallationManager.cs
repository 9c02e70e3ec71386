/*
 * Stores and reads InstallationInfo under HKEY_CURRENT_USER, one key per company and product.
 * Register writes product name, version and setup path. The company appears only in the key path,
 * and GetInstallationInfo fills it from its argument.
 */
using Microsoft.Win32;
using System;

namespace Prinevia.Common.Setup
{
    public class RegistryInstallationManager:InstallationManager
    {
        public void Register(InstallationInfo info)
        {
            if (!info.IsValid)
                throw new ArgumentException("InstallationManager heeft geen geldige InstallationInfo ontvangen!", "info");

            // Company X and product Y give the key SOFTWARE\X\Y below HKEY_CURRENT_USER.
            string subkeyName = String.Format("SOFTWARE\\{0}\\{1}", info.Company, info.ProductName);

            // The key is opened writable and created when absent, so registering again overwrites
            // the values in place.
            RegistryKey rkey = Registry.CurrentUser.OpenSubKey(subkeyName, true);
            if (rkey == null)
            {
                rkey = Registry.CurrentUser.CreateSubKey(subkeyName);
            }

            rkey.SetValue("ProductName", info.ProductName);
            rkey.SetValue("ProductVersion", info.ProductVersion);
            rkey.SetValue("SetupPath", info.SetupPath);
        }

        public InstallationInfo GetInstallationInfo(String company, String productName)
        {
            if (String.IsNullOrEmpty(company))
                throw new ArgumentNullException("company");

            if (String.IsNullOrEmpty(productName))
                throw new ArgumentNullException("productName");

            string subkeyName = String.Format("SOFTWARE\\{0}\\{1}", company, productName);

            // The key is opened read-only. A missing key returns null, while missing values read
            // back as null strings, which can leave the returned info invalid.
            RegistryKey rkey = Registry.CurrentUser.OpenSubKey(subkeyName);
            if (rkey == null)
                return null;
            else
            {
                InstallationInfo info = new InstallationInfo()
                {
                    ProductName = (String)rkey.GetValue("ProductName"),
                    ProductVersion = (String)rkey.GetValue("ProductVersion"),
                    SetupPath = (String)rkey.GetValue("SetupPath"),
                    Company = company,
                };
                return info;
            }
        }

    }
}
