namespace GALRARIX.Timing
{
    /// <summary>Counting rules shared by the clocks.</summary>
    public class TimeKeeper
    {
        public enum CountDirectionEnum
        {
            Up = 0,
            Down = 1
        }
    }
}
