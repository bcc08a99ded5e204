using System;
using System.IO;
using System.Net;

namespace GALRARIX.HttpConnection
{
    /// <summary>A received request: its address and its body as text.</summary>
    public class HttpServerRequest
    {
        private Uri m_oUrl;
        private string m_sBody;

        internal HttpServerRequest(HttpListenerRequest TheRequest)
        {
            m_oUrl = TheRequest.Url;
            using (StreamReader Reader = new StreamReader(TheRequest.InputStream, TheRequest.ContentEncoding))
            {
                m_sBody = Reader.ReadToEnd();
            }
        }

        public Uri Url
        {
            get { return m_oUrl; }
        }

        /// <summary>The request's content ("" when it has none).</summary>
        public string Body
        {
            get { return m_sBody; }
        }
    }
}
