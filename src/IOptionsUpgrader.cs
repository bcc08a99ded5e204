using System.Windows.Forms;
using GALRARIX.NetworkScoreboard;

namespace Wrestling_Scoreboard_Standard
{
    /// <summary>
    /// Brings the options of a previous version into this one. The upgrade prompt knows it only
    /// as the framework's IPreviousVersionOptionsUpgrader and hands back the one chosen.
    /// </summary>
    internal interface IOptionsUpgrader : IPreviousVersionOptionsUpgrader
    {
        void InsertPreviousVersionOptions(ScoreboardOptions V3Options, WrestlingScoreboardStandard V3Scoreboard, IWin32Window owner);
    }
}
