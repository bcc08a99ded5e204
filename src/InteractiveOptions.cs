/*
 * Holds a set of options as one option object: web remote server settings, a list of string
 * options, a window state and a first-run flag.
 */
using GALRARIX.Common;
using GALRARIX.OptionsModular;

namespace Wrestling_Scoreboard_Standard
{
    internal class InteractiveOptions : BaseOptionObject
    {
        public GALRARIX.HttpRemote2.HttpRemoteServerOption WebRemoteOptions;
        public BaseOptionList<StringOption> ImportedFiles;
        public WindowStateOption ScoreBannerWindowState;
        public BooleanOption FirstRunCompleted;

        /// <summary>
        /// Creates every option field here, so none is null after construction; the first-run flag
        /// starts false.
        /// </summary>
        public InteractiveOptions()
        {
            WebRemoteOptions = new GALRARIX.HttpRemote2.HttpRemoteServerOption();
            ImportedFiles = new BaseOptionList<StringOption>();
            ScoreBannerWindowState = new WindowStateOption();
            FirstRunCompleted = new BooleanOption(false);
        }
    }
}
