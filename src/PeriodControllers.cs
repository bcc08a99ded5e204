/*
 * Wraps the scoreboard's period number so that each change can be followed by an extra step. The
 * abstract base forwards ChangeValue, ClearValue and SetValue to an external number controller. It
 * clears a changed flag before each call, lets the controller's ValueChanged event set it, then
 * calls CheckAfterUpdate. The back-end subclass reports the flag through its AfterUpdate event.
 * The front-end subclass binds to a scoreboard's period controller and, when the period changed,
 * asks UIHelper to reset the period time with a prompt.
 */
using System;
using System.Windows.Forms;
using GALRARIX.NumberComponents;

namespace Wrestling_Scoreboard_Standard
{
    internal abstract class PeriodController : IDisposable, INumberController
    {
        /// <summary>
        /// Backing field; assign it through m_oPeriodController so the event subscription follows
        /// the controller.
        /// </summary>
        private NumberContainer.ExternalController _m_oPeriodController;

        /// <summary>
        /// True only if the controller raised ValueChanged since the current ChangeValue,
        /// ClearValue or SetValue began.
        /// </summary>
        protected bool m_PeriodChanged;

        /// <summary>
        /// We need to perform action after setting the number value. Since they are
        /// back end calls we can do them in the Frontend after we have finished.
        /// </summary>
        protected abstract void CheckAfterUpdate();

        protected virtual NumberContainer.ExternalController m_oPeriodController
        {
            get
            {
                return _m_oPeriodController;
            }
            set
            {
                // Unsubscribing from the old controller first keeps a replaced controller from
                // still setting the flag.
                if (_m_oPeriodController != null)
                {
                    _m_oPeriodController.ValueChanged -= m_oPeriod_ValueChanged;
                }
                _m_oPeriodController = value;
                if (_m_oPeriodController != null)
                {
                    _m_oPeriodController.ValueChanged += m_oPeriod_ValueChanged;
                }
            }
        }


        public PeriodController()
            : this(null)
        {
        }

        /// <summary>
        /// Stores the controller through the property so its ValueChanged handler is attached. Null
        /// is allowed, in which case the value calls only run CheckAfterUpdate.
        /// </summary>
        public PeriodController(NumberContainer.ExternalController PeriodController)
        {
            m_PeriodChanged = false;
            this.PeriodNumberController = PeriodController;
        }

        public NumberContainer.ExternalController PeriodNumberController
        {
            get
            {
                return this.m_oPeriodController;
            }
            set
            {
                this.m_oPeriodController = value;
            }
        }

        /// <summary>
        /// Change the period numberKeeper. Call after we set or change the value. This will do
        /// specific things we need to perform like resetting the clock and to send a 
        /// confirm box to see if we should.
        /// </summary>
        public void ChangeValue(long TheChangeAmount)
        {
            // Reset before forwarding so the flag reflects only this call; with no controller it
            // stays false and CheckAfterUpdate still runs.
            this.m_PeriodChanged = false;
            if (this.m_oPeriodController != null)
            {
                this.m_oPeriodController.ChangeValue(TheChangeAmount);
            }
            this.CheckAfterUpdate();
        }

        public void ClearValue()
        {
            this.m_PeriodChanged = false;
            if (this.m_oPeriodController != null)
            {
                this.m_oPeriodController.ClearValue();
            }
            this.CheckAfterUpdate();
        }

        public void SetValue(long TheValue)
        {
            this.m_PeriodChanged = false;
            if (this.m_oPeriodController != null)
            {
                this.m_oPeriodController.SetValue(TheValue);
            }
            this.CheckAfterUpdate();
        }

        private void m_oPeriod_ValueChanged(INumberSource sender, NumberContainer.ValueChangedEventArgs e)
        {
            this.m_PeriodChanged = true;
        }

        #region "IDisposable Support"
        private bool disposedValue;

        /// <summary>
        /// Setting the controller to null through the property also detaches the event handler.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (!this.disposedValue)
            {
                if (disposing)
                {
                    this.m_oPeriodController = null;
                }
            }
            this.disposedValue = true;
        }

        public void Dispose()
        {
            this.Dispose(true);
            GC.SuppressFinalize(this);
        }
        #endregion
    }


    /// <summary>
    /// <para><b>For Backend Use Only</b></para>
    /// Number controller for the back end. Do the front end stuff afterwards,
    /// like confirmation and reset of the period time.
    /// </summary>
    internal class PeriodControllerBackend : PeriodController
    {
        /// <summary>
        /// Raised after every value call, whether or not the period changed, carrying the changed
        /// flag.
        /// </summary>
        public event AfterUpdateEventHandler AfterUpdate;
        public delegate void AfterUpdateEventHandler
            (PeriodControllerBackend sender, AfterUpdateInfo EventInfo);


        /// <summary>
        /// After update Event Arugments
        /// </summary>
        public class AfterUpdateInfo
        {

            private bool m_PeriodChanged;
            public AfterUpdateInfo(bool PeriodChanged)
            {
                m_PeriodChanged = PeriodChanged;
            }
            /// <summary>
            /// Returns the flag boxed as object, so handlers must cast it to bool.
            /// </summary>
            public object PeriodChanged
            {
                get
                {
                    return m_PeriodChanged;
                }
            }


        }

        public PeriodControllerBackend()
            : base()
        {
        }

        public PeriodControllerBackend(NumberContainer.ExternalController PeriodController)
            : base(PeriodController)
        {
        }

        protected override void CheckAfterUpdate()
        {
            AfterUpdateInfo oInfo = new AfterUpdateInfo(this.m_PeriodChanged);
            AfterUpdateEventHandler handler = AfterUpdate;
            if (handler != null)
            {
                handler(this, oInfo);
            }
        }

    }


    /// <summary>
    /// The front end will allow us to manage the numbers and check before
    /// resetting the period time.
    /// </summary>
    internal class PeriodControllerFrontend : PeriodController
    {
        private WrestlingScoreboardStandard m_oScoreboard;

        public PeriodControllerFrontend()
            : base()
        {
        }

        /// <summary>
        /// The base parameterless constructor runs first and leaves no controller; the Scoreboard
        /// setter then attaches the scoreboard's period controller.
        /// </summary>
        public PeriodControllerFrontend(WrestlingScoreboardStandard TheScoreboard)
        {
            this.Scoreboard = TheScoreboard;
        }

        public WrestlingScoreboardStandard Scoreboard
        {
            get
            {
                return this.m_oScoreboard;
            }
            set
            {
                // Keeps the number controller in step with the scoreboard: null detaches it,
                // otherwise the scoreboard's PeriodController is used.
                this.m_oScoreboard = value;
                if (this.m_oScoreboard == null)
                {
                    this.PeriodNumberController = null;
                }
                else
                {
                    this.PeriodNumberController = this.m_oScoreboard.PeriodController;
                }
            }
        }

        protected override void CheckAfterUpdate()
        {
            // Prompts only when ValueChanged fired during the call and a scoreboard is attached.
            if (this.m_PeriodChanged && this.m_oScoreboard != null)
            {
                UIHelper.PeriodTimeResetForceWithPrompt(this.m_oScoreboard);
            }
        }

        protected override void Dispose(bool disposing)
        {
            // Base disposal detaches the controller first; the scoreboard reference is then
            // cleared directly, not through the setter.
            base.Dispose(disposing);
            if (disposing)
            {
                this.m_oScoreboard = null;
            }
        }
    }
}
