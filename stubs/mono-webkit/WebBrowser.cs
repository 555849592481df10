// mono-webkit.dll: a STAND-IN for the web engine that Mono's System.Windows.Forms.WebBrowser
// loads when MONO_BROWSER_ENGINE=webkit (an assembly named mono-webkit beside the program, class
// Mono.WebKit.WebBrowser). It is not a browser: it draws nothing, lays nothing out and runs no
// script. It only fetches the text of a page (file: URLs and plain paths from disk, http: and
// https: through System.Net, about: as an empty page), keeps a back/forward list and raises the
// load events that WebBrowser turns into Navigating, Navigated, ProgressChanged and
// DocumentCompleted, so that Url, DocumentText and DocumentTitle work. Events come on the UI
// thread; an exception thrown by an event handler is written to standard error and dropped, as
// the Windows engine's COM boundary does. http: and https: are fetched on a worker thread.
// It is C# because Visual Basic cannot implement IWebBrowser (BC31084).
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using Exception = System.Exception;
using Mono.WebBrowser;
using Mono.WebBrowser.DOM;
using Forms = System.Windows.Forms;

namespace Mono.WebKit
{
    public class WebBrowser : IWebBrowser, INavigation
    {
        const string HomePage = "about:blank";
        const int MaxProgress = 100;

        readonly List<string> history = new List<string>();
        int current = -1;   // index of the shown page in history
        int loadId;         // every new load, Stop and text replacement bumps it; an older fetch is dropped
        bool loading;       // a load that may still bring a page is under way
        Document document;  // before the first page an empty about:blank, as in Gecko (the wrapper's Url needs an address)

        // Mono's WinForms wrapper turns LoadStarted into Navigating but never copies Navigating's
        // Cancel back, so the engine watches the control's Navigating event to learn it.
        Forms.WebBrowser control;
        Forms.WebBrowserNavigatingEventArgs navigating;
        bool navigatingRaised;

        public WebBrowser()
        {
            document = new Document(this, HomePage, "");
        }

        // ---- what the WinForms wrapper uses ----

        public bool Initialized { get; private set; }
        public bool Offline { get; set; }
        public IDocument Document => document;
        public INavigation Navigation => this;

        public bool Load(IntPtr handle, int width, int height)
        {
            if (control == null)
            {
                for (var c = Forms.Control.FromHandle(handle); c != null && control == null; c = c.Parent)
                    control = c as Forms.WebBrowser;
                if (control != null) control.Navigating += OnNavigating;
            }
            Initialized = true;
            return true;
        }

        public void Shutdown()
        {
            loadId++;
            loading = false;
            if (control != null) control.Navigating -= OnNavigating;
            control = null;
            Initialized = false;
        }

        void OnNavigating(object sender, Forms.WebBrowserNavigatingEventArgs e)
        {
            navigating = e;
            navigatingRaised = true;
        }

        public void Render(string html) => Render(html, HomePage, "text/html");
        public void Render(byte[] data) => Render(Encoding.UTF8.GetString(data));
        public void Render(string html, string uri, string contentType)
        {
            Stop();
            document = new Document(this, uri, html);
        }

        public void Go(string url) => Open(url, -1);
        public void Go(string url, LoadFlags flags) => Open(url, -1);
        public void Go(int index) => Go(index, false);
        public void Go(int index, bool relative)
        {
            if (relative) index += current;
            if (index >= 0 && index < history.Count) Open(history[index], index);
        }

        public bool Back()
        {
            if (!CanGoBack) return false;
            Go(-1, true);
            return true;
        }

        public bool Forward()
        {
            if (!CanGoForward) return false;
            Go(1, true);
            return true;
        }

        public void Home() => Open(HomePage, -1);
        public void Reload() => Reload(ReloadOption.None);
        public void Reload(ReloadOption option)
        {
            if (current >= 0) Open(history[current], current);
        }

        // A load under way ends with the shown page kept.
        public void Stop()
        {
            loadId++;
            if (!loading) return;
            loading = false;
            EndWithoutPage();
        }

        public bool CanGoBack => current > 0;
        public bool CanGoForward => current >= 0 && current < history.Count - 1;
        public int HistoryCount => history.Count;

        public event LoadStartedEventHandler LoadStarted;
        public event LoadCommitedEventHandler LoadCommited;
        public event ProgressChangedEventHandler ProgressChanged;
        public event LoadFinishedEventHandler LoadFinished;

        // Replaces the text of a page (DocumentText set); a load under way is dropped.
        internal void Replace(Document doc, string html)
        {
            doc.Text = html ?? "";
            if (doc == document) Stop();
        }

        // ---- loading ----

        // historyIndex < 0: a new page (forward entries are dropped); otherwise the history entry shown.
        // Every LoadStarted is closed by a LoadFinished, also when nothing is loaded: the wrapper
        // counts itself busy (IsBusy, no Document) from LoadStarted until LoadFinished.
        void Open(string url, int historyIndex)
        {
            url = Normalise(url);
            var start = new LoadStartedEventArgs(url, "");
            var outerNavigating = navigating;
            bool outerRaised = navigatingRaised;
            navigating = null;
            navigatingRaised = false;
            bool threw = !Raise("LoadStarted", () => LoadStarted?.Invoke(this, start));
            // Cancelled: by the engine's own event args, by the control's Navigating args, or by an
            // override of OnNavigating that withheld the Navigating event (exBrowser does that when
            // its NavigatingExtended is cancelled).
            bool cancelled = start.Cancel || (navigating != null && navigating.Cancel)
                || (control != null && !navigatingRaised && !threw);
            navigating = outerNavigating;   // a load started from a handler of another load's
            navigatingRaised = outerRaised; // LoadStarted leaves that load's state as it found it
            string scheme = url.Split(':')[0].ToLowerInvariant();
            if (cancelled || (scheme != "about" && scheme != "file" && scheme != "http" && scheme != "https"))
            {
                // mailto:, javascript: and the like have nothing to show either: the page stays.
                loadId++;
                loading = false;
                EndWithoutPage();
                return;
            }

            int id = ++loadId;
            loading = true;
            Raise("ProgressChanged", () => ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(0, MaxProgress)));
            if (id != loadId) return; // a handler started another load or stopped this one

            var host = control;
            if ((scheme == "http" || scheme == "https") && host != null && host.IsHandleCreated)
            {
                // Off the UI thread, like the real engines; the result comes back through the
                // control's message loop, so Navigate returns before Navigated and DocumentCompleted.
                // A thread of its own, not a pool thread: the fetch waits on pool threads, so several
                // tabs loading at once (Mono reloads them all when a dialog opens) starved the pool.
                new Thread(() =>
                {
                    string text;
                    string final = Fetch(url, out text);
                    try { host.BeginInvoke((Action)(() => Finish(id, final, text, historyIndex))); }
                    catch (Exception) { } // the control is gone: nobody waits for the page
                }) { IsBackground = true }.Start();
            }
            else
            {
                string text;
                string final = Fetch(url, out text);
                Finish(id, final, text, historyIndex);
            }
        }

        void Finish(int id, string url, string text, int historyIndex)
        {
            if (id != loadId) return; // superseded or stopped
            loading = false;
            if (historyIndex < 0)
            {
                history.RemoveRange(current + 1, history.Count - current - 1);
                history.Add(url);
                current = history.Count - 1;
            }
            else
            {
                history[historyIndex] = url;
                current = historyIndex;
            }
            document = new Document(this, url, text);
            Raise("LoadCommited", () => LoadCommited?.Invoke(this, new LoadCommitedEventArgs(url)));
            Raise("ProgressChanged", () => ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(MaxProgress, MaxProgress)));
            Raise("LoadFinished", () => LoadFinished?.Invoke(this, new LoadFinishedEventArgs(url)));
        }

        void EndWithoutPage()
        {
            string url = document.Url;
            Raise("LoadFinished", () => LoadFinished?.Invoke(this, new LoadFinishedEventArgs(url)));
        }

        // The Windows engine calls handlers across COM, which drops their exceptions; so does this.
        // Returns false when a handler threw.
        static bool Raise(string name, Action raise)
        {
            try
            {
                raise();
                return true;
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine("mono-webkit: a " + name + " handler threw: " + ex);
                return false;
            }
        }

        static string Normalise(string url)
        {
            url = (url ?? "").Trim();
            if (url == "") return HomePage;
            if (url.StartsWith("about:", StringComparison.OrdinalIgnoreCase)) return url;
            if (File.Exists(url) || Directory.Exists(url)) return new Uri(Path.GetFullPath(url)).AbsoluteUri;
            Uri uri;
            if (Uri.TryCreate(url, UriKind.Absolute, out uri)) return uri.AbsoluteUri;
            if (Uri.TryCreate("http://" + url, UriKind.Absolute, out uri)) return uri.AbsoluteUri; // "www.example.com", as a browser's address bar takes it
            return HomePage; // no address can be made of it
        }

        // Returns the address finally shown (after redirects) and the page text; never throws.
        static string Fetch(string url, out string text)
        {
            text = "";
            if (url.StartsWith("about:", StringComparison.OrdinalIgnoreCase)) return url;
            try
            {
                var uri = new Uri(url);
                if (uri.IsFile)
                {
                    text = File.ReadAllText(uri.LocalPath); // UTF-8 unless a byte order mark says otherwise
                    return url;
                }
                var request = (HttpWebRequest)WebRequest.Create(uri);
                request.UserAgent = "Mozilla/5.0 (compatible; mono-webkit stand-in)";
                request.Timeout = 30000;
                try
                {
                    using (var response = (HttpWebResponse)request.GetResponse())
                        return Read(response, out text);
                }
                catch (WebException ex) when (ex.Response is HttpWebResponse)
                {
                    using (var response = (HttpWebResponse)ex.Response) // an error page of the server
                        return Read(response, out text);
                }
            }
            catch (Exception ex)
            {
                text = "<html><head><title>Cannot display the page</title></head><body><h1>Cannot display the page</h1><p>"
                    + WebUtility.HtmlEncode(url) + "</p><p>" + WebUtility.HtmlEncode(ex.Message) + "</p></body></html>";
                return url;
            }
        }

        static string Read(HttpWebResponse response, out string text)
        {
            var bytes = new MemoryStream();
            using (var stream = response.GetResponseStream()) stream.CopyTo(bytes);
            Encoding encoding = Encoding.UTF8;
            var charset = Regex.Match(response.ContentType ?? "", @"charset\s*=\s*""?([^"";\s]+)", RegexOptions.IgnoreCase);
            if (charset.Success)
                try { encoding = Encoding.GetEncoding(charset.Groups[1].Value); } catch (ArgumentException) { }
            text = encoding.GetString(bytes.ToArray());
            return response.ResponseUri.AbsoluteUri;
        }

        // ---- not used by the WinForms wrapper ----

        public IWindow Window => null;
        public void Activate() { }
        public void Deactivate() { }
        public void FocusIn(FocusOption focus) { }
        public void FocusOut() { }
        public void Resize(int width, int height) { }
        public void ExecuteScript(string script) { } // no script engine

        public event AlertEventHandler Alert { add { } remove { } }
        public event ContextMenuEventHandler ContextMenuShown { add { } remove { } }
        public event CreateNewWindowEventHandler CreateNewWindow { add { } remove { } }
        public event EventHandler Focus { add { } remove { } }
        public event NodeEventHandler KeyDown { add { } remove { } }
        public event NodeEventHandler KeyPress { add { } remove { } }
        public event NodeEventHandler KeyUp { add { } remove { } }
        public event NodeEventHandler MouseClick { add { } remove { } }
        public event NodeEventHandler MouseDoubleClick { add { } remove { } }
        public event NodeEventHandler MouseDown { add { } remove { } }
        public event NodeEventHandler MouseEnter { add { } remove { } }
        public event NodeEventHandler MouseLeave { add { } remove { } }
        public event NodeEventHandler MouseMove { add { } remove { } }
        public event NodeEventHandler MouseUp { add { } remove { } }
        public event NavigationRequestedEventHandler NavigationRequested { add { } remove { } }
        public event SecurityChangedEventHandler SecurityChanged { add { } remove { } }
        public event StatusChangedEventHandler StatusChanged { add { } remove { } }
    }

    // A loaded page: its address and its text, no tree. The document element stands for the whole text.
    sealed class Document : Node, IDocument
    {
        readonly WebBrowser browser;
        internal string Text;

        internal Document(WebBrowser browser, string url, string text)
        {
            this.browser = browser;
            Url = url;
            Text = text ?? "";
        }

        public string Url { get; }
        public IElement DocumentElement => new Element(browser, this);

        // As a browser shows it: the first <title>, entities decoded, white space collapsed.
        public string Title
        {
            get
            {
                var m = Regex.Match(Text, @"<title[^>]*>(.*?)</title\s*>", RegexOptions.IgnoreCase | RegexOptions.Singleline);
                return m.Success ? Regex.Replace(WebUtility.HtmlDecode(m.Groups[1].Value), @"\s+", " ").Trim() : "";
            }
            set { throw No; }
        }

        public override IDocument Owner => null;
        public override NodeType Type => NodeType.Document;

        public IAttribute CreateAttribute(string name) { throw No; }
        public IElement CreateElement(string tagName) { throw No; }
        public IElement GetElement(int x, int y) { throw No; }
        public IElement GetElementById(string id) { throw No; }
        public IElementCollection GetElementsByTagName(string id) { throw No; }
        public string InvokeScript(string script) { throw No; }
        public void Write(string text) { throw No; }
        public IElement Active => throw No;
        public string ActiveLinkColor { get { throw No; } set { throw No; } }
        public IElementCollection Anchors => throw No;
        public IElementCollection Applets => throw No;
        public string BackColor { get { throw No; } set { throw No; } }
        public string Background { get { throw No; } set { throw No; } }
        public IElement Body => throw No;
        public string Charset { get { throw No; } set { throw No; } }
        public string Cookie { get { throw No; } set { throw No; } }
        public IDocumentType DocType => throw No;
        public string Domain => throw No;
        public string ForeColor { get { throw No; } set { throw No; } }
        public IElementCollection Forms => throw No;
        public IElementCollection Images => throw No;
        public IDOMImplementation Implementation => throw No;
        public string LinkColor { get { throw No; } set { throw No; } }
        public IElementCollection Links => throw No;
        public IStylesheetList Stylesheets => throw No;
        public string VisitedLinkColor { get { throw No; } set { throw No; } }
        public IWindow Window => null;
        public event EventHandler LoadStopped { add { } remove { } }
    }

    // The document element; its OuterHTML is the page's whole text (read for DocumentText, set by it).
    sealed class Element : Node, IElement
    {
        readonly WebBrowser browser;
        readonly Document owner;

        internal Element(WebBrowser browser, Document owner)
        {
            this.browser = browser;
            this.owner = owner;
        }

        public string OuterHTML
        {
            get { return owner.Text; }
            set { browser.Replace(owner, value); }
        }
        public Stream ContentStream => new MemoryStream(Encoding.UTF8.GetBytes(owner.Text), false);
        public string TagName => "HTML";
        public override IDocument Owner => owner;
        public override NodeType Type => NodeType.Element;

        public IElement AppendChild(IElement child) { throw No; }
        public void Blur() { }
        public void Focus() { }
        public string GetAttribute(string name) { throw No; }
        public IElementCollection GetElementsByTagName(string id) { throw No; }
        public bool HasAttribute(string name) { throw No; }
        public void ScrollIntoView(bool alignWithTop) { }
        public void SetAttribute(string name, string value) { throw No; }
        public IElementCollection All => throw No;
        public IElementCollection Children => throw No;
        public int ClientHeight => 0;
        public int ClientWidth => 0;
        public bool Disabled { get { return false; } set { throw No; } }
        public string InnerHTML { get { throw No; } set { throw No; } }
        public string InnerText { get { throw No; } set { throw No; } }
        public int OffsetHeight => 0;
        public int OffsetLeft => 0;
        public IElement OffsetParent => null;
        public int OffsetTop => 0;
        public int OffsetWidth => 0;
        public string OuterText { get { throw No; } set { throw No; } }
        public int ScrollHeight => 0;
        public int ScrollLeft { get { return 0; } set { } }
        public int ScrollTop { get { return 0; } set { } }
        public int ScrollWidth => 0;
        public string Style { get { throw No; } set { throw No; } }
        public int TabIndex { get { return 0; } set { } }
    }

    // What a node would have; this stand-in keeps no tree, so none of it is used.
    abstract class Node : INode
    {
        protected static Exception No => new NotSupportedException("mono-webkit is a stand-in engine without a DOM tree");

        public abstract IDocument Owner { get; }
        public abstract NodeType Type { get; }

        public INode AppendChild(INode child) { throw No; }
        public void AttachEventHandler(string eventName, Delegate handler) { }
        public void AttachEventHandler(string eventName, EventHandler handler) { }
        public void DetachEventHandler(string eventName, Delegate handler) { }
        public void DetachEventHandler(string eventName, EventHandler handler) { }
        public void FireEvent(string eventName) { }
        public INode InsertBefore(INode newChild, INode refChild) { throw No; }
        public INode RemoveChild(INode child) { throw No; }
        public INode ReplaceChild(INode newChild, INode oldChild) { throw No; }
        public IntPtr AccessibleObject => IntPtr.Zero;
        public IAttributeCollection Attributes => throw No;
        public INodeList ChildNodes => throw No;
        public INode FirstChild => null;
        public INode LastChild => null;
        public string LocalName => throw No;
        public INode Next => null;
        public INode Parent => null;
        public INode Previous => null;
        public string Value { get { return null; } set { throw No; } }

        public event NodeEventHandler Click { add { } remove { } }
        public event NodeEventHandler DoubleClick { add { } remove { } }
        public event NodeEventHandler KeyDown { add { } remove { } }
        public event NodeEventHandler KeyPress { add { } remove { } }
        public event NodeEventHandler KeyUp { add { } remove { } }
        public event NodeEventHandler MouseDown { add { } remove { } }
        public event NodeEventHandler MouseEnter { add { } remove { } }
        public event NodeEventHandler MouseLeave { add { } remove { } }
        public event NodeEventHandler MouseMove { add { } remove { } }
        public event NodeEventHandler MouseOver { add { } remove { } }
        public event NodeEventHandler MouseUp { add { } remove { } }
        public event NodeEventHandler OnBlur { add { } remove { } }
        public event NodeEventHandler OnFocus { add { } remove { } }
    }
}
