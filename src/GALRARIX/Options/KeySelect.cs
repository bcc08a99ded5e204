using System;
using System.Drawing;
using System.Windows.Forms;

namespace GALRARIX.Options
{
    /// <summary>
    /// A labelled box that captures one shortcut key. Clicking or entering the box makes it wait
    /// for a key (shown in BackColorActive); the next key pressed becomes the KeyCode unless a
    /// KeyCodeChanging handler refuses it, in which case the box keeps waiting. The remove button
    /// clears the key to Keys.None.
    /// </summary>
    public class KeySelect : UserControl
    {
        public delegate void KeyCodeChangingEventHandler(KeySelect sender, Keys NewKeyCode, ref bool Cancel);

        /// <summary>Raised before a captured key is taken; setting Cancel refuses the key.</summary>
        public event KeyCodeChangingEventHandler KeyCodeChanging;
        public event EventHandler KeyCodeChanged;

        private Label m_oLabel = new Label();
        private TextBox m_oBox = new TextBox();
        private EditorButton m_oRemove = new EditorButton();
        private Keys m_oKeyCode = Keys.None;
        private long m_lLabelWidth = 100;
        private int m_iBoxWidth = 100;
        private Color m_oBackColorActive = Color.Yellow;
        private bool m_bWaiting;

        public KeySelect()
        {
            m_oLabel.TextAlign = ContentAlignment.MiddleLeft;
            m_oBox.ReadOnly = true;
            m_oBox.BackColor = SystemColors.Window;
            m_oBox.TextAlign = HorizontalAlignment.Center;
            m_oBox.Enter += (s, e) => { SetWaiting(true); m_oBox.SelectionLength = 0; };
            m_oBox.MouseDown += (s, e) => SetWaiting(true);
            m_oBox.Leave += (s, e) => SetWaiting(false);
            // While waiting every key, Tab and the arrows included, goes to the box.
            m_oBox.PreviewKeyDown += (s, e) => { if (m_bWaiting) e.IsInputKey = true; };
            m_oBox.KeyDown += Box_KeyDown;
            m_oRemove.Caption = "X";
            m_oRemove.TabStop = false;
            m_oRemove.Click += (s, e) => CaptureKey(Keys.None);
            Controls.AddRange(new Control[] { m_oLabel, m_oBox, m_oRemove });
            Size = new Size(300, 20);
            LayoutParts();
        }

        public Keys KeyCode
        {
            get { return m_oKeyCode; }
            set
            {
                if (m_oKeyCode == value) return;
                m_oKeyCode = value;
                m_oBox.Text = value == Keys.None ? "" : value.ToString();
                KeyCodeChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        /// <summary>The previous version's option name for this key; not used by the control.</summary>
        public string KeyName { get; set; }

        public string KeyLabel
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

        /// <summary>The box colour while it waits for a key.</summary>
        public Color BackColorActive
        {
            get { return m_oBackColorActive; }
            set { m_oBackColorActive = value; if (m_bWaiting) m_oBox.BackColor = value; }
        }

        public bool RemoveButtonVisible
        {
            get { return m_oRemove.Visible; }
            set { m_oRemove.Visible = value; }
        }

        /// <summary>
        /// Takes a pressed key. Returns false, leaving the key unchanged, when a KeyCodeChanging
        /// handler refuses it.
        /// </summary>
        internal bool CaptureKey(Keys TheKey)
        {
            bool Cancel = false;
            KeyCodeChanging?.Invoke(this, TheKey, ref Cancel);
            if (Cancel) return false;
            KeyCode = TheKey;
            SetWaiting(false);
            return true;
        }

        private void Box_KeyDown(object sender, KeyEventArgs e)
        {
            if (!m_bWaiting) return;
            e.Handled = true;
            e.SuppressKeyPress = true;
            CaptureKey(e.KeyCode);
        }

        private void SetWaiting(bool Waiting)
        {
            m_bWaiting = Waiting;
            m_oBox.BackColor = Waiting ? m_oBackColorActive : SystemColors.Window;
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            LayoutParts();
        }

        private void LayoutParts()
        {
            int x = (int)m_lLabelWidth;
            m_oLabel.SetBounds(0, 0, x, Height);
            m_oLabel.Visible = x > 0;
            m_oBox.SetBounds(x, 0, m_iBoxWidth, Height);
            m_oRemove.SetBounds(x + m_iBoxWidth, 0, Height, Height);
        }
    }
}
