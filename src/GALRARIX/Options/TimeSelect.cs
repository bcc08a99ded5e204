/*
 * Edits a TimeSpan in up to three NumberBoxes placed after a label, with an optional clear button.
 * Reading Time adds the boxes' decimal values up as seconds. Setting it clamps the total between
 * the seconds of all minima and of all maxima, then splits it into whole hours, whole minutes and
 * a seconds remainder. Operator edits raise TimeChanged through each box's ValueChanged.
 * Programmatic changes raise it once themselves, while m_bSetting mutes the boxes. LayoutParts
 * places the parts left to right from the widths, font and MaxHours, and runs again when one of
 * those changes or the control is resized.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace GALRARIX.Options
{
    /// <summary>
    /// A labelled time editor with boxes for hours, minutes and seconds. The hours box shows only
    /// when MaxHours is above 0; the minutes then carry the whole hours, so MaxHours 0 with
    /// MaxMinutes 99 and MaxSeconds 59 edits 0:00 to 99:59. A Time outside the range is set to
    /// the nearest end. Keys pressed in the boxes are raised as this control's KeyDown.
    /// </summary>
    public class TimeSelect : UserControl
    {
        public event EventHandler TimeChanged;

        private Label m_oLabel = new Label();
        private Label m_oColon1 = new Label();
        private Label m_oColon2 = new Label();
        private protected NumberBox m_oHours = new NumberBox();
        private protected NumberBox m_oMinutes = new NumberBox();
        private protected NumberBox m_oSeconds = new NumberBox();
        private protected EditorButton m_oClear = new EditorButton();
        /// <summary>
        /// Width of the label column in pixels. The boxes start at this x, and a width of 0 hides
        /// the label.
        /// </summary>
        private long m_lLabelWidth = 100;
        private long m_lBoxWidthHours = 30;
        private long m_lBoxWidthMinutes = 30;
        private long m_lBoxWidthSeconds = 30;
        private protected int m_iButtonWidth = 20;
        private protected bool m_bButtonWidthAutoSize;
        /// <summary>
        /// True while the control itself writes the boxes, so their ValueChanged events don't each
        /// raise TimeChanged; the code doing the writing raises one event afterwards.
        /// </summary>
        private bool m_bSetting;

        public TimeSelect()
        {
            m_oLabel.TextAlign = ContentAlignment.MiddleLeft;
            // A zero hours maximum hides the hours box in LayoutParts, so the control starts as a
            // minutes-and-seconds editor.
            m_oHours.Maximum = 0;
            m_oMinutes.Maximum = 99;
            m_oSeconds.Maximum = 59;
            m_oSeconds.IntegerDigits = 2;
            foreach (Label Colon in new[] { m_oColon1, m_oColon2 })
            {
                Colon.Text = ":";
                Colon.TextAlign = ContentAlignment.MiddleCenter;
            }
            foreach (NumberBox Box in new[] { m_oHours, m_oMinutes, m_oSeconds })
            {
                Box.ValueChanged += (s, e) => { if (!m_bSetting) TimeChanged?.Invoke(this, EventArgs.Empty); };
                // Forwards the box's own KeyEventArgs, so handlers on this control see the same
                // object the box raised.
                Box.KeyDown += (s, e) => OnKeyDown(e);
            }
            m_oClear.Caption = "Clear";
            m_oClear.Visible = false;
            // Clearing goes through IsEmptyCore, which empties all three boxes and raises one
            // TimeChanged. Nothing happens unless the boxes allow clearing, which is checked on
            // the hours box.
            m_oClear.Click += (s, e) => { if (m_oHours.CanClear) IsEmptyCore = true; };
            Controls.AddRange(new Control[] { m_oLabel, m_oHours, m_oColon1, m_oMinutes, m_oColon2, m_oSeconds, m_oClear });
            Size = new Size(240, 20);
            LayoutParts();
        }

        public TimeSpan Time
        {
            get
            {
                if (IsEmptyCore) return TimeSpan.Zero;
                // Sums the parts as decimal seconds and converts them to ticks (10,000,000 per
                // second), so 1:05:30.5 gives 3930.5 s. The cast to long drops any fraction of a
                // tick.
                return TimeSpan.FromTicks((long)((m_oHours.Value * 3600m + m_oMinutes.Value * 60m + m_oSeconds.Value) * TimeSpan.TicksPerSecond));
            }
            set
            {
                // Works in decimal seconds so fractional seconds survive the split.
                decimal Total = (decimal)value.Ticks / TimeSpan.TicksPerSecond;
                decimal Hours;
                decimal Minutes;
                // The old value and emptiness are taken before the boxes change, for the single
                // TimeChanged at the end.
                TimeSpan Before = Time;
                bool WasEmpty = IsEmptyCore;

                // Clamps to the range the boxes can show. With MaxHours 0, MaxMinutes 99 and
                // MaxSeconds 59 the top is 5,999 s, so two hours (7,200 s) becomes 99:59.
                Total = Math.Max(Math.Min(Total, PartsToSeconds(m_oHours.Maximum, m_oMinutes.Maximum, m_oSeconds.Maximum)),
                    PartsToSeconds(m_oHours.Minimum, m_oMinutes.Minimum, m_oSeconds.Minimum));
                // Without an hours box all whole hours stay in the minutes. With MaxHours 2, 3,930
                // s splits into 1 hour, then floor(330 / 60) = 5 minutes, leaving 30 seconds.
                Hours = m_oHours.Maximum > 0 ? Math.Min(Math.Floor(Total / 3600m), m_oHours.Maximum) : 0;
                Minutes = Math.Min(Math.Floor((Total - Hours * 3600m) / 60m), m_oMinutes.Maximum);
                m_bSetting = true;
                m_oHours.Value = Hours;
                m_oMinutes.Value = Minutes;
                m_oSeconds.Value = Total - Hours * 3600m - Minutes * 60m;
                m_bSetting = false;
                // Also raised when the boxes were empty before: an empty control already read as
                // zero, so a zero Time would otherwise count as no change.
                if (Time != Before || WasEmpty) TimeChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        private static decimal PartsToSeconds(decimal Hours, decimal Minutes, decimal Seconds)
        {
            return Hours * 3600m + Minutes * 60m + Seconds;
        }

        public string TimeLabel
        {
            get { return m_oLabel.Text; }
            set { m_oLabel.Text = value; }
        }

        public Font TimeFont
        {
            get { return m_oMinutes.Font; }
            set
            {
                // The label keeps its own font. Box height and colon width follow this font, hence
                // the new layout.
                foreach (Control Part in new Control[] { m_oHours, m_oColon1, m_oMinutes, m_oColon2, m_oSeconds }) Part.Font = value;
                LayoutParts();
            }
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

        public long BoxWidthHours
        {
            get { return m_lBoxWidthHours; }
            set { m_lBoxWidthHours = value; LayoutParts(); }
        }

        public long BoxWidthMinutes
        {
            get { return m_lBoxWidthMinutes; }
            set { m_lBoxWidthMinutes = value; LayoutParts(); }
        }

        public long BoxWidthSeconds
        {
            get { return m_lBoxWidthSeconds; }
            set { m_lBoxWidthSeconds = value; LayoutParts(); }
        }

        public long MaxHours
        {
            get { return (long)m_oHours.Maximum; }
            // Only MaxHours triggers a new layout, since it decides whether the hours box and its
            // colon show.
            set { m_oHours.Maximum = value; LayoutParts(); }
        }

        public long MaxMinutes
        {
            get { return (long)m_oMinutes.Maximum; }
            set { m_oMinutes.Maximum = value; }
        }

        public decimal MaxSeconds
        {
            get { return m_oSeconds.Maximum; }
            set { m_oSeconds.Maximum = value; }
        }

        /// <summary>All boxes blank; the Time then reads as zero.</summary>
        private protected bool IsEmptyCore
        {
            // Emptiness is read from the minutes box alone, which is always shown; the setter
            // keeps all three boxes alike.
            get { return m_oMinutes.IsEmpty; }
            set
            {
                // Setting the state it already has does nothing and raises no event.
                if (IsEmptyCore == value) return;
                m_bSetting = true;
                m_oHours.IsEmpty = value;
                m_oMinutes.IsEmpty = value;
                m_oSeconds.IsEmpty = value;
                m_bSetting = false;
                TimeChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            LayoutParts();
        }

        private protected void LayoutParts()
        {
            int x = (int)m_lLabelWidth;
            int BoxHeight = m_oMinutes.PreferredHeight;
            // Colons are sized to the rendered width of ":" in the box font.
            int ColonWidth = TextRenderer.MeasureText(":", m_oMinutes.Font).Width;

            // The label is at least as tall as the boxes, so its middle-left text lines up with
            // them.
            m_oLabel.SetBounds(0, 0, x, Math.Max(Height, BoxHeight));
            m_oLabel.Visible = x > 0;
            m_oHours.Visible = m_oHours.Maximum > 0;
            m_oColon1.Visible = m_oHours.Visible;
            // Minutes get two integer digits after an hours box and one when they carry the whole
            // hours; ShowValue is called after that change.
            m_oMinutes.IntegerDigits = m_oHours.Visible ? 2 : 1;
            m_oMinutes.ShowValue();
            if (m_oHours.Visible)
            {
                m_oHours.SetBounds(x, 0, (int)m_lBoxWidthHours, BoxHeight);
                x += (int)m_lBoxWidthHours;
                m_oColon1.SetBounds(x, 0, ColonWidth, BoxHeight);
                x += ColonWidth;
            }
            m_oMinutes.SetBounds(x, 0, (int)m_lBoxWidthMinutes, BoxHeight);
            x += (int)m_lBoxWidthMinutes;
            m_oColon2.SetBounds(x, 0, ColonWidth, BoxHeight);
            x += ColonWidth;
            m_oSeconds.SetBounds(x, 0, (int)m_lBoxWidthSeconds, BoxHeight);
            // The clear button sits 2 px after the seconds box. With autosize it is as wide as its
            // caption, but never narrower than m_iButtonWidth.
            x += (int)m_lBoxWidthSeconds + 2;
            m_oClear.SetBounds(x, 0, m_bButtonWidthAutoSize ? Math.Max(m_iButtonWidth, m_oClear.CaptionWidth) : m_iButtonWidth, BoxHeight);
        }
    }
}
