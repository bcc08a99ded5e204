/*
 * Declares an option object that adds no options of its own.
 */
using GALRARIX.OptionsModular;

namespace Wrestling_Scoreboard_Standard
{
    internal class NonSavedOptions : BaseOptionObject
    {
        public NonSavedOptions()
        {
        }
    }
}
