namespace GALRARIX.ScoreboardComponentsGeneric
{
    /// <summary>
    /// An enum value, such as the main clock source or the timeout type.
    /// </summary>
    public class EnumValueGeneric<T> : SingleValueGeneric<T>
    {
        public EnumValueGeneric() : this(default(T))
        {
        }

        public EnumValueGeneric(T TheValue) : base(TheValue)
        {
        }
    }
}
