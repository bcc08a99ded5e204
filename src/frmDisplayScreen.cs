/*
 * Shows the scoreboard on a full-window form and switches between a scoreboard panel and a video
 * panel as video playback starts and ends. The protected constructor ties the form to one
 * scoreboard. The property setters below subscribe it to options changes, video playback events
 * and debounced keys, and each first unsubscribes from the object it replaces. Every options
 * change runs through ApplyOptions into UpdateDisplayedScreen, which asks the overridable
 * GetNewDisplayControl whether to keep the current display control or swap it, and hides repaints
 * during the swap. On Shown the form lends its media player to the scoreboard's video controller,
 * and on FormClosed it takes the player back only if the controller still holds it.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using GALRARIX.Scoreboard;
using GALRARIX.Common;
using static GALRARIX.Common.VideoPlayer;
using GALRARIX.OptionsModularUI;

namespace Wrestling_Scoreboard_Standard
{
	internal partial class frmDisplayScreen : BaseScoreboardForm
	{
		/// <summary>
		/// Window title, applied as Text in InitializeComponent.
		/// </summary>
		private const string SCREEN_NAME = "Display Screen";

		[AccessedThroughProperty("m_oScoreboard")]
		private WrestlingScoreboardStandard _m_oScoreboard;

		/// <summary>
		/// Hides painting while the display control is swapped; it is created in the protected
		/// constructor before the first ApplyOptions call needs it.
		/// </summary>
		private RedrawCover m_oCover;

		[AccessedThroughProperty("m_oVideoPlayerController")]
		private ExternalController _m_oVideoPlayerController;

		//Option Appliers
		private FileOptionApplierList m_oFileOptionAppliers;

		/// <summary>
		/// Last activation state, compared in IsFormActive so only real changes reach the display
		/// control; false until the first Activated event.
		/// </summary>
		private bool m_IsFormActive;

		[AccessedThroughProperty("m_oKeyDebounce")]
		private KeyDebounce _m_oKeyDebounce;

		/// <summary>
		/// The control docked in pspMainScoreboard, or null before the first swap, after an empty
		/// swap, or after disposal.
		/// </summary>
		private ScoreboardScreenControlBase m_oDisplayControl;
		
		/// <summary>
		/// The setter moves the OptionsChanged subscription from the old scoreboard to the new one,
		/// so assigning null stops option updates reaching this form.
		/// </summary>
		protected virtual WrestlingScoreboardStandard m_oScoreboard
		{
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _m_oScoreboard;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				//Unsubscribe
				if (_m_oScoreboard != null)
				{
					_m_oScoreboard.OptionsChanged -= m_oScoreboard_OptionsChanged;
				}

				_m_oScoreboard = value;

				//Subscribe
				if (_m_oScoreboard != null)
				{
					_m_oScoreboard.OptionsChanged += m_oScoreboard_OptionsChanged;
				}
			}
		}

		/// <summary>
		/// The setter moves the PlaybackStarted and PlaybackEnded handlers, which switch psMain
		/// between the video and scoreboard panels, to the new controller.
		/// </summary>
		private ExternalController m_oVideoPlayerController
		{
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _m_oVideoPlayerController;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				//Unsubscribe
				if (_m_oVideoPlayerController != null)
				{
					_m_oVideoPlayerController.PlaybackStarted -= m_oVideoPlayerController_PlaybackStarted;
					_m_oVideoPlayerController.PlaybackEnded -= m_oVideoPlayerController_PlaybackEnded;
				}

				_m_oVideoPlayerController = value;

				//Subscribe
				if (_m_oVideoPlayerController != null)
				{
					_m_oVideoPlayerController.PlaybackStarted += m_oVideoPlayerController_PlaybackStarted;
					_m_oVideoPlayerController.PlaybackEnded += m_oVideoPlayerController_PlaybackEnded;
				}
			}
		}
		
		/// <summary>
		/// The setter moves the DebouncedKeyDown subscription, so the debouncer must be assigned
		/// through this property for debounced keys to reach the form.
		/// </summary>
		private KeyDebounce m_oKeyDebounce
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _m_oKeyDebounce;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				//Unsubscribe
				if (_m_oKeyDebounce != null)
				{
					_m_oKeyDebounce.DebouncedKeyDown -= m_oKeyDebounce_DebouncedKeyDown;
				}

				_m_oKeyDebounce = value;
				
				//Subscribe
				if (_m_oKeyDebounce != null)
				{
					_m_oKeyDebounce.DebouncedKeyDown += m_oKeyDebounce_DebouncedKeyDown;
				}
			}
		}

        /// <summary>
        /// Hooks the form's own events and creates the option appliers and debouncer before
        /// InitializeComponent; derived forms reach it only through the protected constructor.
        /// </summary>
        private
        frmDisplayScreen() : base()
        {
        	this.CodeResizingChanged += frmDisplayScreen_CodeResizingChanged;
        	this.Disposed += frmDisplayScreen_Disposed;
        	this.FormClosed += frmDisplayScreen_FormClosed;
        	this.FormClosing += frmDisplayScreen_FormClosing;
        	this.KeyDown += frmDisplayScreen_KeyDown;
        	this.KeyUp += frmDisplayScreen_KeyUp;
        	this.Shown += frmDisplayScreen_Shown;
        	this.Activated += frmDisplayScreen_Activated;
        	this.Deactivate += frmDisplayScreen_Deactivate;
        	
        	
        	
        	m_oFileOptionAppliers = new FileOptionApplierList();

        	m_IsFormActive = false;

        	m_oKeyDebounce = new KeyDebounce();
        	
        	
        	this.InitializeComponent();
        }

        /// <summary>
        /// The landscape and portrait forms are built on this one. The display control is made
        /// here once; later options changes rebuild it only when its kind changes.
        /// </summary>
        protected frmDisplayScreen(WrestlingScoreboardStandard TheScoreboard) : this()
        {
            // Assigning through the property subscribes OptionsChanged before ApplyOptions runs
            // below.
            m_oScoreboard = TheScoreboard;
            // Must exist before ApplyOptions, because UpdateDisplayedScreen calls Cover and
            // Uncover on it.
            m_oCover = new RedrawCover(this);
            m_oVideoPlayerController = TheScoreboard.VideoPlayerController;
            // The background picture is read into memory, so the file stays free to be deleted.
            m_oFileOptionAppliers.Add(new FileOptionApplier(TheScoreboard.Options.PictureBackgroundPictureDisplayScreen, (sender, ThePath) =>
                BackgroundImage = System.IO.File.Exists(ThePath) ? System.Drawing.Image.FromStream(new System.IO.MemoryStream(System.IO.File.ReadAllBytes(ThePath))) : null));
            TheScoreboard.RegisterWeakReference(this);
            // Runs inside the base constructor, so the landscape or portrait override of
            // GetNewDisplayControl is already called here, before the derived constructor's own
            // InitializeComponent.
            ApplyOptions();
        }

        /// <summary>
        /// Replaces the docked control only when GetNewDisplayControl asks for it: the old control
        /// is removed and disposed, then the new one is added and docked. A replace result with a
        /// null control just empties the panel.
        /// </summary>
        private void UpdateDisplayedScreen()
        {
            GetNewDisplayControlResult oResult = this.GetNewDisplayControl();

            // Returning before Cover means a keep result causes no cover-and-uncover of the form.
            if (oResult.KeepExisting)
            {
                return;
            }

            //Suspend painting
            m_oCover.Cover();

            if (m_oDisplayControl != null)
            {
                //Remove existing
                pspMainScoreboard.Controls.Remove(m_oDisplayControl);

                //Dispose
                m_oDisplayControl.Dispose();
                m_oDisplayControl = null;
            }

            if (oResult.NewDisplayControl != null)
            {
                //Form visibility
                // The new control starts with the form's current active state, because
                // IsFormActive only forwards changes and would otherwise leave it stale until the
                // next activation change.
                oResult.NewDisplayControl.IsFormActive = IsFormActive;

                //Panel inclusion
                pspMainScoreboard.Controls.Add(oResult.NewDisplayControl);
                oResult.NewDisplayControl.Dock = DockStyle.Fill;

                //Add new
                m_oDisplayControl = oResult.NewDisplayControl;
            }

            //Resume painting
            m_oCover.Uncover();
        }

        /// <summary>
        /// The base form never changes its control; landscape and portrait forms override this to
        /// choose one from the options.
        /// </summary>
        protected virtual GetNewDisplayControlResult GetNewDisplayControl()
        {
            return GetNewDisplayControlResult.CreateKeepExisting();
        }

        /// <summary>
        /// Lets overrides test the current control's type to decide whether it can be kept.
        /// </summary>
        protected ScoreboardScreenControlBase DisplayControl
        {
            get
            {
                return m_oDisplayControl;
            }
        }

        /// <summary>
        /// Passes the base form's code-resizing state on to the current display control, if there
        /// is one.
        /// </summary>
        void frmDisplayScreen_CodeResizingChanged(BaseScoreboardForm sender, bool IsCodeResizing)
        {
            if (m_oDisplayControl != null)
            {
                m_oDisplayControl.CodeResizing = IsCodeResizing;
            }
        }

        /// <summary>
        /// Disposes the display control, then clears the controller and scoreboard through their
        /// setters, which removes this form's playback and options handlers.
        /// </summary>
        void frmDisplayScreen_Disposed(object sender, System.EventArgs e)
        {
            if (m_oDisplayControl != null)
            {
                m_oDisplayControl.Dispose();
                m_oDisplayControl = null;
            }

            m_oVideoPlayerController = null;
            m_oFileOptionAppliers.Dispose();
            m_oKeyDebounce.Dispose();

            m_oScoreboard = null;
        }

        /// <summary>
        /// Gives the media player back only if the controller still uses this form's mpVideo, so a
        /// player that another form has since set is left alone.
        /// </summary>
        void frmDisplayScreen_FormClosed(object sender, FormClosedEventArgs e)
        {
            if (m_oScoreboard != null)
            {
                if (ReferenceEquals(m_oScoreboard.VideoPlayerController.MediaPlayer, mpVideo))
                {
                    m_oScoreboard.VideoPlayerController.MediaPlayer = null;
                }
                
                m_oScoreboard.RegistrationMain.UnlicensedNoticeContainers.Remove(this);
            }
        }

        /// <summary>
        /// Lets the scoreboard decide whether to cancel the close, passing its
        /// ConfirmCloseScoreboard option. No prompt is given when the base form is already closing,
        /// the application is exiting or the owner form is closing.
        /// </summary>
        void frmDisplayScreen_FormClosing(object sender, FormClosingEventArgs e)
        {
            //Check for application exit level close
            if (IsClosing)
            {
                //Do not prompt if already closing
                return;
            }
            else
            {
                if (e.CloseReason == CloseReason.ApplicationExitCall)
                {
                    //Do not prompt for application exit
                    return;
                }
                else if (e.CloseReason == CloseReason.FormOwnerClosing)
                {
                    //Do not prompt if owner is closing
                    return;
                }
                else if (m_oScoreboard != null)
                {
                    // e.Cancel is a property and can't be passed by ref, so it is copied to a
                    // local, passed, and written back.
                    var argCancel = e.Cancel;
                    m_oScoreboard.FormClosing(ref argCancel, m_oScoreboard.Options.ConfirmCloseScoreboard.Value);
                    e.Cancel = argCancel;
                }
            }
        }

        /// <summary>
        /// Each key goes to the debouncer first and then to the shared key-down action; the switch
        /// has only a default case, so every key takes that path.
        /// </summary>
        void frmDisplayScreen_KeyDown(object sender, KeyEventArgs e)
        {
            m_oKeyDebounce.KeyDown(e.KeyCode);
            
            switch (e.KeyCode)
            {
                default:
                    if (UIHelper.ExecuteScoreboardActionForKeyDownScoreboardForm(e, m_oScoreboard, this))
                    {
                        return;
                    }
                    break;
            }
        }

        /// <summary>
        /// Mirrors KeyDown: the debouncer sees the release before the shared key-up action runs.
        /// </summary>
        void frmDisplayScreen_KeyUp(object sender, KeyEventArgs e)
        {
            m_oKeyDebounce.KeyUp(e.KeyCode);

            switch (e.KeyCode)
            {
                default:
                    if (UIHelper.ExecuteScoreboardActionForKeyUpScoreboardForm(e, m_oScoreboard, this))
                    {
                        return;
                    }
                    break;
            }
        }

        /// <summary>
        /// Raised by the debouncer; runs the debounced action for the key through the same shared
        /// handler pattern.
        /// </summary>
        void m_oKeyDebounce_DebouncedKeyDown(object sender, Keys TheKey)
        {
            switch (TheKey)
            {
                default:
                    if (UIHelper.ExecuteScoreboardActionForKeyDebouncedScoreboardForm(TheKey, m_oScoreboard, this))
                    {
                        return;
                    }
                    break;
            }
        }

        /// <summary>
        /// Called once from the constructor and again on every OptionsChanged; it sets the back
        /// colour and the debounce options, then may rebuild the display control.
        /// </summary>
        void ApplyOptions()
        {
            //Colors
            this.BackColor = m_oScoreboard.Options.ColorBackground.Value;

            //KeyDebounce
            m_oKeyDebounce.Options = m_oScoreboard.Options.KeyDebounce;

            //Update Control
            this.UpdateDisplayedScreen();
        }

        void m_oScoreboard_OptionsChanged(WrestlingScoreboardStandard sender)
        {
            this.ApplyOptions();
        }

        /// <summary>
        /// Points the controller at this form's mpVideo, so later playback raises PlaybackStarted
        /// with this player and shows the video panel.
        /// </summary>
        void frmDisplayScreen_Shown(object sender, EventArgs e)
        {
            if (m_oScoreboard != null)
            {
                m_oScoreboard.VideoPlayerController.MediaPlayer = mpVideo;
                m_oScoreboard.RegistrationMain.UnlicensedNoticeContainers.Add(this);
            }
        }

        /// <summary>
        /// Returns to the scoreboard panel only if the video panel is currently showing.
        /// </summary>
        void m_oVideoPlayerController_PlaybackEnded(ExternalController sender)
        {
            if (ReferenceEquals(psMain.CurrentPanel, pspMainVideo))
            {
                psMain.CurrentPanel = pspMainScoreboard;
            }
        }

        /// <summary>
        /// Shows the video panel only when the controller plays through this form's mpVideo;
        /// playback on another form's player leaves this one on the scoreboard.
        /// </summary>
        void m_oVideoPlayerController_PlaybackStarted(ExternalController sender)
        {
            if (ReferenceEquals(m_oVideoPlayerController.MediaPlayer, mpVideo))
            {
                psMain.CurrentPanel = pspMainVideo;
            }
        }

        void frmDisplayScreen_Activated(object sender, EventArgs e)
        {
            IsFormActive = true;
        }

        void frmDisplayScreen_Deactivate(object sender, EventArgs e)
        {
            IsFormActive = false;

            //Make sure no keys remain pressed
            m_oKeyDebounce.ClearKeyUpRequirements();
        }

        /// <summary>
        /// Set true by Activated and false by Deactivate.
        /// </summary>
        private bool IsFormActive
        {
            get
            {
                return m_IsFormActive;
            }
            set
            {
                if (value != m_IsFormActive)
                {
                    m_IsFormActive = value;
                    if (m_oDisplayControl != null)
                    {
                        m_oDisplayControl.IsFormActive = IsFormActive;
                    }
                }
            }
        }

        /// <summary>
        /// Either tells UpdateDisplayedScreen to keep the current control or gives it a
        /// replacement. The constructor is private, so only the two factory methods create it, and
        /// a keep result always carries a null control.
        /// </summary>
        protected class GetNewDisplayControlResult
        {
            private bool m_KeepExisting;

            private ScoreboardScreenControlBase m_oNewDisplayControl;

            private GetNewDisplayControlResult(bool KeepExisting, ScoreboardScreenControlBase NewDisplayControl)
            {
                m_KeepExisting = KeepExisting;
                m_oNewDisplayControl = NewDisplayControl;
            }

            public static GetNewDisplayControlResult CreateKeepExisting()
            {
                return new GetNewDisplayControlResult(true, null);
            }

            /// <summary>
            /// A null argument makes UpdateDisplayedScreen remove the current control and add none.
            /// </summary>
            public static GetNewDisplayControlResult CreateNewDisplayControl(ScoreboardScreenControlBase NewDisplayControl)
            {
                return new GetNewDisplayControlResult(false, NewDisplayControl);
            }

            public bool KeepExisting
            {
                get
                {
                    return m_KeepExisting;
                }
            }

            public ScoreboardScreenControlBase NewDisplayControl
            {
                get
                {
                    return m_oNewDisplayControl;
                }
            }
        }
    }
}
