using System;
using GALRARIX.Common;

namespace Wrestling_Scoreboard_Standard
{
    internal partial class frmNewMatch
    {
        /// <summary>
        /// Fills the form from the scoreboard: match number and weight (an empty one stays empty),
        /// the wrestler names, and local copies of the teams bound to the team editors, so Set
        /// writes back what was shown and Cancel leaves the scoreboard's teams alone.
        /// </summary>
        private void frmNewMatch_Load(object sender, EventArgs e)
        {
            ScoreboardOptions TheOptions = m_oScoreboard.Options;
            NumberContainerControllerToNumberSelect(m_oScoreboard.MatchNumberController, nsMatchNumber);
            NumberContainerControllerToNumberSelect(m_oScoreboard.WeightController, nsWeight);
            txtLeftPlayerName.Text = TheOptions.TextTeam1Player.Value;
            txtRightPlayerName.Text = TheOptions.TextTeam2Player.Value;
            m_oTeam1Options.Copy(TheOptions.Team1);
            m_oTeam2Options.Copy(TheOptions.Team2);
            m_oOtherBindings.Add(m_oTeam1Options.Name, tsTeamNameTeam1, "Text");
            m_oOtherBindings.Add(m_oTeam2Options.Name, tsTeamNameTeam2, "Text");
            m_oOtherBindings.Add(m_oTeam1Options.Logo, psTeamLogoTeam1, "Picture");
            m_oOtherBindings.Add(m_oTeam2Options.Logo, psTeamLogoTeam2, "Picture");
            m_oTextAutoSizeTeamNames = new TextAutoSize(false, lblTeamNameTeam1, lblTeamNameTeam2);
            m_oTextAutoSizeTeamNames.RefreshFont();
            ApplyOptions();
        }
    }
}
