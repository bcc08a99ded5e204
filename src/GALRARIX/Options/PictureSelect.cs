/*
 * Lets the operator choose a picture file, shows it scaled inside a fixed-size frame under a
 * label, and reports changes through PictureChanged. Change opens a file dialog and Clear sets an
 * empty path; both go through the Picture setter, which updates the preview and raises the event
 * only on a real change. LayoutParts puts the label across the top, the preview below it and the
 * two buttons stacked to its right.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace GALRARIX.Options
{
    /// <summary>
    /// A labelled picture preview with Change (pick an image file) and Clear buttons. Picture is
    /// the file path; an empty or null path shows no picture.
    /// </summary>
    public class PictureSelect : UserControl
    {
        public event EventHandler PictureChanged;

        private Label m_oLabel = new Label();
        private PictureBox m_oPicture = new PictureBox();
        private Button m_oChange = new Button();
        private Button m_oClear = new Button();
        private string m_sPicture = "";
        private Size m_oPictureSize = new Size(75, 75);

        public PictureSelect()
        {
            m_oPicture.BorderStyle = BorderStyle.FixedSingle;
            // Zoom scales the image to fit the frame and keeps its aspect ratio.
            m_oPicture.SizeMode = PictureBoxSizeMode.Zoom;
            m_oChange.Text = "Change";
            m_oChange.Click += (s, e) => PickPicture();
            m_oClear.Text = "Clear";
            // Clearing an already empty path raises no event.
            m_oClear.Click += (s, e) => Picture = "";
            Controls.AddRange(new Control[] { m_oLabel, m_oPicture, m_oChange, m_oClear });
            Size = new Size(138, 91);
            LayoutParts();
        }

        public string Picture
        {
            get { return m_sPicture; }
            set
            {
                // Null is kept as an empty string, so Picture never returns null.
                if (value == null) value = "";
                // The same path again neither reloads the image nor raises the event.
                if (m_sPicture == value) return;
                m_sPicture = value;
                if (value.Length == 0)
                {
                    // Both are reset so no image from an earlier path stays visible.
                    m_oPicture.ImageLocation = null;
                    m_oPicture.Image = null;
                }
                else
                {
                    // The PictureBox loads the image from this path.
                    m_oPicture.ImageLocation = value;
                }
                PictureChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public string PictureLabel
        {
            get { return m_oLabel.Text; }
            set { m_oLabel.Text = value; }
        }

        public Size PictureSize
        {
            get { return m_oPictureSize; }
            set { m_oPictureSize = value; LayoutParts(); }
        }

        public Font ButtonFont
        {
            get { return m_oChange.Font; }
            set { m_oChange.Font = value; m_oClear.Font = value; }
        }

        public Font LabelFont
        {
            get { return m_oLabel.Font; }
            set { m_oLabel.Font = value; LayoutParts(); }
        }

        public string ChangeButtonText
        {
            get { return m_oChange.Text; }
            set { m_oChange.Text = value; }
        }

        public string ClearButtonText
        {
            get { return m_oClear.Text; }
            set { m_oClear.Text = value; }
        }

        private void PickPicture()
        {
            using (OpenFileDialog Dialog = new OpenFileDialog())
            {
                Dialog.Filter = "Pictures|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.ico|All files|*.*";
                // The dialog opens on the current picture when there is one.
                if (m_sPicture.Length > 0) Dialog.FileName = m_sPicture;
                // Cancelling the dialog leaves the picture unchanged.
                if (Dialog.ShowDialog(FindForm()) == DialogResult.OK) Picture = Dialog.FileName;
            }
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            LayoutParts();
        }

        private void LayoutParts()
        {
            int LabelHeight = m_oLabel.Font.Height + 2;
            // With the default 75 pixel picture the buttons start at 79; a 138 wide control leaves
            // them 59 wide, and never below 0.
            int x = m_oPictureSize.Width + 4;
            int ButtonWidth = Math.Max(Width - x, 0);
            m_oLabel.SetBounds(0, 0, Width, LabelHeight);
            m_oPicture.SetBounds(0, LabelHeight, m_oPictureSize.Width, m_oPictureSize.Height);
            // Button heights are fixed at 23, with a 4 pixel gap before Clear at LabelHeight + 27.
            m_oChange.SetBounds(x, LabelHeight, ButtonWidth, 23);
            m_oClear.SetBounds(x, LabelHeight + 27, ButtonWidth, 23);
        }
    }
}
