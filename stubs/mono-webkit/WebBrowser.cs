// Stand-in for the browser engine behind System.Windows.Forms.WebBrowser under Mono, which loads the assembly
// mono-webkit when MONO_BROWSER_ENGINE=webkit. It renders nothing and runs no script: Navigation.Go GETs an
// absolute http URL (through http_proxy) and Document.Body.InnerHTML gives what stands inside the page's <body>.
// Members that nothing calls throw NotSupportedException.
namespace Mono.WebKit
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Net;
    using System.Runtime.Remoting.Messaging;
    using System.Runtime.Remoting.Proxies;
    using System.Text.RegularExpressions;
    using Mono.WebBrowser;
    using Mono.WebBrowser.DOM;

#pragma warning disable 67
    public class WebBrowser : IWebBrowser
    {
        private string page;
        private string url;

        public bool Load(IntPtr handle, int width, int height) { return true; }
        public void Shutdown() { }
        public void FocusIn(FocusOption focus) { throw new NotSupportedException(); }
        public void FocusOut() { }
        public void Activate() { }
        public void Deactivate() { }
        public void Resize(int width, int height) { }
        public void Render(byte[] data) { throw new NotSupportedException(); }
        public void Render(string html) { throw new NotSupportedException(); }
        public void Render(string html, string uri, string contentType) { throw new NotSupportedException(); }
        public void ExecuteScript(string script) { throw new NotSupportedException(); }
        public bool Initialized { get { throw new NotSupportedException(); } }
        public IWindow Window { get { throw new NotSupportedException(); } }
        public bool Offline { get { throw new NotSupportedException(); } set { throw new NotSupportedException(); } }

        public IDocument Document
        {
            get
            {
                if (page == null)
                    return null;
                // The body is cut out of the raw text with a greedy regex, not parsed. A page
                // without a body tag gives its whole text, head included, where a WebKit DOM would
                // still build a body.
                Match body = Regex.Match(page, "<body[^>]*>(.*)</body>", RegexOptions.Singleline | RegexOptions.IgnoreCase);
                string inner = body.Success ? body.Groups[1].Value : page;
                IElement element = Members.Create<IElement>(new Dictionary<string, Func<object[], object>> {
                    { "System.String get_InnerHTML()", args => inner } });
                return Members.Create<IDocument>(new Dictionary<string, Func<object[], object>> {
                    { "Mono.WebBrowser.DOM.IElement get_Body()", args => element } });
            }
        }

        public INavigation Navigation
        {
            get
            {
                return Members.Create<INavigation>(new Dictionary<string, Func<object[], object>> {
                    { "Void Go(System.String)", args => { Go((string)args[0]); return null; } },
                    { "Void Reload(Mono.WebBrowser.ReloadOption)", args => { Go(url); return null; } } });
            }
        }

        private void Go(string url)
        {
            Uri uri;
            // Relative, https and file addresses are dropped silently with no event raised,
            // whereas a WebKit engine would load them.
            if (!Uri.TryCreate(url, UriKind.Absolute, out uri) || uri.Scheme != Uri.UriSchemeHttp)
                return;
            this.url = url;
            page = null;
            if (LoadStarted != null)
                LoadStarted(this, new LoadStartedEventArgs(url, ""));
            string text;
            try
            {
                using (WebClient client = new WebClient())
                {
                    // http_proxy is read at each navigation, as the start command and the tests set it.
                    client.Proxy = WebRequest.GetSystemWebProxy();
                    // The download is synchronous, so all three load events fire on the caller's
                    // thread before Go returns, unlike a real engine, which loads in the
                    // background.
                    text = client.DownloadString(uri);
                }
            }
            catch (WebException e)
            {
                // A browser shows the error page the server sent, or a page telling why none came.
                text = e.Message;
                if (e.Response != null)
                    using (StreamReader reader = new StreamReader(e.Response.GetResponseStream()))
                        text = reader.ReadToEnd();
            }
            if (LoadCommited != null)
                LoadCommited(this, new LoadCommitedEventArgs(url));
            page = text;
            if (LoadFinished != null)
                LoadFinished(this, new LoadFinishedEventArgs(url));
        }

        public event NodeEventHandler KeyDown;
        public event NodeEventHandler KeyPress;
        public event NodeEventHandler KeyUp;
        public event NodeEventHandler MouseClick;
        public event NodeEventHandler MouseDoubleClick;
        public event NodeEventHandler MouseDown;
        public event NodeEventHandler MouseEnter;
        public event NodeEventHandler MouseLeave;
        public event NodeEventHandler MouseMove;
        public event NodeEventHandler MouseUp;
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
    }
#pragma warning restore 67

    /// <summary>An object of a DOM interface that answers the members it is given and throws NotSupportedException for the others.</summary>
    internal sealed class Members : RealProxy
    {
        private readonly Dictionary<string, Func<object[], object>> members;

        private Members(Type type, Dictionary<string, Func<object[], object>> members) : base(type)
        {
            this.members = members;
        }

        public static T Create<T>(Dictionary<string, Func<object[], object>> members)
        {
            return (T)new Members(typeof(T), members).GetTransparentProxy();
        }

        public override IMessage Invoke(IMessage msg)
        {
            IMethodCallMessage call = (IMethodCallMessage)msg;
            Func<object[], object> member;
            if (!members.TryGetValue(call.MethodBase.ToString(), out member))
                return new ReturnMessage(new NotSupportedException(call.MethodBase.ToString()), call);
            return new ReturnMessage(member(call.Args), null, 0, call.LogicalCallContext, call);
        }
    }
}
