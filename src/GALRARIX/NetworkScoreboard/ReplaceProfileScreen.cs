using System.Collections.Generic;
using System.Drawing;
using GALRARIX.Scoreboard;

namespace GALRARIX.NetworkScoreboard
{
    /// <summary>
    /// One screen of a profile: its type, whether it opens, how it is placed and its window
    /// state. A new one is enabled, interactive and keeps the screen's own size and position
    /// (empty bounds, not maximized, not full screen).
    /// </summary>
    public class ReplaceProfileScreen
    {
        public bool Enabled { get; set; } = true;
        public string ScreenTypeId { get; set; }
        public FormState.FormStateModeEnum FormStateMode { get; set; } = FormState.FormStateModeEnum.Interactive;
        public bool IsMaximized { get; set; }
        public bool IsFullScreen { get; set; }
        /// <summary>The normal (not maximized, not full screen) bounds; empty keeps the screen's own.</summary>
        public Rectangle CurrentBounds { get; set; }

        /// <summary>The open form of this screen in the live profile.</summary>
        internal BaseScoreboardForm Form;

        internal ReplaceProfileScreen Clone()
        {
            ReplaceProfileScreen Result = (ReplaceProfileScreen)MemberwiseClone();
            Result.Form = null;
            return Result;
        }

        /// <summary>Closes the open form without asking.</summary>
        internal void CloseForm()
        {
            BaseScoreboardForm Closed = Form;
            if (Closed == null) return;
            Form = null;
            Closed.IsClosing = true;
            Closed.Close();
        }

        /// <summary>An interactive screen takes the current bounds and state of its open form.</summary>
        internal void UpdateFromForm()
        {
            if (Form == null || FormStateMode != FormState.FormStateModeEnum.Interactive) return;
            CurrentBounds = Form.NormalBounds;
            IsMaximized = Form.IsNormalMaximized;
            IsFullScreen = Form.IsFullScreen;
        }
    }

    /// <summary>The screens of a whole profile.</summary>
    public class ReplaceProfileScreenList : List<ReplaceProfileScreen>
    {
    }
}
