using GALRARIX.ScoreboardComponentsGeneric;

namespace GALRARIX.StringComponents
{
    /// <summary>
    /// A text that announces its changes.
    /// </summary>
    public interface IStringSource : ISourceGeneric<string>
    {
    }
}
