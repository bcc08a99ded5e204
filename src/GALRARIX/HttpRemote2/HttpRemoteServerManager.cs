namespace GALRARIX.HttpRemote2
{
    /// <summary>
    /// Keeps a server running as its options say. Changing an option alone changes nothing until
    /// MakeServerUseOptions.
    /// </summary>
    public class HttpRemoteServerManager
    {
        public delegate void SaveOptionsEventHandler(HttpRemoteServerManager sender);

        /// <summary>Raised after the options were applied: the owner stores them.</summary>
        public event SaveOptionsEventHandler SaveOptions;

        private HttpRemoteServer m_oServer;
        private HttpRemoteServerOption m_oOptions;

        public HttpRemoteServerManager(HttpRemoteServer Server, HttpRemoteServerOption Options)
        {
            m_oServer = Server;
            m_oOptions = Options;
        }

        internal HttpRemoteServer Server
        {
            get { return m_oServer; }
        }

        internal HttpRemoteServerOption Options
        {
            get { return m_oOptions; }
        }

        /// <summary>
        /// Starts, moves or stops the server to match the options (throws when it cannot start),
        /// then raises SaveOptions.
        /// </summary>
        public void MakeServerUseOptions()
        {
            if (m_oOptions.Running.Value) m_oServer.Start(m_oOptions);
            else m_oServer.Stop();
            SaveOptions?.Invoke(this);
        }
    }
}
