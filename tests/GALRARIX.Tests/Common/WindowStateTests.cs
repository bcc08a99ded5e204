/*
 * Checks window state persistence. Save stores a form's normal bounds and its maximized and
 * full-screen flags under the current user's program settings key, per program and window name.
 * GetWindowStateNormalForm reads them back, or returns null when nothing is stored. Load applies
 * them to a new form. The program name contains a fresh GUID, so each test instance uses its own
 * key, which Dispose deletes.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.Common;
using Microsoft.Win32;
using Xunit;

namespace GALRARIX.Tests.Common
{
	public class WindowStateTests : IDisposable
	{
		private readonly string m_sProgram = "WindowStateTest " + Guid.NewGuid().ToString("N");

		public void Dispose()
		{
			// xUnit calls Dispose after each test. The false argument skips the error when the
			// test saved nothing.
			Registry.CurrentUser.DeleteSubKeyTree(@"Software\VB and VBA Program Settings\" + m_sProgram, false);
		}

		[Fact]
		public void SavedStateRoundTripsThroughLoadAndTheNormalFormLookup()
		{
			Assert.Null(WindowState.GetWindowStateNormalForm(m_sProgram, "Scoreboard"));
			Rectangle Normal = new Rectangle(100, 50, 800, 600);
			using (Form f = new Form { StartPosition = FormStartPosition.Manual, Bounds = Normal })
			{
				WindowState s = new WindowState(m_sProgram, "Scoreboard", f);
				// Nothing has been saved under the new name yet, so Load reports false.
				Assert.False(s.Load());
				s.Save();
				WindowStateOption o = WindowState.GetWindowStateNormalForm(m_sProgram, "Scoreboard");
				Assert.Equal(Normal, new Rectangle(o.WindowLeft.Value, o.WindowTop.Value, o.WindowWidth.Value, o.WindowHeight.Value));
				Assert.False(o.Maximized.Value);
				Assert.False(o.FullScreen.Value);

				// In full screen the bounds to go back to are saved, with the full-screen flag.
				s.FlipFullScreen();
				Assert.Equal(FormBorderStyle.None, f.FormBorderStyle);
				Assert.Equal(Screen.FromControl(f).Bounds, f.Bounds);
				s.Save();
				o = WindowState.GetWindowStateNormalForm(m_sProgram, "Scoreboard");
				Assert.True(o.FullScreen.Value);
				Assert.Equal(Normal, new Rectangle(o.WindowLeft.Value, o.WindowTop.Value, o.WindowWidth.Value, o.WindowHeight.Value));
			}
			// Stored state is keyed by window name, so a name that was never saved still returns
			// null.
			Assert.Null(WindowState.GetWindowStateNormalForm(m_sProgram, "Control"));

			using (Form f = new Form())
			{
				WindowState s = new WindowState(m_sProgram, "Scoreboard", f);
				// Load restores the saved full-screen state. Flipping back then gives a sizable
				// border and the saved normal bounds.
				Assert.True(s.Load());
				Assert.Equal(FormBorderStyle.None, f.FormBorderStyle);
				s.FlipFullScreen();
				Assert.Equal(FormBorderStyle.Sizable, f.FormBorderStyle);
				Assert.Equal(Normal, f.Bounds);
			}
		}
	}
}
