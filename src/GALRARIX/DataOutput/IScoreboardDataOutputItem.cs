namespace GALRARIX.DataOutput
{
    /// <summary>
    /// A value the data output sends under its Name. Items without a name are not sent.
    /// StateChanged is raised when Data changes.
    /// </summary>
    public interface IScoreboardDataOutputItem
    {
        delegate void StateChangedEventHandler(IScoreboardDataOutputItem sender);

        event StateChangedEventHandler StateChanged;

        string Name { get; }

        string Data { get; }
    }
}
