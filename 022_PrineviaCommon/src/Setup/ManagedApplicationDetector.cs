/*
 * Finds an application folder from an ordered candidate list. The list starts with the SetupPath
 * that the InstallationManager has stored for a fixed company and product, followed by default
 * paths in the order they were added. The first candidate that exists on disk is returned.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace Prinevia.Common.Setup
{
    public class ManagedApplicationDetector : ApplicationDetector
    {
        private InstallationManager Manager;
        private List<string> DefaultSearchPaths = new List<string>();

        public ManagedApplicationDetector(InstallationManager manager) : base()
        {
            Manager = manager;
        }

        public void AddDefaultSearchPath(String defaultSearchPath)
        {
            this.DefaultSearchPaths.Add(defaultSearchPath);
        }

        public string GetApplicationPath()
        {
            List<String> searchPaths = new List<String>();
            InstallationInfo info = Manager.GetInstallationInfo("Prinevia", "EasyWork");
            if (info != null)
            {
                // A stored SetupPath may be null; Directory.Exists returns false for null, so such
                // an entry is skipped.
                searchPaths.Add(info.SetupPath);
            }
            foreach (string defaultSearchPath in this.DefaultSearchPaths)
            {
                searchPaths.Add(defaultSearchPath);
            }

            var find = from x in searchPaths where System.IO.Directory.Exists(x) select x;
            // First throws InvalidOperationException when no candidate exists, so callers get an
            // exception rather than null.
            String applicationPath = find.First();

            return applicationPath;
        }
    }
}
