namespace GALRARIX.ScoreboardComponentsGeneric
{
    /// <summary>
    /// A readable value that announces its changes. DataChanged is raised only when Data really
    /// changes.
    /// </summary>
    public interface ISourceGeneric<T>
    {
        delegate void DataChangedEventHandler(ISourceGeneric<T> sender, T NewData);

        event DataChangedEventHandler DataChanged;

        T Data { get; }
    }
}
