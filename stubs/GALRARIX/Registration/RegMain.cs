// Stand-in for the licence library: it registers nothing and accepts no key, so every program code
// stays unregistered and the program runs as the trial it configures, showing its notices.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Windows.Forms;

namespace GALRARIX.Registration
{
    public class RegMain
    {
        public enum VerifyRegReturn
        {
            Continue,
            Quit
        }

        public enum FeatureStateReturn
        {
            Enable,
            Disable
        }

        public delegate void VerifyRegDuringRunVisibleChangedEventHandler(bool Visible);

        /// <summary>Raised when the during-run notice opens (true) and closes (false).</summary>
        public event VerifyRegDuringRunVisibleChangedEventHandler VerifyRegDuringRunVisibleChanged;

        private const string NOT_REGISTERED = "This copy is not registered.";

        private string m_sProgramName;
        private List<long> m_oProgramCodes = new List<long>();
        private bool m_TrialUnlimited;
        private NoticeContainerCollection m_oUnlicensedNoticeContainers = new NoticeContainerCollection();

        public RegMain(string ProgramName)
        {
            m_sProgramName = ProgramName;
        }

        /// <summary>Icon shown on the notices.</summary>
        public Icon Icon { get; set; }

        public bool HideSerialReg { get; set; }

        public string RegisterNowURL { get; set; } = "";

        /// <summary>The configured program codes, in the order they were added.</summary>
        public IEnumerable<long> ProgramCodes
        {
            get { return m_oProgramCodes; }
        }

        /// <summary>Forms that carry the unlicensed notice while they are in this list.</summary>
        public NoticeContainerCollection UnlicensedNoticeContainers
        {
            get { return m_oUnlicensedNoticeContainers; }
        }

        public void AddLowerProgramCode(long ProgramCode)
        {
            AddProgramCode(ProgramCode);
        }

        /// <summary>A site licence code that also covers LowerProgramCode.</summary>
        public void AddSiteLicenseProgramCode(long SiteLicenseProgramCode, long Level, long LowerProgramCode)
        {
            AddProgramCode(SiteLicenseProgramCode);
            AddProgramCode(LowerProgramCode);
        }

        private void AddProgramCode(long ProgramCode)
        {
            if (!m_oProgramCodes.Contains(ProgramCode))
            {
                m_oProgramCodes.Add(ProgramCode);
            }
        }

        /// <summary>The unregistered copy may run for as long as the user likes, with notices.</summary>
        public void TrialUnlimited()
        {
            m_TrialUnlimited = true;
        }

        /// <summary>Registered for the code: never, in this stand-in.</summary>
        public bool this[long ProgramCode]
        {
            get { return ProgramCodeRegistered(ProgramCode); }
        }

        public bool ProgramCodeRegistered(long ProgramCode)
        {
            return false;
        }

        /// <summary>True means the code is not registered, so its features run unlicensed.</summary>
        public bool ProgramCodeRequiresOverride(long ProgramCode)
        {
            return !ProgramCodeRegistered(ProgramCode);
        }

        /// <summary>
        /// The start-up notice. With the trial the user may continue or quit; without a trial an
        /// unregistered copy can only quit.
        /// </summary>
        public VerifyRegReturn VerifyRegStartUp()
        {
            string Message = NOT_REGISTERED + (m_TrialUnlimited ? " It runs as an unlimited trial." : " It cannot run without registration.");
            using (RegNotice Notice = new RegNotice(this, Message, null, 0, m_TrialUnlimited ? "Continue" : null, "Quit"))
            {
                return Notice.ShowDialog() == DialogResult.OK ? VerifyRegReturn.Continue : VerifyRegReturn.Quit;
            }
        }

        /// <summary>
        /// The during-run notice: lists the unregistered features (strings, or FeatureWithDisable
        /// with a choice to turn each off) and lets the user continue after DelaySeconds.
        /// </summary>
        public void VerifyRegDuringRun(long DelaySeconds, long RunningProgramCode, IEnumerable Features, string Extra = "")
        {
            VerifyRegDuringRunVisibleChanged?.Invoke(true);
            try
            {
                using (RegNotice Notice = new RegNotice(this, NOT_REGISTERED + " " + Extra, Features, (int)DelaySeconds, "Continue", null))
                {
                    Notice.ShowDialog();
                }
            }
            finally
            {
                VerifyRegDuringRunVisibleChanged?.Invoke(false);
            }
        }

        public void ShowPurchaseInfo(IWin32Window owner, FeatureWithDisable[] Features, string Extra)
        {
            using (RegNotice Notice = new RegNotice(this, NOT_REGISTERED + " " + Extra, Features, 0, "Close", null))
            {
                Notice.ShowDialog(owner);
            }
        }

        /// <summary>
        /// Asked before an unregistered feature is switched on: the user may use it unlicensed
        /// (Enable) or leave it off (Disable).
        /// </summary>
        public FeatureStateReturn FeatureEnable(long ProgramCode, ref string FeatureName, IWin32Window owner)
        {
            if (ProgramCodeRegistered(ProgramCode))
            {
                return FeatureStateReturn.Enable;
            }

            string Message = FeatureName + " is not registered in this copy. Use it unlicensed? Its notices will be shown.";
            return MessageBox.Show(owner, Message, m_sProgramName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) == DialogResult.Yes ? FeatureStateReturn.Enable : FeatureStateReturn.Disable;
        }

        /// <summary>Adding a form shows the unlicensed notice on it; removing it takes the notice away.</summary>
        public class NoticeContainerCollection : Collection<Form>
        {
            private Dictionary<Form, Label> m_oNotices = new Dictionary<Form, Label>();

            protected override void InsertItem(int index, Form item)
            {
                base.InsertItem(index, item);
                if (!m_oNotices.ContainsKey(item))
                {
                    // The notice lies over the form's bottom right corner, so the form's own layout keeps its size.
                    Label Notice = new Label { Text = "Unlicensed copy: not registered", AutoSize = true, Padding = new Padding(4, 2, 4, 2), BackColor = Color.DarkRed, ForeColor = Color.White, Anchor = AnchorStyles.Bottom | AnchorStyles.Right };
                    m_oNotices[item] = Notice;
                    item.Controls.Add(Notice);
                    Notice.Location = new Point(item.ClientSize.Width - Notice.Width, item.ClientSize.Height - Notice.Height);
                    Notice.BringToFront();
                }
            }

            protected override void RemoveItem(int index)
            {
                Form Item = this[index];
                base.RemoveItem(index);
                Label Notice;
                if (!Contains(Item) && m_oNotices.TryGetValue(Item, out Notice))
                {
                    m_oNotices.Remove(Item);
                    Item.Controls.Remove(Notice);
                    Notice.Dispose();
                }
            }
        }

        /// <summary>The notice dialog: message, feature list, purchase address and buttons.</summary>
        private class RegNotice : Form
        {
            private Button m_oOk;
            private int m_SecondsLeft;
            private string m_sOkText;
            private Timer m_oDelayTimer;

            public RegNotice(RegMain TheRegMain, string Message, IEnumerable Features, int DelaySeconds, string OkText, string CancelText)
            {
                Text = TheRegMain.m_sProgramName + " - Registration";
                Icon = TheRegMain.Icon;
                ShowIcon = Icon != null;
                FormBorderStyle = FormBorderStyle.FixedDialog;
                MaximizeBox = false;
                MinimizeBox = false;
                StartPosition = FormStartPosition.CenterScreen;
                ClientSize = new Size(420, 250);

                FlowLayoutPanel Buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, FlowDirection = FlowDirection.RightToLeft, Height = 36 };
                if (CancelText != null)
                {
                    Button Cancel = new Button { Text = CancelText, DialogResult = DialogResult.Cancel };
                    Buttons.Controls.Add(Cancel);
                    CancelButton = Cancel;
                }
                if (OkText != null)
                {
                    m_sOkText = OkText;
                    m_oOk = new Button { Text = OkText, DialogResult = DialogResult.OK, Width = 100 };
                    Buttons.Controls.Add(m_oOk);
                    AcceptButton = m_oOk;
                    if (CancelText == null)
                    {
                        CancelButton = m_oOk;
                    }
                }
                if (!TheRegMain.HideSerialReg)
                {
                    Button Register = new Button { Text = "Register...", Width = 90 };
                    Register.Click += Register_Click;
                    Buttons.Controls.Add(Register);
                }

                // Features given as FeatureWithDisable can be ticked to turn them off; names are only listed.
                List<object> Items = new List<object>();
                if (Features != null)
                {
                    foreach (object Feature in Features)
                    {
                        Items.Add(Feature);
                    }
                }
                bool Choices = Items.Exists(Item => Item is FeatureWithDisable);
                ListBox FeatureList = Choices ? new CheckedListBox { CheckOnClick = true } : new ListBox();
                FeatureList.Dock = DockStyle.Fill;
                FeatureList.Items.AddRange(Items.ToArray());
                if (Choices)
                {
                    ((CheckedListBox)FeatureList).ItemCheck += (sender, e) =>
                    {
                        FeatureWithDisable Feature = FeatureList.Items[e.Index] as FeatureWithDisable;
                        if (Feature != null)
                        {
                            Feature.Disabled = e.NewValue == CheckState.Checked;
                        }
                        else
                        {
                            e.NewValue = CheckState.Unchecked;
                        }
                    };
                }

                string Header = Message;
                if (FeatureList.Items.Count > 0)
                {
                    Header += "\r\nUnregistered features in use" + (Choices ? " (tick one to turn it off instead):" : ":");
                }
                if (!string.IsNullOrEmpty(TheRegMain.RegisterNowURL))
                {
                    Header += "\r\nPurchase: " + TheRegMain.RegisterNowURL;
                }
                Label HeaderLabel = new Label { Text = Header, Dock = DockStyle.Top, Height = 70, Padding = new Padding(6) };

                Controls.Add(FeatureList);
                FeatureList.Visible = FeatureList.Items.Count > 0;
                Controls.Add(HeaderLabel);
                Controls.Add(Buttons);

                // The continue button waits out the delay before it can be used.
                m_SecondsLeft = DelaySeconds;
                if (m_oOk != null && m_SecondsLeft > 0)
                {
                    m_oOk.Enabled = false;
                    m_oOk.Text = m_sOkText + " (" + m_SecondsLeft + ")";
                    m_oDelayTimer = new Timer { Interval = 1000 };
                    m_oDelayTimer.Tick += DelayTimer_Tick;
                    m_oDelayTimer.Start();
                    ControlBox = false;
                }
            }

            protected override void OnShown(EventArgs e)
            {
                base.OnShown(e);
                m_oOk?.Focus();
            }

            private void DelayTimer_Tick(object sender, EventArgs e)
            {
                m_SecondsLeft -= 1;
                if (m_SecondsLeft > 0)
                {
                    m_oOk.Text = m_sOkText + " (" + m_SecondsLeft + ")";
                    return;
                }
                m_oDelayTimer.Stop();
                m_oOk.Text = m_sOkText;
                m_oOk.Enabled = true;
                m_oOk.Focus();
                ControlBox = true;
            }

            protected override void OnFormClosing(FormClosingEventArgs e)
            {
                // The user cannot leave the during-run notice before its delay has passed.
                if (m_oOk != null && !m_oOk.Enabled && e.CloseReason == CloseReason.UserClosing)
                {
                    e.Cancel = true;
                }
                base.OnFormClosing(e);
            }

            private void Register_Click(object sender, EventArgs e)
            {
                Microsoft.VisualBasic.Interaction.InputBox("Registration key:", Text);
                MessageBox.Show(this, "The key was not accepted.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            }

            protected override void Dispose(bool disposing)
            {
                if (disposing && m_oDelayTimer != null)
                {
                    m_oDelayTimer.Dispose();
                }
                base.Dispose(disposing);
            }
        }
    }
}
