using GALRARIX.OptionsModular;

namespace GALRARIX.ScoreboardStateSave
{
    /// <summary>One saved value: the name it was registered under and its value as text.</summary>
    public class ScoreboardStateItem : BaseOptionObject
    {
        public StringOption Name;
        public StringOption Value;

        public ScoreboardStateItem()
        {
            Name = new StringOption();
            Value = new StringOption();
        }
    }

    /// <summary>
    /// A saved scoreboard state, as an option structure for the registry storage. It is built
    /// holding the saver's current values, so loading it where nothing is stored changes nothing.
    /// </summary>
    public class ScoreboardStateMain : BaseOptionObject
    {
        public BaseOptionList<ScoreboardStateItem> Items;

        public ScoreboardStateMain(ScoreboardStateSaver Saver)
        {
            Items = new BaseOptionList<ScoreboardStateItem>();
            Saver.FillState(this);
        }
    }
}
