/*
 * Pairs a label with a drop-down list of the two count directions, with Down selected at start;
 * picking an item raises ClockDirectionSettingChanged. The label sits at the left, LabelWidth
 * wide, and the list follows it, BoxWidth wide. Both are as tall as the control, and the layout is
 * redone whenever either width or the control's size changes.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.Timing;

namespace GALRARIX.Options
{
    /// <summary>A labelled list to choose whether a clock counts up or down.</summary>
    public class ClockDirectionSelect : UserControl
    {
        public event EventHandler ClockDirectionSettingChanged;

        private Label m_oLabel = new Label();
        private ComboBox m_oBox = new ComboBox();
        private long m_lLabelWidth = 100;
        private int m_iBoxWidth = 70;

        public ClockDirectionSelect()
        {
            m_oLabel.TextAlign = ContentAlignment.MiddleLeft;
            m_oBox.DropDownStyle = ComboBoxStyle.DropDownList;
            m_oBox.Items.AddRange(new object[] { TimeKeeper.CountDirectionEnum.Up, TimeKeeper.CountDirectionEnum.Down });
            // The starting item is set before the handler is attached, so construction raises no
            // change event.
            m_oBox.SelectedItem = TimeKeeper.CountDirectionEnum.Down;
            // Setting ClockDirectionSetting in code to a different item also raises the event,
            // because it changes SelectedItem.
            m_oBox.SelectedIndexChanged += (s, e) => ClockDirectionSettingChanged?.Invoke(this, EventArgs.Empty);
            Controls.AddRange(new Control[] { m_oLabel, m_oBox });
            Size = new Size(210, 21);
            LayoutParts();
        }

        public TimeKeeper.CountDirectionEnum ClockDirectionSetting
        {
            get { return (TimeKeeper.CountDirectionEnum)m_oBox.SelectedItem; }
            set { m_oBox.SelectedItem = value; }
        }

        public string ClockDirectionLabel
        {
            get { return m_oLabel.Text; }
            set { m_oLabel.Text = value; }
        }

        public long LabelWidth
        {
            get { return m_lLabelWidth; }
            set { m_lLabelWidth = value; LayoutParts(); }
        }

        public int BoxWidth
        {
            get { return m_iBoxWidth; }
            set { m_iBoxWidth = value; LayoutParts(); }
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            LayoutParts();
        }

        private void LayoutParts()
        {
            // The long label width is cast to int for layout. For example, LabelWidth 100 and
            // BoxWidth 70 put the list from x 100 to 170, leaving the last 40 pixels of the
            // default 210 width empty.
            int x = (int)m_lLabelWidth;
            m_oLabel.SetBounds(0, 0, x, Height);
            m_oBox.SetBounds(x, 0, m_iBoxWidth, Height);
        }
    }
}
