/*
 * Portrait display form, laid out 540 by 960, that picks between the portrait with-team-scores and
 * without-team-scores controls from the UseTeamScores option. The current control is kept whenever
 * it already has the type that option calls for.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;

namespace Wrestling_Scoreboard_Standard
{
    partial class frmDisplayScreenPortrait : frmDisplayScreen
    {

        public
        frmDisplayScreenPortrait(WrestlingScoreboardStandard TheScoreboard) : base(TheScoreboard)
        {
            this.InitializeComponent();
        }

        /// <summary>
        /// When no control exists yet, as during the constructor's first ApplyOptions call, the
        /// type test fails and a new control of the chosen kind is built.
        /// </summary>
        protected override GetNewDisplayControlResult GetNewDisplayControl()
        {
            if (!m_oScoreboard.Options.UseTeamScores.Value)
            {
                if (DisplayControl is DisplayScreenPortraitWithoutTeamScores)
                {
                    return GetNewDisplayControlResult.CreateKeepExisting();
                }
                else
                {
                    return GetNewDisplayControlResult.CreateNewDisplayControl(new DisplayScreenPortraitWithoutTeamScores(m_oScoreboard));
                }
            }
            else if (m_oScoreboard.Options.UseTeamScores.Value)
            {
                if (DisplayControl is DisplayScreenPortraitWithTeamScores)
                {
                    return GetNewDisplayControlResult.CreateKeepExisting();
                }
                else
                {
                    return GetNewDisplayControlResult.CreateNewDisplayControl(new DisplayScreenPortraitWithTeamScores(m_oScoreboard));
                }
            }
            else
            {
                return GetNewDisplayControlResult.CreateKeepExisting();
            }
        }

    }
}
