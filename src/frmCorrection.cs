using System.Windows.Forms;

namespace Wrestling_Scoreboard_Standard
{
    // TEMPORARY shell so the program builds; the correction screen's helper replaces this file.
    internal partial class frmCorrection : Form
    {
        public WrestlingScoreboardStandard Scoreboard { get; set; }
    }

    internal partial class frmNewMatch
    {
        private void frmCorrection_Load(object sender, System.EventArgs e)
        {
        }
    }
}
