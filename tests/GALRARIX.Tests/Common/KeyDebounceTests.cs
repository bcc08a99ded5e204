/*
 * Checks key debouncing. A held key raises DebouncedKeyDown once until it is released or the
 * release requirements are cleared. A release that reaches the application's message filters also
 * counts. A press that comes too soon after the last release is dropped. Each debouncer reads its
 * time from a settable field, so the tests set times directly and never wait.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using GALRARIX.Common;
using Xunit;

namespace GALRARIX.Tests.Common
{
	public class KeyDebounceTests
	{
		private DateTime m_oNow = new DateTime(2026, 1, 1);
		private readonly List<Keys> m_oRaised = new List<Keys>();

		/// <summary>
		/// A negative DebounceTime leaves Options unset; any other value goes into a fresh
		/// KeyDebounceOption. Every debounced key is appended to m_oRaised, so the tests can
		/// compare whole sequences in order.
		/// </summary>
		private KeyDebounce Create(int DebounceTime)
		{
			KeyDebounce d = new KeyDebounce { Clock = () => m_oNow };
			if (DebounceTime >= 0)
			{
				d.Options = new KeyDebounceOption();
				d.Options.DebounceTime.Value = DebounceTime;
			}
			d.DebouncedKeyDown += (sender, k) => m_oRaised.Add(k);
			return d;
		}

		private void At(int Milliseconds)
		{
			// Times are offsets from a fixed start; for example, At(50) means 50 ms after it.
			m_oNow = new DateTime(2026, 1, 1).AddMilliseconds(Milliseconds);
		}

		[Fact]
		public void HeldKeyCountsOnceUntilReleasedOrCleared()
		{
			KeyDebounce d = Create(-1);
			d.KeyDown(Keys.A);
			d.KeyDown(Keys.A);
			d.KeyDown(Keys.B);
			Assert.Equal(new[] { Keys.A, Keys.B }, m_oRaised.ToArray());
			d.KeyUp(Keys.A);
			d.KeyDown(Keys.A);
			d.KeyDown(Keys.B);
			Assert.Equal(new[] { Keys.A, Keys.B, Keys.A }, m_oRaised.ToArray());
			// Releases that went to another window are forgotten, so the keys count again.
			d.ClearKeyUpRequirements();
			d.KeyDown(Keys.B);
			Assert.Equal(new[] { Keys.A, Keys.B, Keys.A, Keys.B }, m_oRaised.ToArray());
		}

		[Fact]
		public void ReleaseThatWentToADialogCountsToo()
		{
			KeyDebounce d = Create(-1);
			d.KeyDown(Keys.O);
			// The message loop of a dialog that the press opened passes the release on to the filters.
			Message Release = Message.Create(IntPtr.Zero, 0x101, (IntPtr)Keys.O, IntPtr.Zero);
			Application.FilterMessage(ref Release);
			d.KeyDown(Keys.O);
			d.Dispose();
			Assert.Equal(new[] { Keys.O, Keys.O }, m_oRaised.ToArray());
		}

		[Theory]
		[InlineData(50, 99, false)]
		[InlineData(50, 100, true)]
		[InlineData(0, 61, true)]
		public void PressSoonAfterTheLastReleaseIsBounce(int DebounceTime, int PressAt, bool Counts)
		{
			// The release is at 50 ms. With a time of 50, a press at 99 is 49 ms after the release
			// and is dropped. A press at 100 is exactly 50 ms after it and counts. With a time of
			// 0, a press at 61 counts.
			KeyDebounce d = Create(DebounceTime);
			At(0);
			d.KeyDown(Keys.Space);
			At(50);
			d.KeyUp(Keys.Space);
			At(PressAt);
			d.KeyDown(Keys.Space);
			Assert.Equal(Counts ? 2 : 1, m_oRaised.Count);
		}
	}
}
