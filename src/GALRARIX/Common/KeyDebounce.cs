using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace GALRARIX.Common
{
	/// <summary>
	/// Turns the KeyDown/KeyUp stream of a form into one DebouncedKeyDown per press: a key held
	/// down (auto-repeat) must be released before it counts again, and a press within the debounce
	/// time of the key's last press or release is taken for switch bounce and ignored. A release
	/// counts wherever it goes, such as to a dialog that the key's press opened.
	/// </summary>
	public class KeyDebounce : IMessageFilter, IDisposable
	{
		public delegate void DebouncedKeyDownEventHandler(object sender, Keys TheKey);

		public event DebouncedKeyDownEventHandler DebouncedKeyDown;

		// The clock, replaceable by tests.
		internal Func<DateTime> Clock = () => DateTime.UtcNow;

		private readonly HashSet<Keys> m_oKeysDown = new HashSet<Keys>();
		private readonly Dictionary<Keys, DateTime> m_oLastActivity = new Dictionary<Keys, DateTime>();

		/// <summary>With no options no press is taken for bounce.</summary>
		public KeyDebounceOption Options { get; set; }

		public KeyDebounce()
		{
			Application.AddMessageFilter(this);
		}

		bool IMessageFilter.PreFilterMessage(ref Message m)
		{
			const int WM_KEYUP = 0x101, WM_SYSKEYUP = 0x105;
			if (m.Msg == WM_KEYUP || m.Msg == WM_SYSKEYUP) KeyUp((Keys)(int)m.WParam);
			return false;
		}

		public void KeyDown(Keys TheKey)
		{
			if (!m_oKeysDown.Add(TheKey)) return;
			DateTime Now = Clock();
			DateTime Last;
			bool Bounce = Options != null && m_oLastActivity.TryGetValue(TheKey, out Last)
				&& (Now - Last).TotalMilliseconds < Options.DebounceTime.Value;
			m_oLastActivity[TheKey] = Now;
			if (!Bounce)
			{
				DebouncedKeyDown?.Invoke(this, TheKey);
			}
		}

		public void KeyUp(Keys TheKey)
		{
			if (m_oKeysDown.Remove(TheKey))
			{
				m_oLastActivity[TheKey] = Clock();
			}
		}

		/// <summary>Forgets which keys are held, for when their releases went to another window.</summary>
		public void ClearKeyUpRequirements()
		{
			m_oKeysDown.Clear();
		}

		public void Dispose()
		{
			Application.RemoveMessageFilter(this);
			DebouncedKeyDown = null;
			m_oKeysDown.Clear();
		}
	}
}
