/*
 * Bundles a string source with an optional external clock controller, display text, clock source
 * and constant-running state into one value. The constructors chain from the fewest arguments to
 * the most. Each omitted value is filled with null, an empty string or None. Only the last
 * constructor stores the fields. The fields are private and set only there, so the get-only
 * properties return the same values for the life of the object.
 */
using GALRARIX.StringComponents;
using GALRARIX.TimeComponents;

namespace Wrestling_Scoreboard_Standard
{
    internal class MainClockSourceOption
    {
        private IStringSource m_oSource;
        private global::GALRARIX.TimeComponents.Clock.ExternalController m_oController;
        /// <summary>
        /// Starts empty, but the full constructor always overwrites it with the value passed in,
        /// even null.
        /// </summary>
        private string m_sDisplayText = "";
        private IClockSource m_oClock;
        private ConstantRunningStateEnum m_lConstantRunningState;

        /// <summary>
        /// Shortest form: no controller, empty display text, no clock and a running state of None.
        /// </summary>
        public MainClockSourceOption(IStringSource TheSource)
            : this(TheSource, null)
        {
        }

        public MainClockSourceOption(IStringSource TheSource, global::GALRARIX.TimeComponents.Clock.ExternalController TheController)
            : this(TheSource, TheController, "")
        {
        }

        public MainClockSourceOption(IStringSource TheSource, global::GALRARIX.TimeComponents.Clock.ExternalController TheController, string TheDisplayText)
            : this(TheSource, TheController, TheDisplayText, null)
        {
        }

        public MainClockSourceOption(IStringSource TheSource, global::GALRARIX.TimeComponents.Clock.ExternalController TheController, string TheDisplayText, IClockSource TheClock)
            : this(TheSource, TheController, TheDisplayText, TheClock, ConstantRunningStateEnum.None)
        {
        }

        /// <summary>
        /// The only constructor that assigns fields; every other overload ends up here.
        /// </summary>
        public MainClockSourceOption(IStringSource TheSource, global::GALRARIX.TimeComponents.Clock.ExternalController TheController, string TheDisplayText, IClockSource TheClock, ConstantRunningStateEnum TheConstantRunningState)
        {
            m_oSource = TheSource;
            m_oController = TheController;
            m_sDisplayText = TheDisplayText;
            m_oClock = TheClock;
            m_lConstantRunningState = TheConstantRunningState;
        }

        public IStringSource Source
        {
            get
            {
                return m_oSource;
            }
        }

        public global::GALRARIX.TimeComponents.Clock.ExternalController Controller
        {
            get
            {
                return m_oController;
            }
        }

        public string DisplayText
        {
            get
            {
                return m_sDisplayText;
            }
        }

        public IClockSource Clock
        {
            get
            {
                return m_oClock;
            }
        }

        public ConstantRunningStateEnum ConstantRunningState
        {
            get
            {
                return m_lConstantRunningState;
            }
        }

        /// <summary>
        /// None is 0, so it is also the value an unset field of this type holds; Running and Paused
        /// are the other two states.
        /// </summary>
        public enum ConstantRunningStateEnum
        {
            None = 0,
            Running = 1,
            Paused = 2
        }
    }
}
