using GALRARIX.OptionsModular;

namespace GALRARIX.Common
{
	/// <summary>The settings of a KeyDebounce.</summary>
	public class KeyDebounceOption : BaseOptionObject
	{
		/// <summary>
		/// Milliseconds after a key's last press or release during which a new press of that key
		/// counts as switch bounce and is ignored; 0 ignores none.
		/// </summary>
		public IntegerOption DebounceTime;

		public KeyDebounceOption()
		{
			DebounceTime = new IntegerOption(50);
		}
	}
}
