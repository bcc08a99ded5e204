/*
 * Lets the operator correct the scoreboard's match number, weight, player scores, team scores and
 * period. On load, each number box is paired with a scoreboard controller and filled from it. From
 * then on, every box whose value changes is remembered. OK writes only those boxes back through
 * their paired controllers, using the new match dialog's helpers. While open, the form follows the
 * scoreboard's option changes for captions and team score visibility, and it detaches from the
 * scoreboard when disposed.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using GALRARIX.NumberComponents;
using GALRARIX.Options;

namespace Wrestling_Scoreboard_Standard
{
    /// <summary>
    /// Correction screen: shows the scoreboard's numbers in number boxes and, on OK, writes back
    /// through the scoreboard's controllers the ones the operator changed; Cancel writes nothing.
    /// An empty box clears its value: the values pass through the new match dialog's helpers.
    /// </summary>
    internal partial class frmCorrection : Form
    {
        private const string SCREEN_NAME = "Correction";

        internal NumberSelect nsMatchNumber, nsWeight, nsPeriod, nsLeftPlayerScore, nsRightPlayerScore, nsLeftTeamScore, nsRightTeamScore;
        internal Label lblMatchNumber, lblWeight, lblPeriod, lblLeftPlayerScore, lblRightPlayerScore, lblLeftTeamScore, lblRightTeamScore;
        internal Button btnOk, btnCancel;
        private TableLayoutPanel TableLayoutPanel1;
        private WrestlingScoreboardStandard m_oScoreboard;
        /// <summary>
        /// Pairs each number box with the controller it is loaded from and written back to. It is
        /// built in Load, so the OK handler depends on Load having run first.
        /// </summary>
        private Dictionary<NumberSelect, NumberContainer.ExternalController> m_oNumbers;
        /// <summary>
        /// Being a set, a box changed several times is listed once and written back once.
        /// </summary>
        private readonly HashSet<NumberSelect> m_oChanged = new HashSet<NumberSelect>();

        public frmCorrection()
        {
            Disposed += frmCorrection_Disposed;
            FormClosed += frmCorrection_FormClosed;
            Load += frmCorrection_Load;
            InitializeComponent();
        }

        /// <summary>Rows of a caption over a number box (ranges as the scoreboard's numbers), then OK and Cancel.</summary>
        private void InitializeComponent()
        {
            TableLayoutPanel1 = new TableLayoutPanel();
            TableLayoutPanel1.SuspendLayout();
            SuspendLayout();
            TableLayoutPanel1.AutoSize = true;
            TableLayoutPanel1.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            TableLayoutPanel1.ColumnCount = 2;
            TableLayoutPanel1.Padding = new Padding(20);
            TableLayoutPanel1.Dock = DockStyle.Fill;
            AddRow(out lblMatchNumber, out nsMatchNumber, 0, 9999, 0, 0);
            AddRow(out lblWeight, out nsWeight, 0, 999, 1, 0);
            AddRow(out lblLeftPlayerScore, out nsLeftPlayerScore, 0, 99, 0, 2);
            AddRow(out lblRightPlayerScore, out nsRightPlayerScore, 0, 99, 1, 2);
            AddRow(out lblLeftTeamScore, out nsLeftTeamScore, 0, 199, 0, 4);
            AddRow(out lblRightTeamScore, out nsRightTeamScore, 0, 199, 1, 4);
            AddRow(out lblPeriod, out nsPeriod, 1, 9, 0, 6);
            btnOk = new Button { Text = "OK", DialogResult = DialogResult.OK, Size = new System.Drawing.Size(85, 23), Anchor = AnchorStyles.Right };
            btnCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Size = new System.Drawing.Size(85, 23), Anchor = AnchorStyles.Left };
            btnOk.Click += btnOk_Click;
            btnCancel.Click += btnCancel_Click;
            TableLayoutPanel1.Controls.Add(btnOk, 0, 8);
            TableLayoutPanel1.Controls.Add(btnCancel, 1, 8);
            AcceptButton = btnOk;
            CancelButton = btnCancel;
            AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            AutoSize = true;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;
            Controls.Add(TableLayoutPanel1);
            FormBorderStyle = FormBorderStyle.FixedSingle;
            MaximizeBox = false;
            MinimizeBox = false;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Text = SCREEN_NAME;
            TableLayoutPanel1.ResumeLayout(false);
            TableLayoutPanel1.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }

        /// <summary>Adds a caption at Column, Row and its number box (which may be left empty) under it.</summary>
        private void AddRow(out Label TheLabel, out NumberSelect TheNumberSelect, int Minimum, int Maximum, int Column, int Row)
        {
            // With UseMnemonic off, an ampersand in option text is shown as written rather than
            // turned into an access key.
            TheLabel = new Label { AutoSize = true, UseMnemonic = false, Margin = new Padding(0, 10, 20, 0),
                Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline) };
            TheNumberSelect = new NumberSelect { AutoSize = true, CanClear = true, ShowClearButton = true, ButtonWidthAutoSize = true,
                DecimalPlaces = 0, Minimum = Minimum, Maximum = Maximum, BoxWidth = 50, Margin = new Padding(0, 0, 20, 10) };
            TableLayoutPanel1.Controls.Add(TheLabel, Column, Row);
            // Captions sit on even rows and their boxes on the next odd row. For example, Row 6
            // puts the period caption in row 6 and its box in row 7, which leaves row 8 free for
            // the buttons.
            TableLayoutPanel1.Controls.Add(TheNumberSelect, Column, Row + 1);
        }

        public WrestlingScoreboardStandard Scoreboard
        {
            get
            {
                return m_oScoreboard;
            }
            set
            {
                // The handler moves from the old scoreboard to the new one, so only the current
                // scoreboard updates this form. A null value leaves nothing subscribed.
                if (m_oScoreboard != null)
                {
                    m_oScoreboard.OptionsChanged -= m_oScoreboard_OptionsChanged;
                }

                m_oScoreboard = value;
                if (m_oScoreboard != null)
                {
                    m_oScoreboard.OptionsChanged += m_oScoreboard_OptionsChanged;
                }
            }
        }

        /// <summary>Loads the current numbers, then notes each box the operator changes.</summary>
        private void frmCorrection_Load(object sender, EventArgs e)
        {
            // Reads m_oScoreboard directly, so Scoreboard has to be assigned before the form is
            // shown.
            m_oNumbers = new Dictionary<NumberSelect, NumberContainer.ExternalController>
            {
                { nsMatchNumber, m_oScoreboard.MatchNumberController }, { nsWeight, m_oScoreboard.WeightController },
                { nsLeftPlayerScore, m_oScoreboard.Team1PlayerScoreController }, { nsRightPlayerScore, m_oScoreboard.Team2PlayerScoreController },
                { nsLeftTeamScore, m_oScoreboard.Team1TeamScoreController }, { nsRightTeamScore, m_oScoreboard.Team2TeamScoreController },
                { nsPeriod, m_oScoreboard.PeriodController }
            };
            foreach (KeyValuePair<NumberSelect, NumberContainer.ExternalController> Number in m_oNumbers)
            {
                frmNewMatch.NumberContainerControllerToNumberSelect(Number.Value, Number.Key);
                // Subscribing only after the value is loaded keeps the loading itself from marking
                // every box as changed.
                Number.Key.ValueChanged += (s, ev) => m_oChanged.Add((NumberSelect)s);
            }

            ApplyOptions();
        }

        /// <summary>Captions follow the options; the team scores are shown only when team scores are used.</summary>
        private void ApplyOptions()
        {
            ScoreboardOptions TheOptions = m_oScoreboard.Options;
            lblMatchNumber.Text = TheOptions.TextMatchNumber.Value;
            lblWeight.Text = TheOptions.TextWeight.Value;
            lblPeriod.Text = TheOptions.TextPeriod.Value;
            lblLeftPlayerScore.Text = TheOptions.TextTeam1Player.Value;
            lblRightPlayerScore.Text = TheOptions.TextTeam2Player.Value;
            lblLeftTeamScore.Text = TheOptions.Team1.Name.Value;
            lblRightTeamScore.Text = TheOptions.Team2.Name.Value;
            foreach (Control TheControl in new Control[] { lblLeftTeamScore, nsLeftTeamScore, lblRightTeamScore, nsRightTeamScore })
            {
                // One option drives all four team score controls together; hidden boxes still keep
                // their loaded values.
                TheControl.Visible = TheOptions.UseTeamScores.Value;
            }
        }

        private void m_oScoreboard_OptionsChanged(WrestlingScoreboardStandard sender)
        {
            ApplyOptions();
        }

        /// <summary>Only the changed numbers are written, so a value changed elsewhere meanwhile is kept.</summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            foreach (NumberSelect Changed in m_oChanged)
            {
                // Each changed box is a key here, because only boxes in m_oNumbers received the
                // ValueChanged handler.
                frmNewMatch.SetForNumberSelect(m_oNumbers[Changed], Changed);
            }

            Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void frmCorrection_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Options are saved on every close, whether the form ends with OK or Cancel.
            if (m_oScoreboard is object)
            {
                m_oScoreboard.InteractiveOptionsSave();
            }
        }

        private void frmCorrection_Disposed(object sender, EventArgs e)
        {
            // Going through the property unsubscribes OptionsChanged, so the scoreboard stops
            // calling into a disposed form.
            Scoreboard = null;
        }
    }
}
