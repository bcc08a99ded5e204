using System;
using System.Windows.Forms;

namespace GALRARIX.NetworkScoreboard
{
    /// <summary>Moves a previous version's options into the program; the program's upgraders extend it.</summary>
    public interface IPreviousVersionOptionsUpgrader
    {
        string PreviousVersionProgramName { get; }
        bool CanUpgradeFromPreviousVersion();
    }

    /// <summary>
    /// Asks the user whether to upgrade the options from a previous version, offering in turn
    /// each upgrader that finds its version's options.
    /// </summary>
    public class OptionsUpgradePrompt
    {
        public enum UpgradeModeEnum
        {
            /// <summary>The program's first run: asks only when a previous version is found.</summary>
            FirstRun,
            /// <summary>The user asked for it: also says when no previous version is found.</summary>
            UserChoseToUpgrade
        }

        private readonly string m_sProgramName;
        private readonly IPreviousVersionOptionsUpgrader[] m_oUpgraders;

        public OptionsUpgradePrompt(string ProgramName, params IPreviousVersionOptionsUpgrader[] Upgraders)
        {
            m_sProgramName = ProgramName;
            m_oUpgraders = Upgraders;
        }

        public bool CanUpgradeFromPreviousVersion()
        {
            return Array.Exists(m_oUpgraders, Upgrader => Upgrader.CanUpgradeFromPreviousVersion());
        }

        /// <summary>The upgrader the user chose to upgrade with, or null.</summary>
        public object PromptToUpgrade(UpgradeModeEnum UpgradeMode, IWin32Window owner)
        {
            bool Found = false;
            foreach (IPreviousVersionOptionsUpgrader Upgrader in m_oUpgraders)
            {
                if (!Upgrader.CanUpgradeFromPreviousVersion()) continue;
                Found = true;
                string Message = (UpgradeMode == UpgradeModeEnum.FirstRun ? "The options of " + Upgrader.PreviousVersionProgramName + " were found. " : "") +
                    "Would you like to upgrade the options of " + Upgrader.PreviousVersionProgramName + " into " + m_sProgramName +
                    "? The current options will be replaced.";
                if (ShowMessage(owner, Message, MessageBoxButtons.YesNo) == DialogResult.Yes) return Upgrader;
            }
            if (!Found && UpgradeMode == UpgradeModeEnum.UserChoseToUpgrade)
                ShowMessage(owner, "No options of a previous version were found.", MessageBoxButtons.OK);
            return null;
        }

        protected virtual DialogResult ShowMessage(IWin32Window owner, string Message, MessageBoxButtons Buttons)
        {
            return MessageBox.Show(owner, Message, m_sProgramName, Buttons, Buttons == MessageBoxButtons.YesNo ? MessageBoxIcon.Question : MessageBoxIcon.Information);
        }
    }
}
