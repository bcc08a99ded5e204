// Stand-in for the scoreboard host's networked mode (a scoreboard commanding other machines): it always runs Standalone.
using GALRARIX.OptionsModular;

namespace GALRARIX.NetworkScoreboard
{
    public abstract partial class BaseNetworkScoreboard
    {
        public enum LaunchModeEnum
        {
            Standalone
        }

        public LaunchModeEnum LaunchMode
        {
            get { return LaunchModeEnum.Standalone; }
        }

        /// <summary>Sends the options to the other scoreboards: in Standalone there are none (the program applied them itself).</summary>
        protected void ScoreboardOptionsSend()
        {
        }

        /// <summary>Fetches the files the options name from the controlling scoreboard: in Standalone they are all local.</summary>
        protected void PopulateLocalFilePathsForOptions(IBaseOptionStructure Options)
        {
        }
    }
}
