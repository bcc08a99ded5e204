/*
 * Lays out four colour pickers in a row and, in Bind, joins each one to its colour in a
 * ScoreBannerOptions through the pickers' SelectedColor property. All four bindings go into one
 * GenericBindingList, which undoes them together when disposed.
 */
using System.Drawing;
using GALRARIX.Options;
using GALRARIX.OptionsModularUI;

namespace GALRARIX.ScoreBanner
{
    /// <summary>The score banner's colours tab.</summary>
    public class ColorSettings : ScoreBannerSettingsControl
    {
        private ColorSelect m_oBackgroundColor = new ColorSelect { ColorLabel = "Background" };
        private ColorSelect m_oTextColor = new ColorSelect { ColorLabel = "Text" };
        private ColorSelect m_oTeam1Color = new ColorSelect { ColorLabel = "Team 1" };
        private ColorSelect m_oTeam2Color = new ColorSelect { ColorLabel = "Team 2" };

        public ColorSettings()
        {
            ColorSelect[] Selects = { m_oBackgroundColor, m_oTextColor, m_oTeam1Color, m_oTeam2Color };
            // Each picker is 107 wide at a 115 px step, leaving 8 px between them; Team 2 (i = 3)
            // lands at x 345.
            for (int i = 0; i < Selects.Length; i++) Selects[i].SetBounds(i * 115, 24, 107, 39);
            Controls.AddRange(Selects);
        }

        protected override string HeadingEnd
        {
            get { return "colours:"; }
        }

        protected override BaseBindingList Bind(ScoreBannerOptions TheOptions)
        {
            // GenericBindingList looks up SelectedColor and SelectedColorChanged on each picker by
            // name, so the string must match the picker's property exactly.
            GenericBindingList<Color> Result = new GenericBindingList<Color>();
            Result.Add(TheOptions.BackgroundColor, m_oBackgroundColor, "SelectedColor");
            Result.Add(TheOptions.TextColor, m_oTextColor, "SelectedColor");
            Result.Add(TheOptions.Team1Color, m_oTeam1Color, "SelectedColor");
            Result.Add(TheOptions.Team2Color, m_oTeam2Color, "SelectedColor");
            return Result;
        }
    }
}
