namespace Wrestling_Scoreboard_Standard
{
    /// <summary>
    /// What a request to show the options asks for: whether to show them at all, which tab, and
    /// the messages to show once the form is up.
    /// </summary>
    internal class ShowOptionsInfo
    {
        public bool NeedToShowOptions { get; set; }
        public frmOptions.OptionsTabEnum TabToShow { get; set; }
        /// <summary>The program the options were imported from; empty when none were.</summary>
        public string ShowImportCompletedMessageProgramName { get; set; } = "";
        public bool ShowImportReviewMessage { get; set; }
    }
}
