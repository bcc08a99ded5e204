using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace GALRARIX.Common
{
	/// <summary>
	/// Fits the text of a group of controls into their bounds by changing the font size; family and
	/// style are kept. The whole group gets one shared size, the largest at which every text fits.
	/// </summary>
	public class TextAutoSize
	{
		private const float cMinimumSize = 1f;

		private readonly bool m_bAllowGrow;
		private readonly List<Control> m_oControls = new List<Control>();
		private readonly List<Control> m_oExceptControls = new List<Control>();
		// The font each control had before this class changed it, and the font it was given, so a
		// later refresh starts again from the caller's font unless the caller has set a new one.
		private readonly Dictionary<Control, Font> m_oBaseFonts = new Dictionary<Control, Font>();
		private readonly Dictionary<Control, Font> m_oAppliedFonts = new Dictionary<Control, Font>();

		public TextAutoSize()
		{
		}

		/// <param name="AllowGrow">False only shrinks a font; true also lets it grow up to the height of the control.</param>
		public TextAutoSize(bool AllowGrow, params Control[] Controls)
		{
			m_bAllowGrow = AllowGrow;
			foreach (Control c in Controls)
			{
				AddControl(c);
			}
		}

		public void AddControl(Control TheControl)
		{
			m_oControls.Add(TheControl);
		}

		/// <summary>Except controls keep their font even if they are added to the group.</summary>
		public void AddExceptControl(Control TheControl)
		{
			m_oExceptControls.Add(TheControl);
		}

		/// <summary>Fits the fonts again, starting from each control's current font.</summary>
		public void RefreshFont()
		{
			List<Control> Sized = new List<Control>();
			float GroupSize = float.MaxValue;
			foreach (Control c in m_oControls)
			{
				if (m_oExceptControls.Contains(c) || c.IsDisposed) continue;
				Font Applied;
				if (!m_oAppliedFonts.TryGetValue(c, out Applied) || !ReferenceEquals(Applied, c.Font))
				{
					m_oBaseFonts[c] = c.Font;
				}
				Sized.Add(c);
				GroupSize = Math.Min(GroupSize, FitSize(c, m_oBaseFonts[c]));
			}
			foreach (Control c in Sized)
			{
				Font Base = m_oBaseFonts[c];
				Font NewFont = GroupSize == Base.Size ? Base : new Font(Base.FontFamily, GroupSize, Base.Style, Base.Unit);
				c.Font = NewFont;
				m_oAppliedFonts[c] = c.Font;
			}
		}

		/// <summary>The largest size, at most the base size (unless growing), at which the text fits.</summary>
		private float FitSize(Control TheControl, Font Base)
		{
			Size Room = TheControl.ClientSize;
			float Size = m_bAllowGrow ? Math.Max(Base.Size, Base.Size * Room.Height / Math.Max(1, Base.Height)) : Base.Size;
			string Text = string.IsNullOrEmpty(TheControl.Text) ? " " : TheControl.Text;
			while (Size > cMinimumSize)
			{
				using (Font Trial = new Font(Base.FontFamily, Size, Base.Style, Base.Unit))
				{
					Size Needed = TextRenderer.MeasureText(Text, Trial, new Size(int.MaxValue, int.MaxValue), TextFormatFlags.NoPadding);
					if (Needed.Width <= Room.Width && Needed.Height <= Room.Height) break;
				}
				Size = Math.Max(cMinimumSize, (float)Math.Floor(Size * 0.95f * 4f) / 4f);
			}
			return Size;
		}
	}
}
