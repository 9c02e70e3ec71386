// Stands in for the Microsoft Interop Forms Toolkit (Microsoft.InteropFormTools): the attributes, the proxy base and the toolbox the parts use.
using System;
using System.Windows.Forms;

namespace Microsoft.InteropFormTools
{
    [AttributeUsage(AttributeTargets.Class)] public sealed class InteropFormAttribute : Attribute { }
    [AttributeUsage(AttributeTargets.Method)] public sealed class InteropFormMethodAttribute : Attribute { }
    [AttributeUsage(AttributeTargets.Property)] public sealed class InteropFormPropertyAttribute : Attribute { }

    /// <summary>Base of the generated COM proxies: holds the wrapped form and shows it for the caller.</summary>
    public abstract class InteropFormProxyBase
    {
        protected Form FormInstance;

        /// <summary>Called by the proxy once FormInstance is set: hooks the form's own events.</summary>
        protected void RegisterFormInstance() => HookCustomEvents();

        protected virtual void HookCustomEvents() { }

        public void Show() => FormInstance.Show();
        public void Close() => FormInstance.Close();
    }

    /// <summary>Application-wide toolkit object (My.InteropToolbox).</summary>
    public class InteropToolbox { }
}
