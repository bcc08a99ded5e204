using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using Microsoft.Win32;

namespace GALRARIX.Common
{
	/// <summary>
	/// Saves and restores a form's normal bounds, maximized state and full-screen state, where Visual
	/// Basic's SaveSetting keeps a program's settings: HKCU "Software\VB and VBA Program Settings\
	/// [program]\WindowState\[window]". FlipFullScreen switches the form between full screen and its
	/// previous state.
	/// </summary>
	public class WindowState
	{
		private const string cRegistryPath = @"Software\VB and VBA Program Settings\";

		private readonly string m_sProgramName;
		private readonly string m_sWindowName;
		private readonly Form m_oForm;

		private bool m_bFullScreen;
		// While full screen: the state to go back to.
		private Rectangle m_oNormalBounds;
		private bool m_bMaximizedBeforeFullScreen;
		private FormBorderStyle m_eBorderStyleBeforeFullScreen;

		public WindowState(string ProgramName, string WindowName, Form TheForm)
		{
			m_sProgramName = ProgramName;
			m_sWindowName = WindowName;
			m_oForm = TheForm;
		}

		private static string GetKeyPath(string ProgramName, string WindowName)
		{
			return cRegistryPath + ProgramName + @"\WindowState\" + WindowName;
		}

		/// <summary>The saved state of a window, or null when none is saved.</summary>
		public static WindowStateOption GetWindowStateNormalForm(string ProgramName, string WindowName)
		{
			using (RegistryKey Key = Registry.CurrentUser.OpenSubKey(GetKeyPath(ProgramName, WindowName)))
			{
				if (Key == null) return null;
				WindowStateOption Result = new WindowStateOption();
				Result.Maximized.Value = bool.Parse((string)Key.GetValue("Maximized"));
				Result.FullScreen.Value = bool.Parse((string)Key.GetValue("FullScreen"));
				Result.WindowLeft.Value = ReadInteger(Key, "Left");
				Result.WindowTop.Value = ReadInteger(Key, "Top");
				Result.WindowWidth.Value = ReadInteger(Key, "Width");
				Result.WindowHeight.Value = ReadInteger(Key, "Height");
				return Result;
			}
		}

		private static int ReadInteger(RegistryKey Key, string Name)
		{
			return int.Parse((string)Key.GetValue(Name), CultureInfo.InvariantCulture);
		}

		/// <summary>Saves the form's state; in full screen the state it will go back to is saved as normal.</summary>
		public void Save()
		{
			Rectangle Normal = NormalBounds;
			bool Maximized = IsNormalMaximized;
			using (RegistryKey Key = Registry.CurrentUser.CreateSubKey(GetKeyPath(m_sProgramName, m_sWindowName)))
			{
				Key.SetValue("Maximized", Maximized.ToString());
				Key.SetValue("FullScreen", m_bFullScreen.ToString());
				Key.SetValue("Left", Normal.Left.ToString(CultureInfo.InvariantCulture));
				Key.SetValue("Top", Normal.Top.ToString(CultureInfo.InvariantCulture));
				Key.SetValue("Width", Normal.Width.ToString(CultureInfo.InvariantCulture));
				Key.SetValue("Height", Normal.Height.ToString(CultureInfo.InvariantCulture));
			}
		}

		/// <summary>Applies the saved state to the form; false when none is saved.</summary>
		public bool Load()
		{
			WindowStateOption Saved = GetWindowStateNormalForm(m_sProgramName, m_sWindowName);
			if (Saved == null) return false;
			Apply(new Rectangle(Saved.WindowLeft.Value, Saved.WindowTop.Value, Saved.WindowWidth.Value, Saved.WindowHeight.Value), Saved.Maximized.Value, Saved.FullScreen.Value);
			return true;
		}

		/// <summary>Gives the form a state; empty bounds keep the form's own size and position.</summary>
		public void Apply(Rectangle Normal, bool Maximized, bool FullScreen)
		{
			if (m_bFullScreen) FlipFullScreen();
			m_oForm.WindowState = FormWindowState.Normal;
			if (Normal.Width > 0 && Normal.Height > 0)
			{
				m_oForm.StartPosition = FormStartPosition.Manual;
				m_oForm.Bounds = Normal;
			}
			if (FullScreen)
			{
				EnterFullScreen(m_oForm.Bounds, Maximized);
			}
			else if (Maximized)
			{
				m_oForm.WindowState = FormWindowState.Maximized;
			}
		}

		/// <summary>The bounds the form has when neither maximized nor full screen.</summary>
		public Rectangle NormalBounds
		{
			get { return m_bFullScreen ? m_oNormalBounds : m_oForm.WindowState == FormWindowState.Normal ? m_oForm.Bounds : m_oForm.RestoreBounds; }
		}

		/// <summary>Maximized, or maximized before going full screen.</summary>
		public bool IsNormalMaximized
		{
			get { return m_bFullScreen ? m_bMaximizedBeforeFullScreen : m_oForm.WindowState == FormWindowState.Maximized; }
		}

		public bool IsFullScreen
		{
			get { return m_bFullScreen; }
		}

		/// <summary>Full screen covers the form's screen without a border; flipping back restores the state before.</summary>
		public void FlipFullScreen()
		{
			if (m_bFullScreen)
			{
				m_bFullScreen = false;
				m_oForm.FormBorderStyle = m_eBorderStyleBeforeFullScreen;
				m_oForm.Bounds = m_oNormalBounds;
				if (m_bMaximizedBeforeFullScreen)
				{
					m_oForm.WindowState = FormWindowState.Maximized;
				}
			}
			else
			{
				EnterFullScreen(NormalBounds, m_oForm.WindowState == FormWindowState.Maximized);
			}
		}

		private void EnterFullScreen(Rectangle NormalBounds, bool Maximized)
		{
			m_oNormalBounds = NormalBounds;
			m_bMaximizedBeforeFullScreen = Maximized;
			m_eBorderStyleBeforeFullScreen = m_oForm.FormBorderStyle;
			m_bFullScreen = true;
			m_oForm.WindowState = FormWindowState.Normal;
			m_oForm.FormBorderStyle = FormBorderStyle.None;
			m_oForm.Bounds = Screen.FromControl(m_oForm).Bounds;
		}
	}
}
