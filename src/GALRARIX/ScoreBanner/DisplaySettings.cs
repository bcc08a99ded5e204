/*
 * A tab of three check boxes in a column, each bound to one of ScoreBannerOptions' show flags
 * whenever the base control's Options is set; HeadingEnd finishes the heading that the base
 * control puts above them.
 */
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.OptionsModularUI;

namespace GALRARIX.ScoreBanner
{
    /// <summary>The score banner's display tab: which further values it shows.</summary>
    public class DisplaySettings : ScoreBannerSettingsControl
    {
        private CheckBox m_oShowTeamScores = new CheckBox { Text = "Team scores" };
        private CheckBox m_oShowMatchNumber = new CheckBox { Text = "Match number" };
        private CheckBox m_oShowWeightClass = new CheckBox { Text = "Weight class" };

        public DisplaySettings()
        {
            CheckBox[] Boxes = { m_oShowTeamScores, m_oShowMatchNumber, m_oShowWeightClass };
            // Rows are 24 pixels apart from y=24, so the boxes sit at y 24, 48 and 72, each 22
            // high; the last ends at 94, inside the 100-high control.
            for (int i = 0; i < Boxes.Length; i++) Boxes[i].SetBounds(16, 24 + i * 24, 200, 22);
            Controls.AddRange(Boxes);
            Size = new Size(300, 100);
        }

        protected override string HeadingEnd
        {
            get { return "shows the team names, wrestler scores, clock and period, and:"; }
        }

        protected override BaseBindingList Bind(ScoreBannerOptions TheOptions)
        {
            // The base control disposes this list when Options is replaced or the control is
            // disposed.
            CheckboxBindingList Result = new CheckboxBindingList();
            Result.Add(TheOptions.ShowTeamScores, m_oShowTeamScores);
            Result.Add(TheOptions.ShowMatchNumber, m_oShowMatchNumber);
            Result.Add(TheOptions.ShowWeightClass, m_oShowWeightClass);
            return Result;
        }
    }
}
