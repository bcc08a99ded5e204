using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace GALRARIX.Common
{
	/// <summary>
	/// Suspends the painting and layout of its controls while many of their properties change.
	/// Cover calls are not counted: one Uncover ends the cover however often Cover was called.
	/// </summary>
	public class RedrawCover
	{
		private const int WM_SETREDRAW = 0xB;

		private readonly Control[] m_oControls;
		private bool m_bCovered;

		public RedrawCover(ref Control Target)
		{
			m_oControls = new Control[] { Target };
		}

		public RedrawCover(params Control[] Controls)
		{
			m_oControls = Controls;
		}

		public void Cover()
		{
			if (m_bCovered) return;
			m_bCovered = true;
			foreach (Control c in m_oControls)
			{
				c.SuspendLayout();
				SetRedraw(c, false);
			}
		}

		public void Uncover()
		{
			if (!m_bCovered) return;
			m_bCovered = false;
			foreach (Control c in m_oControls)
			{
				SetRedraw(c, true);
				c.ResumeLayout(true);
				c.Invalidate(true);
			}
		}

		/// <summary>Windows stops drawing a window on WM_SETREDRAW; elsewhere only layout is held.</summary>
		private static void SetRedraw(Control TheControl, bool Redraw)
		{
			if (Environment.OSVersion.Platform == PlatformID.Win32NT && TheControl.IsHandleCreated)
			{
				SendMessage(TheControl.Handle, WM_SETREDRAW, (IntPtr)(Redraw ? 1 : 0), IntPtr.Zero);
			}
		}

		[DllImport("user32.dll")]
		private static extern IntPtr SendMessage(IntPtr hWnd, int Msg, IntPtr wParam, IntPtr lParam);
	}
}
