// Stand-in page engine for Mono's WebBrowser, loaded when MONO_BROWSER_ENGINE=webkit (this machine has
// no page engine). It takes the address it is sent to and raises the load events on the next turn of
// the message loop, so that WebBrowser.Url and DocumentCompleted carry that address. It fetches and
// draws nothing; the members that the WebBrowser does not need answer empty.
using System;
using System.Reflection;
using System.Runtime.Remoting.Messaging;
using System.Runtime.Remoting.Proxies;
using System.Threading;
using Mono.WebBrowser;
using Mono.WebBrowser.DOM;

namespace Mono.WebKit
{
    public class WebBrowser : IWebBrowser
    {
        SynchronizationContext context;
        internal string Address;
        readonly IDocument document;
        readonly INavigation navigation;

        public WebBrowser ()
        {
            document = (IDocument) new Part (this, typeof (IDocument)).GetTransparentProxy ();
            navigation = (INavigation) new Part (this, typeof (INavigation)).GetTransparentProxy ();
        }

        public bool Load (IntPtr handle, int width, int height)
        {
            context = SynchronizationContext.Current;
            return true;
        }

        // INavigation.Go (address): the page "loads" on the next turn of the message loop
        internal void Go (string url)
        {
            if (url.StartsWith ("/") || url.Contains ("\\"))
                url = new Uri (url.Replace ('\\', '/')).AbsoluteUri;
            if (context == null)
                context = SynchronizationContext.Current ?? new SynchronizationContext ();
            context.Post (state => {
                LoadStarted?.Invoke (this, new LoadStartedEventArgs (url, ""));
                Address = url;
                LoadCommited?.Invoke (this, new LoadCommitedEventArgs (url));
                LoadFinished?.Invoke (this, new LoadFinishedEventArgs (url));
            }, null);
        }

        public IDocument Document => Address == null ? null : document;
        public INavigation Navigation => navigation;
        public bool Initialized => true;
        public IWindow Window => null;
        public bool Offline { get; set; }

        public void Shutdown () { }
        public void FocusIn (FocusOption focus) { }
        public void FocusOut () { }
        public void Activate () { }
        public void Deactivate () { }
        public void Resize (int width, int height) { }
        public void Render (byte[] data) { }
        public void Render (string html) { }
        public void Render (string html, string uri, string contentType) { }
        public void ExecuteScript (string script) { }

        public event NodeEventHandler KeyDown, KeyPress, KeyUp, MouseClick, MouseDoubleClick, MouseDown,
            MouseEnter, MouseLeave, MouseMove, MouseUp;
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

    // Document and Navigation of the engine: Go (address) and Url work, every other member answers empty.
    class Part : RealProxy
    {
        readonly WebBrowser owner;

        public Part (WebBrowser owner, Type type) : base (type)
        {
            this.owner = owner;
        }

        public override IMessage Invoke (IMessage msg)
        {
            var call = (IMethodCallMessage) msg;
            var returns = ((MethodInfo) call.MethodBase).ReturnType;
            object result = null;
            if (call.MethodName == "Go" && call.ArgCount > 0 && call.Args [0] is string)
                owner.Go ((string) call.Args [0]);
            else if (call.MethodName == "get_Url")
                result = owner.Address;
            else if (returns.IsValueType && returns != typeof (void))
                result = Activator.CreateInstance (returns);
            return new ReturnMessage (result, null, 0, call.LogicalCallContext, call);
        }
    }
}
