using System.Drawing;
using GALRARIX.OptionsModular;

namespace GALRARIX.ScoreBanner
{
    /// <summary>
    /// The settings of the score banner (a strip with the team names, wrestler scores, clock and
    /// period): which further values it shows, and its colours.
    /// </summary>
    public class ScoreBannerOptions : BaseOptionObject
    {
        public BooleanOption ShowTeamScores;
        public BooleanOption ShowMatchNumber;
        public BooleanOption ShowWeightClass;
        public ColorOption BackgroundColor;
        public ColorOption TextColor;
        public ColorOption Team1Color;
        public ColorOption Team2Color;

        public ScoreBannerOptions()
        {
            ShowTeamScores = new BooleanOption(true);
            ShowMatchNumber = new BooleanOption(true);
            ShowWeightClass = new BooleanOption(true);
            BackgroundColor = new ColorOption(Color.Black);
            TextColor = new ColorOption(Color.White);
            Team1Color = new ColorOption(Color.Red);
            Team2Color = new ColorOption(Color.Green);
        }
    }
}
