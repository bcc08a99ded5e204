using System;

namespace GALRARIX.HttpRemote2
{
    /// <summary>
    /// Joins a select control to a server manager: the select shows the options and whether the
    /// server runs; ticking or clearing its running box asks RunningChanging, then applies the
    /// change at once (a cancel puts the box back).
    /// </summary>
    public class HttpRemoteServerSelectManager : IDisposable
    {
        public delegate void RunningChangingEventHandler(HttpRemoteServerSelectManager sender, bool NewRunning, ref bool Cancel);

        public event RunningChangingEventHandler RunningChanging;

        private HttpRemoteServerSelect m_oSelect;
        private HttpRemoteServerManager m_oManager;
        private bool m_bLoading;

        public HttpRemoteServerSelectManager(HttpRemoteServerSelect Select, HttpRemoteServerManager Manager)
        {
            m_oSelect = Select;
            m_oManager = Manager;
            m_oSelect.m_oRunning.CheckedChanged += Running_CheckedChanged;
            m_oManager.SaveOptions += Manager_SaveOptions;
            m_oSelect.Options = m_oManager.Options;
            LoadOptionsToSelect();
        }

        /// <summary>Shows the server's state again (after an import: the bound options show themselves).</summary>
        public void LoadOptionsToSelect()
        {
            ShowRunning(null);
        }

        private void ShowRunning(string Problem)
        {
            m_bLoading = true;
            m_oSelect.ShowRunning(m_oManager.Server.IsRunning, Problem);
            m_bLoading = false;
        }

        /// <summary>The server's state shows again whenever its options are applied, also by a licence notice.</summary>
        private void Manager_SaveOptions(HttpRemoteServerManager sender)
        {
            ShowRunning(null);
        }

        public void Dispose()
        {
            m_oManager.SaveOptions -= Manager_SaveOptions;
        }

        private void Running_CheckedChanged(object sender, EventArgs e)
        {
            if (m_bLoading) return;
            bool NewRunning = m_oSelect.m_oRunning.Checked;
            bool Cancel = false;
            RunningChanging?.Invoke(this, NewRunning, ref Cancel);
            string Problem = null;
            if (!Cancel)
            {
                m_oManager.Options.Running.Value = NewRunning;
                try
                {
                    m_oManager.MakeServerUseOptions();
                }
                catch (Exception ex)
                {
                    m_oManager.Options.Running.Value = false;
                    Problem = "The web remote could not start: " + ex.Message;
                }
            }
            ShowRunning(Problem);
        }
    }
}
