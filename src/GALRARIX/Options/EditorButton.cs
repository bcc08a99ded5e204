using System.Drawing;
using System.Windows.Forms;

namespace GALRARIX.Options
{
    /// <summary>
    /// The small buttons of the editors (remove, clear). They paint their own caption, so it
    /// shows even when the button is only one text line high, which Mono's button leaves blank.
    /// </summary>
    internal class EditorButton : Button
    {
        private string m_sCaption = "";

        public string Caption
        {
            get { return m_sCaption; }
            set { m_sCaption = value ?? ""; AccessibleName = m_sCaption; Invalidate(); }
        }

        /// <summary>The width the caption needs.</summary>
        public int CaptionWidth
        {
            get { return TextRenderer.MeasureText(m_sCaption, Font).Width + 8; }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            TextRenderer.DrawText(e.Graphics, m_sCaption, Font, ClientRectangle, Enabled ? ForeColor : SystemColors.GrayText,
                TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.SingleLine);
        }
    }
}
