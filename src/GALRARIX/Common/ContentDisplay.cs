/*
 * Keeps a docked PictureBox that is shown only for Picture content. The Options setter moves the
 * change handlers and the picture applier from the old options to the new ones. OnPaint draws the
 * message at the size FitMessageFont finds. Disposing sets Options to null, which detaches the
 * handlers and disposes the applier.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.OptionsModular;
using GALRARIX.OptionsModularUI;

namespace GALRARIX.Common
{
	/// <summary>
	/// The title display across the top of a screen. As its Options say, it shows their picture, or
	/// their message in ForeColor and in the family and style of MessageFont, at the largest size
	/// that fits (up to its height), on one line unless AllowMessageWordWrap. It follows changes of
	/// the options.
	/// </summary>
	public class ContentDisplay : UserControl
	{
		/// <summary>
		/// While this picture box is visible, OnPaint draws no message.
		/// </summary>
		private readonly PictureBox m_oPicture = new PictureBox();
		private ContentDisplayOptions m_oOptions;
		private FileOptionApplier m_oPictureApplier;
		private Font m_oMessageFont;
		private bool m_bAllowMessageWordWrap = true;

		public ContentDisplay()
		{
			SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
			// MessageFont starts as the control's own Font.
			m_oMessageFont = Font;
			m_oPicture.Dock = DockStyle.Fill;
			m_oPicture.SizeMode = PictureBoxSizeMode.Zoom;
			m_oPicture.BackColor = Color.Transparent;
			m_oPicture.Visible = false;
			Controls.Add(m_oPicture);
		}

		public Font MessageFont
		{
			get { return m_oMessageFont; }
			set { m_oMessageFont = value; Invalidate(); }
		}

		public bool AllowMessageWordWrap
		{
			get { return m_bAllowMessageWordWrap; }
			set { m_bAllowMessageWordWrap = value; Invalidate(); }
		}

		public ContentDisplayOptions Options
		{
			get { return m_oOptions; }
			set
			{
				// The old options are detached first. Otherwise their changes would still repaint
				// this control and their applier would stay alive.
				if (m_oOptions != null)
				{
					m_oOptions.ContentType.ValueChanged -= ContentType_ValueChanged;
					m_oOptions.Message.ValueChanged -= Message_ValueChanged;
					m_oPictureApplier.Dispose();
					m_oPictureApplier = null;
				}
				m_oOptions = value;
				if (m_oOptions != null)
				{
					m_oOptions.ContentType.ValueChanged += ContentType_ValueChanged;
					m_oOptions.Message.ValueChanged += Message_ValueChanged;
					// The applier is given the Picture option, the picture box and the
					// ImageLocation property. It is disposed when the options are replaced.
					m_oPictureApplier = new FileOptionApplier(m_oOptions.Picture, m_oPicture, FileOptionApplier.PictureBoxPropertyEnum.ImageLocation);
				}
				// Also runs for null options, which hides the picture.
				ShowContent();
			}
		}

		private void ContentType_ValueChanged(BaseOptionValue<ContentDisplayOptions.ContentTypeEnum> sender, ContentDisplayOptions.ContentTypeEnum NewValue)
		{
			ShowContent();
		}

		private void Message_ValueChanged(BaseOptionValue<string> sender, string NewValue)
		{
			// A new message only needs a repaint, because the picture's visibility is unchanged.
			Invalidate();
		}

		private void ShowContent()
		{
			m_oPicture.Visible = m_oOptions != null && m_oOptions.ContentType.Value == ContentDisplayOptions.ContentTypeEnum.Picture;
			Invalidate();
		}

		protected override void OnForeColorChanged(EventArgs e)
		{
			base.OnForeColorChanged(e);
			Invalidate();
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			string Message = m_oOptions == null || m_oPicture.Visible ? "" : m_oOptions.Message.Value;
			// Returns early when there are no options, the picture is shown, or the message is
			// null or empty.
			if (string.IsNullOrEmpty(Message)) return;
			TextFormatFlags Flags = TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.NoPadding |
				(m_bAllowMessageWordWrap ? TextFormatFlags.WordBreak : TextFormatFlags.SingleLine);
			using (Font TheFont = FitMessageFont(Message, Flags))
			{
				TextRenderer.DrawText(e.Graphics, Message, TheFont, ClientRectangle, ForeColor, Flags);
			}
		}

		/// <summary>MessageFont at the largest size, up to the height of the display, at which Message fits.</summary>
		private Font FitMessageFont(string Message, TextFormatFlags Flags)
		{
			Size Room = ClientSize;
			// The first trial size scales the font so its line height matches the client height.
			// For example, 12 points with an 18-pixel line height in a 45-pixel-high display gives
			// 30 points. Math.Max keeps both the divisor and the size at least 1.
			float Points = Math.Max(1f, m_oMessageFont.Size * Room.Height / Math.Max(1, m_oMessageFont.Height));
			// With word wrap the width is limited to the client width so the measurement wraps;
			// without it the text measures on one line.
			Size Proposed = new Size(m_bAllowMessageWordWrap ? Room.Width : int.MaxValue, int.MaxValue);
			while (true)
			{
				Font Trial = new Font(m_oMessageFont.FontFamily, Points, m_oMessageFont.Style, m_oMessageFont.Unit);
				Size Needed = TextRenderer.MeasureText(Message, Trial, Proposed, Flags);
				// At 1 point the font is returned even if the text still does not fit. The caller
				// disposes the returned font.
				if (Points <= 1f || (Needed.Width <= Room.Width && Needed.Height <= Room.Height)) return Trial;
				Trial.Dispose();
				// Each step shrinks by 5%: 30, 28.5, 27.075 points, and so on.
				Points = Math.Max(1f, Points * 0.95f);
			}
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing) Options = null;
			base.Dispose(disposing);
		}
	}
}
