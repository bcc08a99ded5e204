using System.Collections.Specialized;
using System.Net;
using System.Text;

namespace GALRARIX.HttpConnection
{
    /// <summary>
    /// The response to a request: set the status, headers and body, then Send it. It starts as
    /// 200 OK with no body; only the first Send counts.
    /// </summary>
    public class HttpServerResponse
    {
        private HttpListenerResponse m_oResponse;
        private bool m_bSent;

        public HttpStatusCode StatusCode = HttpStatusCode.OK;

        /// <summary>The body as text, sent as UTF-8; null sends none.</summary>
        public string Body;

        internal HttpServerResponse(HttpListenerResponse TheResponse)
        {
            m_oResponse = TheResponse;
        }

        /// <summary>Header values by name (names are not case-sensitive).</summary>
        public NameValueCollection Headers
        {
            get { return m_oResponse.Headers; }
        }

        public void Send()
        {
            if (m_bSent) return;
            m_bSent = true;
            m_oResponse.StatusCode = (int)StatusCode;
            byte[] Content = Encoding.UTF8.GetBytes(Body ?? "");
            m_oResponse.ContentLength64 = Content.Length;
            if (Content.Length > 0) m_oResponse.OutputStream.Write(Content, 0, Content.Length);
            m_oResponse.Close();
        }
    }
}
