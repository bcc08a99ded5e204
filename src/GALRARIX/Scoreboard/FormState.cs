namespace GALRARIX.Scoreboard
{
    /// <summary>How a profile screen's window is placed.</summary>
    public static class FormState
    {
        public enum FormStateModeEnum
        {
            /// <summary>The user moves and sizes the window; its last bounds and state are kept.</summary>
            Interactive,
            /// <summary>The window is placed at fixed coordinates, whatever the user does with it.</summary>
            PositionUsingCoordinates
        }
    }
}
