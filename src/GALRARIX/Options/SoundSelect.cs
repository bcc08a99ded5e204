/*
 * Lets the operator choose a sound file, clear it or go back to a default, showing the file name
 * under a label, and reports changes through SoundChanged. Change, Clear and Default all set
 * Sound, whose setter updates the shown name and raises the event only when the path really
 * changes. LayoutParts puts the label across the top and, in the row below, the name box followed
 * by three equal buttons.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace GALRARIX.Options
{
    /// <summary>
    /// A labelled sound file chooser: the file name, then Change (pick a sound file), Clear (no
    /// sound) and Default (back to DefaultSound, the option's default file). Sound is the path.
    /// </summary>
    public class SoundSelect : UserControl
    {
        public event EventHandler SoundChanged;

        private Label m_oLabel = new Label();
        private TextBox m_oFileName = new TextBox();
        private Button m_oChange = new Button();
        private Button m_oClear = new Button();
        private Button m_oDefault = new Button();
        private string m_sSound = "";
        private long m_lFileNameWidth = 100;

        public SoundSelect()
        {
            // The name can only be changed through the buttons.
            m_oFileName.ReadOnly = true;
            m_oChange.Text = "Change";
            m_oChange.Click += (s, e) => PickSound();
            m_oClear.Text = "Clear";
            m_oClear.Click += (s, e) => Sound = "";
            m_oDefault.Text = "Default";
            // When DefaultSound is empty this does the same as Clear.
            m_oDefault.Click += (s, e) => Sound = DefaultSound;
            Controls.AddRange(new Control[] { m_oLabel, m_oFileName, m_oChange, m_oClear, m_oDefault });
            Size = new Size(343, 39);
            LayoutParts();
        }

        public string Sound
        {
            get { return m_sSound; }
            set
            {
                // Null is kept as an empty string, so Sound never returns null.
                if (value == null) value = "";
                if (m_sSound == value) return;
                m_sSound = value;
                // Only the file name part is shown, so a path ending in bell.wav shows bell.wav.
                m_oFileName.Text = Path.GetFileName(value);
                SoundChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        /// <summary>The file the Default button goes back to.</summary>
        public string DefaultSound { get; set; } = "";

        public string SoundLabel
        {
            get { return m_oLabel.Text; }
            set { m_oLabel.Text = value; }
        }

        public long FileNameWidth
        {
            get { return m_lFileNameWidth; }
            set { m_lFileNameWidth = value; LayoutParts(); }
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

        public string DefaultButtonText
        {
            get { return m_oDefault.Text; }
            set { m_oDefault.Text = value; }
        }

        private void PickSound()
        {
            using (OpenFileDialog Dialog = new OpenFileDialog())
            {
                Dialog.Filter = "Sounds|*.wav|All files|*.*";
                // The dialog opens on the current sound when there is one.
                if (m_sSound.Length > 0) Dialog.FileName = m_sSound;
                // Cancelling the dialog leaves the sound unchanged.
                if (Dialog.ShowDialog(FindForm()) == DialogResult.OK) Sound = Dialog.FileName;
            }
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            LayoutParts();
        }

        private void LayoutParts()
        {
            // Uses the control's font, not the label's, for the label height.
            int LabelHeight = Font.Height + 2;
            int RowHeight = Math.Max(Height - LabelHeight, 0);
            int x = (int)m_lFileNameWidth + 4;
            // The space right of the name box is split three ways with 2 pixel gaps; at 343 wide
            // with a 100 pixel name box, x is 104 and each button (343 - 104) / 3 - 2 = 77 wide,
            // never below 0.
            int ButtonWidth = Math.Max((Width - x) / 3 - 2, 0);
            m_oLabel.SetBounds(0, 0, Width, LabelHeight);
            // The name box and buttons share the row height left under the label; 39 - 15 = 24
            // with a font height of 13.
            m_oFileName.SetBounds(0, LabelHeight, (int)m_lFileNameWidth, RowHeight);
            m_oChange.SetBounds(x, LabelHeight, ButtonWidth, RowHeight);
            m_oClear.SetBounds(x + ButtonWidth + 2, LabelHeight, ButtonWidth, RowHeight);
            m_oDefault.SetBounds(x + 2 * (ButtonWidth + 2), LabelHeight, ButtonWidth, RowHeight);
        }
    }
}
