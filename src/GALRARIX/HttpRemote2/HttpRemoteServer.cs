using System;
using System.Collections.Generic;
using System.Net;
using System.Text.RegularExpressions;
using Newtonsoft.Json;
using System.Windows.Forms;
using GALRARIX.HttpConnection;

namespace GALRARIX.HttpRemote2
{
    /// <summary>
    /// The web remote's HTTP server. "/" gets the page with each {{token}} filled by the first
    /// token source that knows it (unknown tokens become empty). Every other request goes to
    /// RequestReceived; when no handler takes it, "/command/[item]/[verb]" (the value, if any, in
    /// the body) goes to the command receiver registered under the item, and anything else gets
    /// 404. Requests arrive on the listener's threads and are handled on the thread that first
    /// called Start, which must run a message loop.
    /// </summary>
    public class HttpRemoteServer
    {
        public delegate void RequestReceivedEventHandler(HttpServerContext Context, ref bool Handled);

        public event RequestReceivedEventHandler RequestReceived;

        private const string COMMAND_PATH = "/command/";
        private static readonly Regex s_oToken = new Regex(@"\{\{([\w-]+)\}\}");
        private string m_sPageContent;
        private List<ITokenContent> m_oTokenSources = new List<ITokenContent>();
        private Dictionary<string, CommandReceiver> m_oReceivers = new Dictionary<string, CommandReceiver>();
        private HttpListener m_oListener;
        private string m_sPrefix;
        private Control m_oInvoker;

        public HttpRemoteServer(string PageContent)
        {
            m_sPageContent = PageContent;
        }

        /// <summary>
        /// While false, commands are refused (503) and the receivers do nothing; the page is still
        /// served and RequestReceived still fires.
        /// </summary>
        public bool ProcessMessages { get; set; } = true;

        public bool IsRunning
        {
            get { return m_oListener != null; }
        }

        public void AddTokenContent(ITokenContent Source)
        {
            m_oTokenSources.Add(Source);
        }

        internal void AddCommandReceiver(string ItemName, CommandReceiver Receiver)
        {
            m_oReceivers[ItemName] = Receiver;
        }

        /// <summary>
        /// Listens at the options' address (empty: every address of this machine) and port. A
        /// server already listening elsewhere moves; throws when the address cannot be listened on.
        /// </summary>
        public void Start(HttpRemoteServerOption Options)
        {
            string Address = Options.Address.Value.Trim();
            string Prefix = "http://" + (Address == "" ? "+" : Address) + ":" + Options.Port.Value + "/";
            if (Prefix == m_sPrefix) return;
            Stop();
            if (m_oInvoker == null)
            {
                // Made on this thread; its handle lets requests be handed over with BeginInvoke.
                m_oInvoker = new Control();
                IntPtr Handle = m_oInvoker.Handle;
            }
            HttpListener Listener = new HttpListener();
            Listener.Prefixes.Add(Prefix);
            Listener.Start();
            m_oListener = Listener;
            m_sPrefix = Prefix;
            Listener.BeginGetContext(ContextReceived, Listener);
        }

        public void Stop()
        {
            if (m_oListener == null) return;
            m_oListener.Close();
            m_oListener = null;
            m_sPrefix = null;
        }

        /// <summary>On a listener thread: reads the request, then hands it to the UI thread.</summary>
        private void ContextReceived(IAsyncResult Result)
        {
            HttpListener Listener = (HttpListener)Result.AsyncState;
            try
            {
                HttpListenerContext TheContext = Listener.EndGetContext(Result);
                Listener.BeginGetContext(ContextReceived, Listener);
                HttpServerContext Context = new HttpServerContext(TheContext);
                m_oInvoker.BeginInvoke((Action)(() => HandleRequest(Context)));
            }
            catch (Exception)
            {
                // The listener was stopped, or the client went away.
            }
        }

        private void HandleRequest(HttpServerContext Context)
        {
            HttpServerResponse Response = Context.Response;
            try
            {
                string Path = Context.Request.Url.AbsolutePath;
                bool Handled = false;
                if (Path == "/")
                {
                    Response.Headers["content-type"] = "text/html; charset=utf-8";
                    Response.Body = s_oToken.Replace(m_sPageContent, m => GetTokenContent(m.Groups[1].Value));
                }
                else
                {
                    RequestReceived?.Invoke(Context, ref Handled);
                    if (!Handled) RunCommand(Path, Context);
                }
            }
            catch
            {
                Response.StatusCode = HttpStatusCode.InternalServerError;
                throw;
            }
            finally
            {
                Response.Send();
            }
        }

        private string GetTokenContent(string Token)
        {
            string Content;
            foreach (ITokenContent Source in m_oTokenSources)
            {
                if (Source.GetTokenContent(Token, out Content)) return Content;
            }
            return "";
        }

        private void RunCommand(string Path, HttpServerContext Context)
        {
            HttpServerResponse Response = Context.Response;
            string[] Parts = Path.StartsWith(COMMAND_PATH) ? Path.Substring(COMMAND_PATH.Length).Split('/') : new string[0];
            CommandReceiver Receiver;
            if (Parts.Length != 2 || !m_oReceivers.TryGetValue(Parts[0], out Receiver))
            {
                Response.StatusCode = HttpStatusCode.NotFound;
                return;
            }
            if (!ProcessMessages)
            {
                Response.StatusCode = HttpStatusCode.ServiceUnavailable;
                return;
            }
            object Reply;
            Response.StatusCode = Receiver.ExecuteCommand(Parts[1], Context.Request.Body.Trim(), out Reply);
            if (Reply != null)
            {
                Response.Headers["content-type"] = "application/json";
                Response.Body = JsonConvert.SerializeObject(Reply);
            }
            else if (Response.StatusCode == HttpStatusCode.OK)
            {
                Response.StatusCode = HttpStatusCode.NoContent;
            }
        }
    }
}
