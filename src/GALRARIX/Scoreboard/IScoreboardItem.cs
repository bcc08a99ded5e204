namespace GALRARIX.Scoreboard
{
    /// <summary>
    /// Marks a value that belongs to a scoreboard and is kept in its item container.
    /// </summary>
    public interface IScoreboardItem
    {
    }
}
