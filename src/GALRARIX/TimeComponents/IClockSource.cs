namespace GALRARIX.TimeComponents
{
    /// <summary>
    /// The running state of a clock, announcing its changes.
    /// </summary>
    public interface IClockSource
    {
        delegate void RunningChangedEventHandler(IClockSource sender, bool NewRunning);

        event RunningChangedEventHandler RunningChanged;

        bool Running { get; set; }
    }
}
