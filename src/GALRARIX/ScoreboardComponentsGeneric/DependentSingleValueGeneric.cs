namespace GALRARIX.ScoreboardComponentsGeneric
{
    /// <summary>
    /// A value derived from others. Update() raises UpdateNeeded; the owner's handler works the
    /// value out and writes it to sender.Value, and DataChanged follows only if it differs.
    /// </summary>
    public class DependentSingleValueGeneric<T> : SingleValueGeneric<T>
    {
        public delegate void UpdateNeededEventHandler(DependentSingleValueGeneric<T> sender);

        public event UpdateNeededEventHandler UpdateNeeded;

        public DependentSingleValueGeneric() : this(default(T))
        {
        }

        public DependentSingleValueGeneric(T TheValue) : base(TheValue)
        {
        }

        public void Update()
        {
            UpdateNeeded?.Invoke(this);
        }
    }
}
