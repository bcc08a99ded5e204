/*
 * Landscape display form that picks its control from the UseTeamScores option: the
 * with-team-scores control when it is on, the without one when it is off. The current control is
 * kept when it already has the right type, so options changes that leave UseTeamScores alone don't
 * rebuild it.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;

namespace Wrestling_Scoreboard_Standard
{
    partial class frmDisplayScreenLandscape : frmDisplayScreen
    {

        public
        frmDisplayScreenLandscape(WrestlingScoreboardStandard TheScoreboard) : base(TheScoreboard)
        {
            this.InitializeComponent();
        }

        /// <summary>
        /// For example, turning UseTeamScores on while the without-team-scores control shows fails
        /// the type test and returns a new with-team-scores control built from the scoreboard.
        /// </summary>
        protected override GetNewDisplayControlResult GetNewDisplayControl()
        {
            if (!m_oScoreboard.Options.UseTeamScores.Value)
            {
                if (DisplayControl is DisplayScreenLandscapeWithoutTeamScores)
                {
                    return GetNewDisplayControlResult.CreateKeepExisting();
                }
                else
                {
                    return GetNewDisplayControlResult.CreateNewDisplayControl(new DisplayScreenLandscapeWithoutTeamScores(m_oScoreboard));
                }
            }
            else if (m_oScoreboard.Options.UseTeamScores.Value)
            {
                if (DisplayControl is DisplayScreenLandscapeWithTeamScores)
                {
                    return GetNewDisplayControlResult.CreateKeepExisting();
                }
                else
                {
                    return GetNewDisplayControlResult.CreateNewDisplayControl(new DisplayScreenLandscapeWithTeamScores(m_oScoreboard));
                }
            }
            else
            {
                return GetNewDisplayControlResult.CreateKeepExisting();
            }
        }

    }
}
