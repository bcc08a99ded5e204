using GALRARIX.OptionsModular;

namespace GALRARIX.Common
{
    /// <summary>
    /// The saved state of a window: maximized, full screen, and its normal bounds. A new one
    /// holds no state (not maximized, not full screen, all bounds 0).
    /// </summary>
    public class WindowStateOption : BaseOptionObject
    {
        public BooleanOption Maximized;
        public BooleanOption FullScreen;
        public IntegerOption WindowLeft;
        public IntegerOption WindowTop;
        public IntegerOption WindowWidth;
        public IntegerOption WindowHeight;

        public WindowStateOption()
        {
            Maximized = new BooleanOption(false);
            FullScreen = new BooleanOption(false);
            WindowLeft = new IntegerOption(0);
            WindowTop = new IntegerOption(0);
            WindowWidth = new IntegerOption(0);
            WindowHeight = new IntegerOption(0);
        }
    }
}
