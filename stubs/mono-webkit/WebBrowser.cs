// Stand-in for a browser engine (a renderer), which Mono has none of here. Mono's WebBrowser control
// loads it when MONO_BROWSER_ENGINE=webkit (assembly "mono-webkit", class Mono.WebKit.WebBrowser). It
// renders nothing: it reports every navigation as loaded, which the control turns into
// DocumentCompleted.
using System;
using Mono.WebBrowser;
using Mono.WebBrowser.DOM;

#pragma warning disable 67 // events of the engine that a page would raise; nothing here does

namespace Mono.WebKit
{
    public class WebBrowser : IWebBrowser, INavigation
    {
        string current = "about:blank";

        public bool Load(IntPtr handle, int width, int height) { return true; }
        public void Shutdown() { }
        public void FocusIn(FocusOption focus) { }
        public void FocusOut() { }
        public void Activate() { }
        public void Deactivate() { }
        public void Resize(int width, int height) { }
        public void Render(byte[] data) { }
        public void Render(string html) { }
        public void Render(string html, string uri, string contentType) { }
        public void ExecuteScript(string script) { }

        public bool Initialized { get { return true; } }
        /// <summary>
        /// Window and Document are always null in this stub, whereas a real engine gives the loaded
        /// page's window and DOM document.
        /// </summary>
        public IWindow Window { get { return null; } }
        public IDocument Document { get { return null; } }
        public bool Offline { get; set; }
        public INavigation Navigation { get { return this; } }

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

        // INavigation: each page asked for counts as loaded at once.
        public void Go(string url)
        {
            current = url;
            if (LoadFinished != null)
                LoadFinished(this, new LoadFinishedEventArgs(url));
        }

        public void Go(string url, LoadFlags flags) { Go(url); }
        public void Reload() { Go(current); }
        public void Reload(ReloadOption option) { Go(current); }
        public void Home() { Go("about:blank"); }
        public void Stop() { }
        /// <summary>
        /// No history is kept, so Back and Forward always return false, unlike a real engine that
        /// steps through the pages it visited.
        /// </summary>
        public bool Back() { return false; }
        public bool Forward() { return false; }
        public void Go(int index) { }
        public void Go(int index, bool relative) { }
        public bool CanGoBack { get { return false; } }
        public bool CanGoForward { get { return false; } }
        public int HistoryCount { get { return 1; } }
    }
}
