/*
 * Converts between the live ReplaceProfileScreen objects and option objects that the option
 * storage loads and saves. FromScreen flattens a screen's bounds into four integers and ToScreen
 * joins them back into a Rectangle. BaseNetworkScoreboard.SaveProfile calls FromScreen on each
 * copied screen, and LoadProfile calls ToScreen on each stored screen whose type id is still
 * found.
 */
using System.Drawing;
using GALRARIX.Common;
using GALRARIX.OptionsModular;
using GALRARIX.Scoreboard;

namespace GALRARIX.NetworkScoreboard
{
    /// <summary>The screen profile as stored in the registry.</summary>
    internal class ProfileOptions : BaseOptionObject
    {
        /// <summary>
        /// Kept in profile order, so the screens come back in the order they were saved.
        /// </summary>
        public BaseOptionList<ProfileScreenOption> Screens = new BaseOptionList<ProfileScreenOption>();
    }

    internal class FormStateModeOption : BaseOptionValue<FormState.FormStateModeEnum>
    {
        /// <summary>
        /// Passes Interactive to the base as this option's initial value.
        /// </summary>
        public FormStateModeOption() : base(FormState.FormStateModeEnum.Interactive)
        {
        }
    }

    /// <summary>One stored profile screen.</summary>
    internal class ProfileScreenOption : BaseOptionObject
    {
        public StringOption ScreenTypeId = new StringOption();
        public BooleanOption Enabled = new BooleanOption(true);
        public FormStateModeOption FormStateMode = new FormStateModeOption();
        public WindowStateOption WindowState = new WindowStateOption();

        public static ProfileScreenOption FromScreen(ReplaceProfileScreen Screen)
        {
            ProfileScreenOption Result = new ProfileScreenOption();
            Result.ScreenTypeId.Value = Screen.ScreenTypeId;
            Result.Enabled.Value = Screen.Enabled;
            Result.FormStateMode.Value = Screen.FormStateMode;
            Result.WindowState.Maximized.Value = Screen.IsMaximized;
            Result.WindowState.FullScreen.Value = Screen.IsFullScreen;
            // Bounds are stored as four separate integers; ToScreen rebuilds the same Rectangle,
            // so a save and load keeps Left, Top, Width and Height unchanged.
            Result.WindowState.WindowLeft.Value = Screen.CurrentBounds.Left;
            Result.WindowState.WindowTop.Value = Screen.CurrentBounds.Top;
            Result.WindowState.WindowWidth.Value = Screen.CurrentBounds.Width;
            Result.WindowState.WindowHeight.Value = Screen.CurrentBounds.Height;
            return Result;
        }

        /// <summary>
        /// Only the stored fields are set; the new screen gets its form later, from OpenScreen.
        /// </summary>
        public ReplaceProfileScreen ToScreen()
        {
            return new ReplaceProfileScreen
            {
                ScreenTypeId = ScreenTypeId.Value,
                Enabled = Enabled.Value,
                FormStateMode = FormStateMode.Value,
                IsMaximized = WindowState.Maximized.Value,
                IsFullScreen = WindowState.FullScreen.Value,
                CurrentBounds = new Rectangle(WindowState.WindowLeft.Value, WindowState.WindowTop.Value, WindowState.WindowWidth.Value, WindowState.WindowHeight.Value)
            };
        }
    }
}
