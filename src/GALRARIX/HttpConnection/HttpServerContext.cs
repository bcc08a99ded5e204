using System.Net;

namespace GALRARIX.HttpConnection
{
    /// <summary>
    /// One HTTP request and the response to it. The request body is read when the context is
    /// made, so the request can then be handled on another thread.
    /// </summary>
    public class HttpServerContext
    {
        private HttpServerRequest m_oRequest;
        private HttpServerResponse m_oResponse;

        internal HttpServerContext(HttpListenerContext TheContext)
        {
            m_oRequest = new HttpServerRequest(TheContext.Request);
            m_oResponse = new HttpServerResponse(TheContext.Response);
        }

        public HttpServerRequest Request
        {
            get { return m_oRequest; }
        }

        public HttpServerResponse Response
        {
            get { return m_oResponse; }
        }
    }
}
