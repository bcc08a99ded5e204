/*
 * A label and a text box side by side, where the control's own Text is the box's text and its
 * TextChanged follows the box as the operator types. The label takes LabelWidth pixels from the
 * left and the box BoxWidth pixels after it, both as high as the control. Other properties pass
 * straight to the inner box.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace GALRARIX.Options
{
    /// <summary>
    /// A labelled text box. Text is the edited value; TextChanged is raised as it is typed. A
    /// LabelWidth of 0 hides the label.
    /// </summary>
    public class TextSelect : UserControl
    {
        private Label m_oLabel = new Label();
        private TextBox m_oBox = new TextBox();
        private long m_lLabelWidth = 100;
        private long m_lBoxWidth = 150;

        public TextSelect()
        {
            m_oLabel.TextAlign = ContentAlignment.MiddleLeft;
            // Raises this control's TextChanged whenever the inner box's text changes, including
            // changes made through Text.
            m_oBox.TextChanged += (s, e) => OnTextChanged(EventArgs.Empty);
            Controls.AddRange(new Control[] { m_oLabel, m_oBox });
            Size = new Size(250, 20);
            LayoutParts();
        }

        /// <summary>
        /// These attributes make the designer list the Text property and save it.
        /// </summary>
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override string Text
        {
            get { return m_oBox.Text; }
            set { m_oBox.Text = value; }
        }

        public string TextLabel
        {
            get { return m_oLabel.Text; }
            set { m_oLabel.Text = value; }
        }

        public Font BoxFont
        {
            get { return m_oBox.Font; }
            // Layout runs again after a font change, though the box takes its height from the
            // control.
            set { m_oBox.Font = value; LayoutParts(); }
        }

        public Font LabelFont
        {
            get { return m_oLabel.Font; }
            set { m_oLabel.Font = value; }
        }

        public long LabelWidth
        {
            get { return m_lLabelWidth; }
            set { m_lLabelWidth = value; LayoutParts(); }
        }

        public long BoxWidth
        {
            get { return m_lBoxWidth; }
            set { m_lBoxWidth = value; LayoutParts(); }
        }

        public int MaxLength
        {
            get { return m_oBox.MaxLength; }
            set { m_oBox.MaxLength = value; }
        }

        public int SelectionStart
        {
            get { return m_oBox.SelectionStart; }
            set { m_oBox.SelectionStart = value; }
        }

        public int SelectionLength
        {
            get { return m_oBox.SelectionLength; }
            set { m_oBox.SelectionLength = value; }
        }

        public bool UseSystemPasswordChar
        {
            get { return m_oBox.UseSystemPasswordChar; }
            set { m_oBox.UseSystemPasswordChar = value; }
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            LayoutParts();
        }

        private void LayoutParts()
        {
            // The label width is also the box's left edge, so with 0 the box starts at the left.
            int x = (int)m_lLabelWidth;
            m_oLabel.SetBounds(0, 0, x, Height);
            m_oLabel.Visible = x > 0;
            // The box width is fixed by BoxWidth and does not follow the control's width.
            m_oBox.SetBounds(x, 0, (int)m_lBoxWidth, Height);
        }
    }
}
