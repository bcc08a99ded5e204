using System;

namespace Wrestling_Scoreboard_Standard
{
    // TEMPORARY shells so the program builds; the options dialog's helper replaces this file.
    internal partial class frmOptions
    {
        private void frmOptions_Load(object sender, EventArgs e)
        {
            m_Loading = false;
        }

        private void btnKeysReset_Click(object sender, EventArgs e)
        {
        }

        private bool CheckOptionsValid()
        {
            return true;
        }

        private void ShowMessages(ShowOptionsInfo TheShowOptionsInfo)
        {
        }

        private void ResetBindingSettings(IBindingSetting[] Settings, string Question)
        {
        }
    }
}
