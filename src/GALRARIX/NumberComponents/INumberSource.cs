namespace GALRARIX.NumberComponents
{
    /// <summary>
    /// A whole number that may also be empty, announcing its changes.
    /// </summary>
    public interface INumberSource
    {
        delegate void ValueChangedEventHandler(INumberSource sender, NumberContainer.ValueChangedEventArgs e);

        event ValueChangedEventHandler ValueChanged;

        long Value { get; }

        bool IsEmpty { get; }
    }
}
