using GALRARIX.ScoreboardComponentsGeneric;

namespace GALRARIX.StringComponents
{
    /// <summary>
    /// A read-only view of a text.
    /// </summary>
    public class StringReadOnly : ReadOnlyGeneric<string>, IStringSource
    {
        public StringReadOnly(IStringSource TheSource) : base(TheSource)
        {
        }
    }
}
