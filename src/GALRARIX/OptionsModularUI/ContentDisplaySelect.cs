/*
 * Shows a header and a radio choice between a message text box and a picture editor, and keeps
 * them in step with a ContentDisplayOptions through OptionBinding objects. Setting Options
 * disposes the held bindings and then makes three new ones: the message text, the picture path,
 * and the content type. The content type is read from the message radio button and written to both
 * radio buttons. LayoutParts places the parts from the font height and the message and picture
 * sizes, and runs again when either size changes. Dispose clears Options so the bindings are
 * undone.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.Options;

namespace GALRARIX.OptionsModularUI
{
	/// <summary>
	/// Edits what a ContentDisplay shows: a choice between the message (edited in a text box) and
	/// the picture (picked in a picture editor). It edits its ContentDisplayOptions directly.
	/// </summary>
	public class ContentDisplaySelect : UserControl
	{
		/// <summary>
		/// Width of the left column that holds the radio buttons; the message and picture editors
		/// start at this x.
		/// </summary>
		private const int cChoiceWidth = 20;

		private Label m_oHeader = new Label();
		private RadioButton m_oMessageChoice = new RadioButton();
		private RadioButton m_oPictureChoice = new RadioButton();
		private TextSelect m_oMessage = new TextSelect();
		private PictureSelect m_oPicture = new PictureSelect();
		private ContentDisplayOptions m_oOptions;
		/// <summary>
		/// Holds the bindings to the current options; it is disposed on every set of Options.
		/// </summary>
		private DisposableList m_oBindings = new DisposableList();

		public ContentDisplaySelect()
		{
			m_oMessage.LabelWidth = 110;
			Controls.AddRange(new Control[] { m_oHeader, m_oMessageChoice, m_oMessage, m_oPictureChoice, m_oPicture });
			LayoutParts();
		}

		public ContentDisplayOptions Options
		{
			get { return m_oOptions; }
			set
			{
				// The old bindings are disposed before the new options are taken, so the previous
				// options stop being edited by this control. With null nothing is bound and the
				// editors keep what they last showed.
				m_oBindings.Dispose();
				m_oOptions = value;
				if (m_oOptions == null) return;
				m_oBindings.Add(new OptionBinding<string>(m_oOptions.Message, () => m_oMessage.Text, v => m_oMessage.Text = v,
					h => m_oMessage.TextChanged += h, h => m_oMessage.TextChanged -= h));
				m_oBindings.Add(new OptionBinding<string>(m_oOptions.Picture, () => m_oPicture.Picture, v => m_oPicture.Picture = v,
					h => m_oPicture.PictureChanged += h, h => m_oPicture.PictureChanged -= h));
				// Only the message button's CheckedChanged is watched, and the value is read from
				// that button alone, so any state other than message checked reads as Picture.
				// Both radio buttons sit in the same container, so choosing the picture unchecks
				// the message button and raises that event.
				m_oBindings.Add(new OptionBinding<ContentDisplayOptions.ContentTypeEnum>(m_oOptions.ContentType,
					() => m_oMessageChoice.Checked ? ContentDisplayOptions.ContentTypeEnum.Message : ContentDisplayOptions.ContentTypeEnum.Picture,
					v => { m_oMessageChoice.Checked = v == ContentDisplayOptions.ContentTypeEnum.Message; m_oPictureChoice.Checked = !m_oMessageChoice.Checked; },
					h => m_oMessageChoice.CheckedChanged += h, h => m_oMessageChoice.CheckedChanged -= h));
			}
		}

		public string HeaderText
		{
			get { return m_oHeader.Text; }
			set { m_oHeader.Text = value; }
		}

		public string MessageLabel
		{
			get { return m_oMessage.TextLabel; }
			set { m_oMessage.TextLabel = value; }
		}

		public int MessageBoxWidth
		{
			get { return (int)m_oMessage.BoxWidth; }
			set { m_oMessage.BoxWidth = value; LayoutParts(); }
		}

		public int MessageMaxLength
		{
			get { return m_oMessage.MaxLength; }
			set { m_oMessage.MaxLength = value; }
		}

		public string PictureLabel
		{
			get { return m_oPicture.PictureLabel; }
			set { m_oPicture.PictureLabel = value; }
		}

		public Size PictureBoxSize
		{
			get { return m_oPicture.PictureSize; }
			set { m_oPicture.PictureSize = value; LayoutParts(); }
		}

		protected override void Dispose(bool disposing)
		{
			// Undoes the bindings, which removes this control's handlers from the options.
			if (disposing) Options = null;
			base.Dispose(disposing);
		}

		private void LayoutParts()
		{
			// Example: Font.Height 13 gives LabelHeight 15, so the message row is at y 19, the
			// picture editor at y 47, and its radio button at y 62, level with the picture below
			// its label. The picture editor is the picture width plus 79 wide and 15 plus at least
			// 50 high.
			int LabelHeight = Font.Height + 2;
			int y = LabelHeight + 4;
			m_oMessageChoice.SetBounds(0, y, cChoiceWidth, 20);
			m_oMessage.SetBounds(cChoiceWidth, y, (int)(m_oMessage.LabelWidth + m_oMessage.BoxWidth), 20);
			y += 28;
			m_oPictureChoice.SetBounds(0, y + LabelHeight, cChoiceWidth, 20);
			Size Picture = m_oPicture.PictureSize;
			m_oPicture.SetBounds(cChoiceWidth, y, Picture.Width + 79, LabelHeight + Math.Max(Picture.Height, 50));
			// The header goes last because its width is taken from the right edges of the two
			// editors just placed.
			m_oHeader.SetBounds(0, 0, Math.Max(m_oMessage.Right, m_oPicture.Right), LabelHeight);
		}
	}
}
