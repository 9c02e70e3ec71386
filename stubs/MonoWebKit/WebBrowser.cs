// Stand-in for Mono's browser engine (mono-webkit): loads pages of this machine over HTTP, keeps their HTML and raises the load events; draws nothing.
using System;
using System.Collections.Generic;
using System.Net;
using System.Text.RegularExpressions;
using System.Runtime.Remoting.Messaging;
using System.Runtime.Remoting.Proxies;
using System.Threading;
using Mono.WebBrowser;
using Mono.WebBrowser.DOM;

namespace Mono.WebKit
{
    public class WebBrowser : IWebBrowser, INavigation
    {
        readonly List<string> history = new List<string>();
        int pos = -1;
        string url = "about:blank", html = "";

        public bool Load(IntPtr handle, int width, int height) => true;
        public void Shutdown() { }
        public void FocusIn(FocusOption focus) { }
        public void FocusOut() { }
        public void Activate() { }
        public void Deactivate() { }
        public void Resize(int width, int height) { }
        public void Render(byte[] data) => html = System.Text.Encoding.UTF8.GetString(data);
        public void Render(string html) => this.html = html;
        public void Render(string html, string uri, string contentType) => this.html = html;
        /// <summary>
        /// The script is ignored, so page script never runs here and pages keep the HTML as it was
        /// served; a real browser engine runs the script in the page.
        /// </summary>
        public void ExecuteScript(string script) { }
        public bool Initialized => true;
        public IWindow Window => null;
        public bool Offline { get; set; }
        public INavigation Navigation => this;
        public IDocument Document => Dom<IDocument>((name, args) =>
            name == "get_Url" ? url : name == "GetElementById" ? Element((string)args[0]) : name == "get_DocumentElement" ? Dom<IElement>((n, a) =>
            {
                if (n == "set_OuterHTML") html = (string)a[0];
                return n == "get_OuterHTML" ? html : null;
            }) : (object)null);

        /// <summary>
        /// Of the events declared here, only LoadStarted, LoadCommited and LoadFinished are ever
        /// raised, since nothing is drawn or clicked; a real engine also raises input, progress,
        /// status and navigation events as a page loads and the user works it.
        /// </summary>
        public event NodeEventHandler KeyDown, KeyPress, KeyUp, MouseClick, MouseDoubleClick, MouseDown, MouseEnter, MouseLeave, MouseMove, MouseUp;
        public event EventHandler Focus;
        public event CreateNewWindowEventHandler CreateNewWindow;
        public event AlertEventHandler Alert;
        public event LoadStartedEventHandler LoadStarted;
        public event LoadCommitedEventHandler LoadCommited;
        public event ProgressChangedEventHandler ProgressChanged;
        public event LoadFinishedEventHandler LoadFinished;
        public event StatusChangedEventHandler StatusChanged;
        public event SecurityChangedEventHandler SecurityChanged;
        public event ContextMenuEventHandler ContextMenuShown;
        public event NavigationRequestedEventHandler NavigationRequested;

        public bool CanGoBack => pos > 0;
        public bool CanGoForward => pos < history.Count - 1;
        public bool Back() { if (!CanGoBack) return false; Go(history[--pos], false); return true; }
        public bool Forward() { if (!CanGoForward) return false; Go(history[++pos], false); return true; }
        public void Home() => Go("about:blank");
        public void Reload() => Go(url, false);
        public void Reload(ReloadOption option) => Reload();
        public void Stop() { }
        public void Go(int index) => Go(index, false);
        public void Go(int index, bool relative) { int i = relative ? pos + index : index; if (i >= 0 && i < history.Count) Go(history[pos = i], false); }
        public void Go(string url) => Go(url, true);
        public void Go(string url, LoadFlags flags) => Go(url, true);
        public int HistoryCount => history.Count;

        /// <summary>Loads after the caller returns (on the caller's UI thread), as a browser does.</summary>
        void Go(string target, bool record)
        {
            var ui = SynchronizationContext.Current;
            if (ui == null) Load(target, record); else ui.Post(_ => Load(target, record), null);
        }

        void Load(string target, bool record)
        {
            var started = new LoadStartedEventArgs(target, "");
            LoadStarted?.Invoke(this, started);
            if (started.Cancel) return;
            Uri u;
            // Only this machine is served; any other host gets a short error page.
            if (Uri.TryCreate(target, UriKind.Absolute, out u) && u.IsLoopback && u.Scheme.StartsWith("http"))
                try { using (var wc = new WebClient { Encoding = System.Text.Encoding.UTF8 }) html = wc.DownloadString(u); }
                catch (WebException ex) { html = "<html><body>" + WebUtility.HtmlEncode(ex.Message) + "</body></html>"; }
            else html = target == "about:blank" ? "" : "<html><body>Not reachable from here: " + WebUtility.HtmlEncode(target) + "</body></html>";
            url = target;
            if (record) { history.RemoveRange(pos + 1, history.Count - pos - 1); history.Add(target); pos = history.Count - 1; }
            LoadCommited?.Invoke(this, new LoadCommitedEventArgs(target));
            LoadFinished?.Invoke(this, new LoadFinishedEventArgs(target));
        }

        /// <summary>The element with this id (null if none): its text is read from and written into the page.</summary>
        IElement Element(string id)
        {
            var re = new Regex("(<[^>]*\\bid=[\"']?" + Regex.Escape(id) + "[\"'\\s>][^>]*>)(.*?)(</)", RegexOptions.Singleline | RegexOptions.IgnoreCase);
            if (!re.IsMatch(html)) return null;
            return Dom<IElement>((n, a) =>
            {
                if (n == "set_InnerText") html = re.Replace(html, m => m.Groups[1].Value + WebUtility.HtmlEncode((string)a[0]) + m.Groups[3].Value, 1);
                return n == "get_InnerText" ? WebUtility.HtmlDecode(Regex.Replace(re.Match(html).Groups[2].Value, "<[^>]*>", "")) : null;
            });
        }

        /// <summary>A DOM object answering only the members a function knows; others give their default.</summary>
        static T Dom<T>(Func<string, object[], object> answer) => (T)new DomProxy(typeof(T), answer).GetTransparentProxy();

        class DomProxy : RealProxy
        {
            readonly Func<string, object[], object> answer;
            public DomProxy(Type t, Func<string, object[], object> answer) : base(t) { this.answer = answer; }
            public override IMessage Invoke(IMessage msg)
            {
                var call = (IMethodCallMessage)msg;
                var type = ((System.Reflection.MethodInfo)call.MethodBase).ReturnType;
                var result = answer(call.MethodName, call.Args) ?? (type.IsValueType && type != typeof(void) ? Activator.CreateInstance(type) : null);
                return new ReturnMessage(result, null, 0, call.LogicalCallContext, call);
            }
        }
    }
}
