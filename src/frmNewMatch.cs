/*
 * Dialog that collects the settings for a new wrestling match (match number, weight, both wrestler
 * names and, when team scoring is on, per-team options) and pushes them into a
 * WrestlingScoreboardStandard. The caller assigns Scoreboard, which hooks the scoreboard's
 * OptionsChanged event and shows or hides the team panels and reset checkbox according to
 * UseTeamScores. Each button property attaches its Click handler when a control is assigned, so
 * InitializeComponent wires the buttons as it creates them. Set writes every field into the
 * scoreboard, saves and applies the options, starts the match and closes. Closing by any route
 * asks the scoreboard to save options interactively, and disposal clears the scoreboard reference,
 * which detaches the event handler.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using GALRARIX.NumberComponents;
using GALRARIX.Options;
using GALRARIX.OptionsModularUI;
using Microsoft.VisualBasic;

namespace Wrestling_Scoreboard_Standard
{
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    internal partial class frmNewMatch : System.Windows.Forms.Form
    {
        /// <summary>
        /// Component container released by Dispose when it is non-null.
        /// </summary>
        private global::System.ComponentModel.IContainer components;

        /// <summary>
        /// Button that commits the dialog; it is also the form's AcceptButton, so Enter triggers
        /// the same btnSet_Click path.
        /// </summary>
        internal virtual global::System.Windows.Forms.Button btnSet
        {
            get
            {
                return _btnSet;
            }
            // Synchronized locks on this form instance, so two assignments cannot interleave the
            // detach-old and attach-new steps and leave a handler on the wrong button.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Detach from the button being replaced first, so a discarded control no longer
                // raises Click into this form and the handler is never attached twice.
                if (_btnSet != null)
                {
                    _btnSet.Click -= btnSet_Click;
                }

                _btnSet = value;
                // Assigning null leaves no button wired; a non-null button gets exactly one
                // subscription to btnSet_Click.
                if (_btnSet != null)
                {
                    _btnSet.Click += btnSet_Click;
                }
            }
        }

        private global::System.Windows.Forms.Button _btnSet;

        /// <summary>
        /// Cancel button, also the form's CancelButton, so Escape and this button both end in
        /// btnCancel_Click; its setter follows the same detach-then-attach rule as btnSet.
        /// </summary>
        internal virtual global::System.Windows.Forms.Button btnCancel
        {
            get
            {
                return _btnCancel;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnCancel != null)
                {
                    _btnCancel.Click -= btnCancel_Click;
                }

                _btnCancel = value;
                if (_btnCancel != null)
                {
                    _btnCancel.Click += btnCancel_Click;
                }
            }
        }

        private global::System.Windows.Forms.Button _btnCancel;

        /// <summary>
        /// Weight entry; its designer range is 0 to 999 whole numbers, and btnSet_Click reads it
        /// through SetForNumberSelect. No event is wired, so the setter only stores the control.
        /// </summary>
        internal virtual global::GALRARIX.Options.NumberSelect nsWeight
        {
            get
            {
                return _nsWeight;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _nsWeight = value;
            }
        }

        private global::GALRARIX.Options.NumberSelect _nsWeight;

        /// <summary>
        /// Match number entry, range 0 to 9999 whole numbers, read the same way as nsWeight when
        /// Set is clicked.
        /// </summary>
        internal virtual global::GALRARIX.Options.NumberSelect nsMatchNumber
        {
            get
            {
                return _nsMatchNumber;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _nsMatchNumber = value;
            }
        }

        private global::GALRARIX.Options.NumberSelect _nsMatchNumber;

        internal virtual global::System.Windows.Forms.Label lblWeight
        {
            get
            {
                return _lblWeight;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblWeight = value;
            }
        }

        private global::System.Windows.Forms.Label _lblWeight;

        internal virtual global::System.Windows.Forms.Label lblMatchNumber
        {
            get
            {
                return _lblMatchNumber;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblMatchNumber = value;
            }
        }

        private global::System.Windows.Forms.Label _lblMatchNumber;

        /// <summary>
        /// Team 1 wrestler name, limited to 20 characters; its text is copied as-is into
        /// Options.TextTeam1Player on Set, including an empty string.
        /// </summary>
        internal virtual global::System.Windows.Forms.TextBox txtLeftPlayerName
        {
            get
            {
                return _txtLeftPlayerName;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtLeftPlayerName = value;
            }
        }

        private global::System.Windows.Forms.TextBox _txtLeftPlayerName;

        /// <summary>
        /// Team 2 wrestler name, limited to 20 characters and copied into Options.TextTeam2Player
        /// on Set.
        /// </summary>
        internal virtual global::System.Windows.Forms.TextBox txtRightPlayerName
        {
            get
            {
                return _txtRightPlayerName;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _txtRightPlayerName = value;
            }
        }

        private global::System.Windows.Forms.TextBox _txtRightPlayerName;

        internal virtual global::System.Windows.Forms.Label lblLeftPlayerName
        {
            get
            {
                return _lblLeftPlayerName;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblLeftPlayerName = value;
            }
        }

        private global::System.Windows.Forms.Label _lblLeftPlayerName;

        internal virtual global::System.Windows.Forms.Label lblRightPlayerName
        {
            get
            {
                return _lblRightPlayerName;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblRightPlayerName = value;
            }
        }

        private global::System.Windows.Forms.Label _lblRightPlayerName;

        /// <summary>
        /// Import and export buttons for each team are wired to the UIHelper calls below; their
        /// setters use the same detach-then-attach pattern as btnSet.
        /// </summary>
        internal virtual global::System.Windows.Forms.Button btnTeam2Import
        {
            get
            {
                return _btnTeam2Import;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnTeam2Import != null)
                {
                    _btnTeam2Import.Click -= btnTeam2Import_Click;
                }

                _btnTeam2Import = value;
                if (_btnTeam2Import != null)
                {
                    _btnTeam2Import.Click += btnTeam2Import_Click;
                }
            }
        }

        private global::System.Windows.Forms.Button _btnTeam2Import;

        internal virtual global::System.Windows.Forms.Button btnTeam2Export
        {
            get
            {
                return _btnTeam2Export;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnTeam2Export != null)
                {
                    _btnTeam2Export.Click -= btnTeam2Export_Click;
                }

                _btnTeam2Export = value;
                if (_btnTeam2Export != null)
                {
                    _btnTeam2Export.Click += btnTeam2Export_Click;
                }
            }
        }

        private global::System.Windows.Forms.Button _btnTeam2Export;

        /// <summary>
        /// Group box holding the team 2 logo picker; the designer creates it hidden.
        /// </summary>
        internal virtual global::System.Windows.Forms.GroupBox gbTeam2
        {
            get
            {
                return _gbTeam2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _gbTeam2 = value;
            }
        }

        private global::System.Windows.Forms.GroupBox _gbTeam2;

        /// <summary>
        /// Team name editors are limited to 24 characters.
        /// </summary>
        internal virtual global::GALRARIX.Options.TextSelect tsTeamNameTeam2
        {
            get
            {
                return _tsTeamNameTeam2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _tsTeamNameTeam2 = value;
            }
        }

        private global::GALRARIX.Options.TextSelect _tsTeamNameTeam2;

        internal virtual global::GALRARIX.Options.PictureSelect psTeamLogoTeam2
        {
            get
            {
                return _psTeamLogoTeam2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _psTeamLogoTeam2 = value;
            }
        }

        private global::GALRARIX.Options.PictureSelect _psTeamLogoTeam2;

        internal virtual global::System.Windows.Forms.Button btnTeam1Import
        {
            get
            {
                return _btnTeam1Import;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnTeam1Import != null)
                {
                    _btnTeam1Import.Click -= btnTeam1Import_Click;
                }

                _btnTeam1Import = value;
                if (_btnTeam1Import != null)
                {
                    _btnTeam1Import.Click += btnTeam1Import_Click;
                }
            }
        }

        private global::System.Windows.Forms.Button _btnTeam1Import;

        internal virtual global::System.Windows.Forms.Button btnTeam1Export
        {
            get
            {
                return _btnTeam1Export;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnTeam1Export != null)
                {
                    _btnTeam1Export.Click -= btnTeam1Export_Click;
                }

                _btnTeam1Export = value;
                if (_btnTeam1Export != null)
                {
                    _btnTeam1Export.Click += btnTeam1Export_Click;
                }
            }
        }

        private global::System.Windows.Forms.Button _btnTeam1Export;

        internal virtual global::System.Windows.Forms.GroupBox gbTeam1
        {
            get
            {
                return _gbTeam1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _gbTeam1 = value;
            }
        }

        private global::System.Windows.Forms.GroupBox _gbTeam1;

        internal virtual global::GALRARIX.Options.TextSelect tsTeamNameTeam1
        {
            get
            {
                return _tsTeamNameTeam1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _tsTeamNameTeam1 = value;
            }
        }

        private global::GALRARIX.Options.TextSelect _tsTeamNameTeam1;

        internal virtual global::GALRARIX.Options.PictureSelect psTeamLogoTeam1
        {
            get
            {
                return _psTeamLogoTeam1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _psTeamLogoTeam1 = value;
            }
        }

        private global::GALRARIX.Options.PictureSelect _psTeamLogoTeam1;

        /// <summary>
        /// When checked at Set time, btnSet_Click starts the match with NewMatchWithTeamReset
        /// instead of NewMatch; it is hidden along with the team panels when team scores are off.
        /// </summary>
        internal virtual global::System.Windows.Forms.CheckBox chkResetTeams
        {
            get
            {
                return _chkResetTeams;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chkResetTeams = value;
            }
        }

        private global::System.Windows.Forms.CheckBox _chkResetTeams;

        /// <summary>
        /// Three-column grid: match number and team 1 on the left, weight and team 2 in column 2,
        /// an 80-pixel spacer column between, and the button row spanning all three columns.
        /// </summary>
        internal virtual global::System.Windows.Forms.TableLayoutPanel TableLayoutPanel1
        {
            get
            {
                return _TableLayoutPanel1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _TableLayoutPanel1 = value;
            }
        }

        private global::System.Windows.Forms.TableLayoutPanel _TableLayoutPanel1;

        internal virtual global::System.Windows.Forms.Panel pnlMatchNumber
        {
            get
            {
                return _pnlMatchNumber;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _pnlMatchNumber = value;
            }
        }

        private global::System.Windows.Forms.Panel _pnlMatchNumber;

        internal virtual global::System.Windows.Forms.Panel pnlWeight
        {
            get
            {
                return _pnlWeight;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _pnlWeight = value;
            }
        }

        private global::System.Windows.Forms.Panel _pnlWeight;

        internal virtual global::System.Windows.Forms.Panel pnlLeftPlayerName
        {
            get
            {
                return _pnlLeftPlayerName;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _pnlLeftPlayerName = value;
            }
        }

        private global::System.Windows.Forms.Panel _pnlLeftPlayerName;

        internal virtual global::System.Windows.Forms.Panel pnlRightPlayerName
        {
            get
            {
                return _pnlRightPlayerName;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _pnlRightPlayerName = value;
            }
        }

        private global::System.Windows.Forms.Panel _pnlRightPlayerName;

        /// <summary>
        /// pnlTeam1 and pnlTeam2 are shown or hidden as a whole by the Scoreboard setter.
        /// </summary>
        internal virtual global::System.Windows.Forms.Panel pnlTeam1
        {
            get
            {
                return _pnlTeam1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _pnlTeam1 = value;
            }
        }

        private global::System.Windows.Forms.Panel _pnlTeam1;

        internal virtual global::System.Windows.Forms.Panel pnlTeam2
        {
            get
            {
                return _pnlTeam2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _pnlTeam2 = value;
            }
        }

        private global::System.Windows.Forms.Panel _pnlTeam2;

        internal virtual global::System.Windows.Forms.Panel pnlButtons
        {
            get
            {
                return _pnlButtons;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _pnlButtons = value;
            }
        }

        private global::System.Windows.Forms.Panel _pnlButtons;

        internal virtual global::System.Windows.Forms.Label lblTeamNameTeam1
        {
            get
            {
                return _lblTeamNameTeam1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblTeamNameTeam1 = value;
            }
        }

        private global::System.Windows.Forms.Label _lblTeamNameTeam1;

        internal virtual global::System.Windows.Forms.Label lblTeamNameTeam2
        {
            get
            {
                return _lblTeamNameTeam2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblTeamNameTeam2 = value;
            }
        }

        private global::System.Windows.Forms.Label _lblTeamNameTeam2;
        /// <summary>
        /// Used both as the window title and as the Set button's caption.
        /// </summary>
        private const string SCREEN_NAME = "New Match";

        /// <summary>
        /// Event handlers and the per-team option buffers are created before InitializeComponent,
        /// so the buffers already exist when any team button can be clicked.
        /// </summary>
        public frmNewMatch()
        {
            Disposed += new EventHandler(frmNewMatch_Disposed);
            FormClosed += new FormClosedEventHandler(frmNewMatch_FormClosed);
            Load += new EventHandler(frmNewMatch_Load);
            // Each dialog gets its own team option objects; import writes into them and Set copies
            // them into the scoreboard, so Cancel discards any imported team data.
            m_oTeam1Options = new TeamOptions();
            m_oTeam2Options = new TeamOptions();
            m_oOtherBindings = new GenericBindingList<object>();
            InitializeComponent();
        }

        /// <summary>
        /// The finally block makes sure the base Form cleanup runs even if disposing the component
        /// container throws.
        /// </summary>
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Builds every control, sets its layout and defaults, and assigns it through the
        /// properties above, which is where the button Click handlers get attached. Layout is
        /// suspended for the whole build and resumed at the end so the grid lays out once.
        /// </summary>
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            btnSet = new System.Windows.Forms.Button();
            btnCancel = new System.Windows.Forms.Button();
            nsWeight = new NumberSelect();
            nsMatchNumber = new NumberSelect();
            lblWeight = new System.Windows.Forms.Label();
            lblMatchNumber = new System.Windows.Forms.Label();
            txtLeftPlayerName = new System.Windows.Forms.TextBox();
            txtRightPlayerName = new System.Windows.Forms.TextBox();
            lblLeftPlayerName = new System.Windows.Forms.Label();
            lblRightPlayerName = new System.Windows.Forms.Label();
            btnTeam2Import = new System.Windows.Forms.Button();
            btnTeam2Export = new System.Windows.Forms.Button();
            gbTeam2 = new System.Windows.Forms.GroupBox();
            tsTeamNameTeam2 = new TextSelect();
            psTeamLogoTeam2 = new PictureSelect();
            btnTeam1Import = new System.Windows.Forms.Button();
            btnTeam1Export = new System.Windows.Forms.Button();
            gbTeam1 = new System.Windows.Forms.GroupBox();
            tsTeamNameTeam1 = new TextSelect();
            psTeamLogoTeam1 = new PictureSelect();
            chkResetTeams = new System.Windows.Forms.CheckBox();
            TableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            pnlWeight = new System.Windows.Forms.Panel();
            pnlLeftPlayerName = new System.Windows.Forms.Panel();
            pnlRightPlayerName = new System.Windows.Forms.Panel();
            pnlTeam1 = new System.Windows.Forms.Panel();
            pnlMatchNumber = new System.Windows.Forms.Panel();
            pnlTeam2 = new System.Windows.Forms.Panel();
            pnlButtons = new System.Windows.Forms.Panel();
            lblTeamNameTeam1 = new System.Windows.Forms.Label();
            lblTeamNameTeam2 = new System.Windows.Forms.Label();
            ((ISupportInitialize)nsWeight).BeginInit();
            ((ISupportInitialize)nsMatchNumber).BeginInit();
            gbTeam2.SuspendLayout();
            gbTeam1.SuspendLayout();
            TableLayoutPanel1.SuspendLayout();
            pnlWeight.SuspendLayout();
            pnlLeftPlayerName.SuspendLayout();
            pnlRightPlayerName.SuspendLayout();
            pnlTeam1.SuspendLayout();
            pnlMatchNumber.SuspendLayout();
            pnlTeam2.SuspendLayout();
            pnlButtons.SuspendLayout();
            SuspendLayout();
            // 
            // btnSet
            // 
            btnSet.BackColor = System.Drawing.Color.Transparent;
            btnSet.Location = new System.Drawing.Point(120, 0);
            btnSet.Margin = new System.Windows.Forms.Padding(0);
            btnSet.Name = "btnSet";
            btnSet.Size = new System.Drawing.Size(85, 23);
            btnSet.TabIndex = 1;
            btnSet.Text = SCREEN_NAME;
            btnSet.UseVisualStyleBackColor = false;
            // 
            // btnCancel
            // 
            btnCancel.BackColor = System.Drawing.Color.Transparent;
            btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            btnCancel.Location = new System.Drawing.Point(211, 0);
            btnCancel.Margin = new System.Windows.Forms.Padding(0);
            btnCancel.Name = "btnCancel";
            btnCancel.Size = new System.Drawing.Size(85, 23);
            btnCancel.TabIndex = 2;
            btnCancel.Text = "Cancel";
            btnCancel.UseVisualStyleBackColor = false;
            // 
            // nsWeight
            // 
            nsWeight.AccessibleDescription = "";
            nsWeight.AutoSize = true;
            nsWeight.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            nsWeight.BoxFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f);
            nsWeight.BoxWidth = 45;
            nsWeight.ButtonWidth = 20;
            nsWeight.ButtonWidthAutoSize = true;
            nsWeight.CanClear = true;
            nsWeight.DecimalPlaces = 0;
            nsWeight.Increment = new decimal(new int[] { 1, 0, 0, 0 });
            nsWeight.InterceptArrowKeys = true;
            nsWeight.IsEmpty = false;
            nsWeight.Location = new System.Drawing.Point(0, 18);
            nsWeight.Margin = new System.Windows.Forms.Padding(0, 0, 0, 60);
            nsWeight.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nsWeight.Minimum = new decimal(new int[] { 0, 0, 0, 0 });
            nsWeight.Name = "nsWeight";
            nsWeight.ReadOnly = false;
            nsWeight.ShowClearButton = true;
            nsWeight.Size = new System.Drawing.Size(105, 20);
            nsWeight.TabIndex = 1;
            nsWeight.TextAlign = HorizontalAlignment.Right;
            nsWeight.Value = new decimal(new int[] { 0, 0, 0, 0 });
            nsWeight.ValueString = "0";
            // 
            // nsMatchNumber
            // 
            nsMatchNumber.AutoSize = true;
            nsMatchNumber.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            nsMatchNumber.BoxFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f);
            nsMatchNumber.BoxWidth = 50;
            nsMatchNumber.ButtonWidth = 20;
            nsMatchNumber.ButtonWidthAutoSize = true;
            nsMatchNumber.CanClear = true;
            nsMatchNumber.DecimalPlaces = 0;
            nsMatchNumber.Increment = new decimal(new int[] { 1, 0, 0, 0 });
            nsMatchNumber.InterceptArrowKeys = true;
            nsMatchNumber.IsEmpty = false;
            nsMatchNumber.Location = new System.Drawing.Point(0, 18);
            nsMatchNumber.Margin = new System.Windows.Forms.Padding(0, 0, 0, 60);
            nsMatchNumber.Maximum = new decimal(new int[] { 9999, 0, 0, 0 });
            nsMatchNumber.Minimum = new decimal(new int[] { 0, 0, 0, 0 });
            nsMatchNumber.Name = "nsMatchNumber";
            nsMatchNumber.ReadOnly = false;
            nsMatchNumber.ShowClearButton = true;
            nsMatchNumber.Size = new System.Drawing.Size(110, 20);
            nsMatchNumber.TabIndex = 1;
            nsMatchNumber.TextAlign = HorizontalAlignment.Right;
            nsMatchNumber.Value = new decimal(new int[] { 0, 0, 0, 0 });
            nsMatchNumber.ValueString = "0";
            // 
            // lblWeight
            // 
            lblWeight.AutoEllipsis = true;
            lblWeight.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline);
            lblWeight.Location = new System.Drawing.Point(0, 0);
            lblWeight.Margin = new System.Windows.Forms.Padding(0);
            lblWeight.Name = "lblWeight";
            lblWeight.Size = new System.Drawing.Size(176, 18);
            lblWeight.TabIndex = 0;
            lblWeight.Text = "WEIGHT";
            lblWeight.UseMnemonic = false;
            // 
            // lblMatchNumber
            // 
            lblMatchNumber.AutoEllipsis = true;
            lblMatchNumber.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline);
            lblMatchNumber.Location = new System.Drawing.Point(0, 0);
            lblMatchNumber.Margin = new System.Windows.Forms.Padding(0);
            lblMatchNumber.Name = "lblMatchNumber";
            lblMatchNumber.Size = new System.Drawing.Size(176, 18);
            lblMatchNumber.TabIndex = 0;
            lblMatchNumber.Text = "MATCH";
            lblMatchNumber.UseMnemonic = false;
            // 
            // txtLeftPlayerName
            // 
            txtLeftPlayerName.Location = new System.Drawing.Point(0, 18);
            txtLeftPlayerName.Margin = new System.Windows.Forms.Padding(0, 0, 0, 60);
            txtLeftPlayerName.MaxLength = 20;
            txtLeftPlayerName.Name = "txtLeftPlayerName";
            txtLeftPlayerName.Size = new System.Drawing.Size(197, 20);
            txtLeftPlayerName.TabIndex = 1;
            // 
            // txtRightPlayerName
            // 
            txtRightPlayerName.Location = new System.Drawing.Point(0, 18);
            txtRightPlayerName.Margin = new System.Windows.Forms.Padding(0, 0, 0, 60);
            txtRightPlayerName.MaxLength = 20;
            txtRightPlayerName.Name = "txtRightPlayerName";
            txtRightPlayerName.Size = new System.Drawing.Size(197, 20);
            txtRightPlayerName.TabIndex = 1;
            // 
            // lblLeftPlayerName
            // 
            lblLeftPlayerName.AutoEllipsis = true;
            lblLeftPlayerName.AutoSize = true;
            lblLeftPlayerName.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline);
            lblLeftPlayerName.Location = new System.Drawing.Point(0, 0);
            lblLeftPlayerName.Margin = new System.Windows.Forms.Padding(0);
            lblLeftPlayerName.Name = "lblLeftPlayerName";
            lblLeftPlayerName.Size = new System.Drawing.Size(164, 13);
            lblLeftPlayerName.TabIndex = 0;
            lblLeftPlayerName.Text = "TEAM 1 WRESTLER NAME";
            lblLeftPlayerName.UseMnemonic = false;
            // 
            // lblRightPlayerName
            // 
            lblRightPlayerName.AutoEllipsis = true;
            lblRightPlayerName.AutoSize = true;
            lblRightPlayerName.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline);
            lblRightPlayerName.Location = new System.Drawing.Point(0, 0);
            lblRightPlayerName.Margin = new System.Windows.Forms.Padding(0);
            lblRightPlayerName.Name = "lblRightPlayerName";
            lblRightPlayerName.Size = new System.Drawing.Size(164, 13);
            lblRightPlayerName.TabIndex = 0;
            lblRightPlayerName.Text = "TEAM 2 WRESTLER NAME";
            lblRightPlayerName.UseMnemonic = false;
            // 
            // btnTeam2Import
            // 
            btnTeam2Import.Location = new System.Drawing.Point(149, 46);
            btnTeam2Import.Name = "btnTeam2Import";
            btnTeam2Import.Size = new System.Drawing.Size(56, 23);
            btnTeam2Import.TabIndex = 2;
            btnTeam2Import.Text = "Import";
            btnTeam2Import.UseVisualStyleBackColor = true;
            btnTeam2Import.Visible = false;
            // 
            // btnTeam2Export
            // 
            btnTeam2Export.Location = new System.Drawing.Point(88, 46);
            btnTeam2Export.Name = "btnTeam2Export";
            btnTeam2Export.Size = new System.Drawing.Size(56, 23);
            btnTeam2Export.TabIndex = 1;
            btnTeam2Export.Text = "Export";
            btnTeam2Export.UseVisualStyleBackColor = true;
            btnTeam2Export.Visible = false;
            // 
            // gbTeam2
            // 
            gbTeam2.Controls.Add(psTeamLogoTeam2);
            gbTeam2.Location = new System.Drawing.Point(0, 51);
            gbTeam2.Margin = new System.Windows.Forms.Padding(0, 0, 0, 60);
            gbTeam2.Name = "gbTeam2";
            gbTeam2.Size = new System.Drawing.Size(222, 69);
            gbTeam2.TabIndex = 0;
            gbTeam2.TabStop = false;
            gbTeam2.Text = "Team 2:";
            gbTeam2.Visible = false;
            // 
            // tsTeamNameTeam2
            // 
            tsTeamNameTeam2.AutoValidate = AutoValidate.EnablePreventFocusChange;
            tsTeamNameTeam2.BackColor = System.Drawing.Color.Transparent;
            tsTeamNameTeam2.BoxFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f);
            tsTeamNameTeam2.BoxWidth = 0xC5L;
            tsTeamNameTeam2.LabelFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold);
            tsTeamNameTeam2.LabelWidth = 0L;
            tsTeamNameTeam2.Location = new System.Drawing.Point(0, 18);
            tsTeamNameTeam2.Margin = new System.Windows.Forms.Padding(0, 0, 0, 60);
            tsTeamNameTeam2.MaxLength = 24;
            tsTeamNameTeam2.Name = "tsTeamNameTeam2";
            tsTeamNameTeam2.SelectionLength = 0;
            tsTeamNameTeam2.SelectionStart = 0;
            tsTeamNameTeam2.Size = new System.Drawing.Size(197, 20);
            tsTeamNameTeam2.TabIndex = 1;
            tsTeamNameTeam2.Text = null;
            tsTeamNameTeam2.TextLabel = "";
            tsTeamNameTeam2.UseSystemPasswordChar = false;
            // 
            // psTeamLogoTeam2
            // 
            psTeamLogoTeam2.BackColor = System.Drawing.Color.Transparent;
            psTeamLogoTeam2.ButtonFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f);
            psTeamLogoTeam2.ChangeButtonText = "Change";
            psTeamLogoTeam2.ClearButtonText = "Clear";
            psTeamLogoTeam2.LabelFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold);
            psTeamLogoTeam2.Location = new System.Drawing.Point(17, 58);
            psTeamLogoTeam2.Name = "psTeamLogoTeam2";
            psTeamLogoTeam2.Picture = null;
            psTeamLogoTeam2.PictureLabel = "Logo:";
            psTeamLogoTeam2.PictureSize = new System.Drawing.Size(125, 125);
            psTeamLogoTeam2.Size = new System.Drawing.Size(188, 141);
            psTeamLogoTeam2.TabIndex = 1;
            psTeamLogoTeam2.Visible = false;
            // 
            // btnTeam1Import
            // 
            btnTeam1Import.Location = new System.Drawing.Point(149, 46);
            btnTeam1Import.Name = "btnTeam1Import";
            btnTeam1Import.Size = new System.Drawing.Size(56, 23);
            btnTeam1Import.TabIndex = 2;
            btnTeam1Import.Text = "Import";
            btnTeam1Import.UseVisualStyleBackColor = true;
            btnTeam1Import.Visible = false;
            // 
            // btnTeam1Export
            // 
            btnTeam1Export.Location = new System.Drawing.Point(88, 46);
            btnTeam1Export.Name = "btnTeam1Export";
            btnTeam1Export.Size = new System.Drawing.Size(56, 23);
            btnTeam1Export.TabIndex = 1;
            btnTeam1Export.Text = "Export";
            btnTeam1Export.UseVisualStyleBackColor = true;
            btnTeam1Export.Visible = false;
            // 
            // gbTeam1
            // 
            gbTeam1.Controls.Add(psTeamLogoTeam1);
            gbTeam1.Location = new System.Drawing.Point(0, 51);
            gbTeam1.Margin = new System.Windows.Forms.Padding(0, 0, 0, 60);
            gbTeam1.Name = "gbTeam1";
            gbTeam1.Size = new System.Drawing.Size(222, 69);
            gbTeam1.TabIndex = 0;
            gbTeam1.TabStop = false;
            gbTeam1.Text = "Team 1:";
            gbTeam1.Visible = false;
            // 
            // tsTeamNameTeam1
            // 
            tsTeamNameTeam1.AutoValidate = AutoValidate.EnablePreventFocusChange;
            tsTeamNameTeam1.BackColor = System.Drawing.Color.Transparent;
            tsTeamNameTeam1.BoxFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f);
            tsTeamNameTeam1.BoxWidth = 0xC5L;
            tsTeamNameTeam1.LabelFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold);
            tsTeamNameTeam1.LabelWidth = 0L;
            tsTeamNameTeam1.Location = new System.Drawing.Point(0, 18);
            tsTeamNameTeam1.Margin = new System.Windows.Forms.Padding(0, 0, 0, 60);
            tsTeamNameTeam1.MaxLength = 24;
            tsTeamNameTeam1.Name = "tsTeamNameTeam1";
            tsTeamNameTeam1.SelectionLength = 0;
            tsTeamNameTeam1.SelectionStart = 0;
            tsTeamNameTeam1.Size = new System.Drawing.Size(197, 20);
            tsTeamNameTeam1.TabIndex = 1;
            tsTeamNameTeam1.Text = null;
            tsTeamNameTeam1.TextLabel = "";
            tsTeamNameTeam1.UseSystemPasswordChar = false;
            // 
            // psTeamLogoTeam1
            // 
            psTeamLogoTeam1.BackColor = System.Drawing.Color.Transparent;
            psTeamLogoTeam1.ButtonFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f);
            psTeamLogoTeam1.ChangeButtonText = "Change";
            psTeamLogoTeam1.ClearButtonText = "Clear";
            psTeamLogoTeam1.LabelFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold);
            psTeamLogoTeam1.Location = new System.Drawing.Point(17, 58);
            psTeamLogoTeam1.Name = "psTeamLogoTeam1";
            psTeamLogoTeam1.Picture = null;
            psTeamLogoTeam1.PictureLabel = "Logo:";
            psTeamLogoTeam1.PictureSize = new System.Drawing.Size(125, 125);
            psTeamLogoTeam1.Size = new System.Drawing.Size(188, 141);
            psTeamLogoTeam1.TabIndex = 1;
            psTeamLogoTeam1.Visible = false;
            // 
            // chkResetTeams
            // 
            chkResetTeams.AutoSize = true;
            chkResetTeams.Location = new System.Drawing.Point(0, 4);
            chkResetTeams.Margin = new System.Windows.Forms.Padding(0);
            chkResetTeams.Name = "chkResetTeams";
            chkResetTeams.Size = new System.Drawing.Size(114, 17);
            chkResetTeams.TabIndex = 0;
            chkResetTeams.Text = "Reset team scores";
            chkResetTeams.UseVisualStyleBackColor = true;
            // 
            // TableLayoutPanel1
            // 
            TableLayoutPanel1.AutoSize = true;
            TableLayoutPanel1.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            TableLayoutPanel1.ColumnCount = 3;
            TableLayoutPanel1.ColumnStyles.Add(new ColumnStyle());
            TableLayoutPanel1.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 80f));
            TableLayoutPanel1.ColumnStyles.Add(new ColumnStyle());
            TableLayoutPanel1.Controls.Add(pnlWeight, 2, 0);
            TableLayoutPanel1.Controls.Add(pnlLeftPlayerName, 0, 1);
            TableLayoutPanel1.Controls.Add(pnlRightPlayerName, 2, 1);
            TableLayoutPanel1.Controls.Add(pnlTeam1, 0, 2);
            TableLayoutPanel1.Controls.Add(pnlMatchNumber, 0, 0);
            TableLayoutPanel1.Controls.Add(pnlTeam2, 2, 2);
            TableLayoutPanel1.Controls.Add(pnlButtons, 0, 3);
            TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            TableLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            TableLayoutPanel1.Margin = new System.Windows.Forms.Padding(0);
            TableLayoutPanel1.Name = "TableLayoutPanel1";
            TableLayoutPanel1.Padding = new System.Windows.Forms.Padding(30);
            TableLayoutPanel1.RowCount = 4;
            TableLayoutPanel1.RowStyles.Add(new RowStyle());
            TableLayoutPanel1.RowStyles.Add(new RowStyle());
            TableLayoutPanel1.RowStyles.Add(new RowStyle());
            TableLayoutPanel1.RowStyles.Add(new RowStyle());
            TableLayoutPanel1.Size = new System.Drawing.Size(659, 603);
            TableLayoutPanel1.TabIndex = 0;
            // 
            // pnlWeight
            // 
            pnlWeight.AutoSize = true;
            pnlWeight.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            pnlWeight.Controls.Add(lblWeight);
            pnlWeight.Controls.Add(nsWeight);
            pnlWeight.Location = new System.Drawing.Point(332, 30);
            pnlWeight.Margin = new System.Windows.Forms.Padding(0);
            pnlWeight.Name = "pnlWeight";
            pnlWeight.Size = new System.Drawing.Size(176, 98);
            pnlWeight.TabIndex = 1;
            // 
            // pnlLeftPlayerName
            // 
            pnlLeftPlayerName.AutoSize = true;
            pnlLeftPlayerName.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            pnlLeftPlayerName.Controls.Add(lblLeftPlayerName);
            pnlLeftPlayerName.Controls.Add(txtLeftPlayerName);
            pnlLeftPlayerName.Location = new System.Drawing.Point(30, 128);
            pnlLeftPlayerName.Margin = new System.Windows.Forms.Padding(0);
            pnlLeftPlayerName.Name = "pnlLeftPlayerName";
            pnlLeftPlayerName.Size = new System.Drawing.Size(197, 98);
            pnlLeftPlayerName.TabIndex = 2;
            // 
            // pnlRightPlayerName
            // 
            pnlRightPlayerName.AutoSize = true;
            pnlRightPlayerName.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            pnlRightPlayerName.Controls.Add(lblRightPlayerName);
            pnlRightPlayerName.Controls.Add(txtRightPlayerName);
            pnlRightPlayerName.Location = new System.Drawing.Point(332, 128);
            pnlRightPlayerName.Margin = new System.Windows.Forms.Padding(0);
            pnlRightPlayerName.Name = "pnlRightPlayerName";
            pnlRightPlayerName.Size = new System.Drawing.Size(197, 98);
            pnlRightPlayerName.TabIndex = 3;
            // 
            // pnlTeam1
            // 
            pnlTeam1.AutoSize = true;
            pnlTeam1.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            pnlTeam1.Controls.Add(tsTeamNameTeam1);
            pnlTeam1.Controls.Add(lblTeamNameTeam1);
            pnlTeam1.Controls.Add(btnTeam1Export);
            pnlTeam1.Controls.Add(btnTeam1Import);
            pnlTeam1.Controls.Add(gbTeam1);
            pnlTeam1.Location = new System.Drawing.Point(30, 226);
            pnlTeam1.Margin = new System.Windows.Forms.Padding(0);
            pnlTeam1.Name = "pnlTeam1";
            pnlTeam1.Size = new System.Drawing.Size(222, 180);
            pnlTeam1.TabIndex = 4;
            // 
            // pnlMatchNumber
            // 
            pnlMatchNumber.AutoSize = true;
            pnlMatchNumber.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            pnlMatchNumber.Controls.Add(lblMatchNumber);
            pnlMatchNumber.Controls.Add(nsMatchNumber);
            pnlMatchNumber.Location = new System.Drawing.Point(30, 30);
            pnlMatchNumber.Margin = new System.Windows.Forms.Padding(0);
            pnlMatchNumber.Name = "pnlMatchNumber";
            pnlMatchNumber.Size = new System.Drawing.Size(176, 98);
            pnlMatchNumber.TabIndex = 0;
            // 
            // pnlTeam2
            // 
            pnlTeam2.AutoSize = true;
            pnlTeam2.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            pnlTeam2.Controls.Add(tsTeamNameTeam2);
            pnlTeam2.Controls.Add(lblTeamNameTeam2);
            pnlTeam2.Controls.Add(btnTeam2Export);
            pnlTeam2.Controls.Add(btnTeam2Import);
            pnlTeam2.Controls.Add(gbTeam2);
            pnlTeam2.Location = new System.Drawing.Point(332, 226);
            pnlTeam2.Margin = new System.Windows.Forms.Padding(0);
            pnlTeam2.Name = "pnlTeam2";
            pnlTeam2.Size = new System.Drawing.Size(222, 180);
            pnlTeam2.TabIndex = 5;
            // 
            // pnlButtons
            // 
            pnlButtons.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            pnlButtons.AutoSize = true;
            pnlButtons.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            TableLayoutPanel1.SetColumnSpan(pnlButtons, 3);
            pnlButtons.Controls.Add(chkResetTeams);
            pnlButtons.Controls.Add(btnSet);
            pnlButtons.Controls.Add(btnCancel);
            pnlButtons.Location = new System.Drawing.Point(333, 406);
            pnlButtons.Margin = new System.Windows.Forms.Padding(0);
            pnlButtons.Name = "pnlButtons";
            pnlButtons.Size = new System.Drawing.Size(296, 23);
            pnlButtons.TabIndex = 6;
            // 
            // lblTeamNameTeam1
            // 
            lblTeamNameTeam1.AutoEllipsis = true;
            lblTeamNameTeam1.AutoSize = true;
            lblTeamNameTeam1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline);
            lblTeamNameTeam1.Location = new System.Drawing.Point(0, 0);
            lblTeamNameTeam1.Margin = new System.Windows.Forms.Padding(0);
            lblTeamNameTeam1.Name = "lblTeamNameTeam1";
            lblTeamNameTeam1.Size = new System.Drawing.Size(91, 13);
            lblTeamNameTeam1.TabIndex = 0;
            lblTeamNameTeam1.Text = "TEAM 1 NAME";
            lblTeamNameTeam1.UseMnemonic = false;
            // 
            // lblTeamNameTeam2
            // 
            lblTeamNameTeam2.AutoEllipsis = true;
            lblTeamNameTeam2.AutoSize = true;
            lblTeamNameTeam2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline);
            lblTeamNameTeam2.Location = new System.Drawing.Point(0, 0);
            lblTeamNameTeam2.Margin = new System.Windows.Forms.Padding(0);
            lblTeamNameTeam2.Name = "lblTeamNameTeam2";
            lblTeamNameTeam2.Size = new System.Drawing.Size(91, 13);
            lblTeamNameTeam2.TabIndex = 0;
            lblTeamNameTeam2.Text = "TEAM 2 NAME";
            lblTeamNameTeam2.UseMnemonic = false;
            // 
            // frmNewMatch
            // 
            AcceptButton = btnSet;
            AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            AutoSize = true;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;
            CancelButton = btnCancel;
            ClientSize = new System.Drawing.Size(659, 603);
            Controls.Add(TableLayoutPanel1);
            FormBorderStyle = FormBorderStyle.FixedSingle;
            KeyPreview = true;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmNewMatch";
            StartPosition = FormStartPosition.CenterParent;
            Text = SCREEN_NAME;
            ((ISupportInitialize)nsWeight).EndInit();
            ((ISupportInitialize)nsMatchNumber).EndInit();
            gbTeam2.ResumeLayout(false);
            gbTeam1.ResumeLayout(false);
            TableLayoutPanel1.ResumeLayout(false);
            TableLayoutPanel1.PerformLayout();
            pnlWeight.ResumeLayout(false);
            pnlWeight.PerformLayout();
            pnlLeftPlayerName.ResumeLayout(false);
            pnlLeftPlayerName.PerformLayout();
            pnlRightPlayerName.ResumeLayout(false);
            pnlRightPlayerName.PerformLayout();
            pnlTeam1.ResumeLayout(false);
            pnlTeam1.PerformLayout();
            pnlMatchNumber.ResumeLayout(false);
            pnlMatchNumber.PerformLayout();
            pnlTeam2.ResumeLayout(false);
            pnlTeam2.PerformLayout();
            pnlButtons.ResumeLayout(false);
            pnlButtons.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }

        /// <summary>
        /// The scoreboard this dialog edits; it must be assigned before Set is clicked, because
        /// btnSet_Click dereferences it with no null check.
        /// </summary>
        public WrestlingScoreboardStandard Scoreboard
        {
            get
            {
                return m_oScoreboard;
            }
            set
            {
                m_oScoreboard = value;
                // Visibility follows the scoreboard's UseTeamScores at assignment time; assigning
                // null unhooks the event but leaves visibility as it was.
                if (m_oScoreboard != null)
                {
                    pnlTeam1.Visible = m_oScoreboard.Options.UseTeamScores.Value;
                    pnlTeam2.Visible = m_oScoreboard.Options.UseTeamScores.Value;
                    chkResetTeams.Visible = m_oScoreboard.Options.UseTeamScores.Value;

                    // If AutoSize was set before the form was visible, then fixup a nasty AutoSize bug that causes AutoSize to malfunction
                    if (AutoSize)
                    {
                        AutoSize = false;
                        AutoSize = true;
                    }
                }
            }
        }

        /// <summary>
        /// Private wrapper that keeps the OptionsChanged subscription in step with the current
        /// scoreboard: the old one is unhooked and the new one hooked on every assignment.
        /// </summary>
        private WrestlingScoreboardStandard m_oScoreboard
        {
            get
            {
                return _m_oScoreboard;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Unhooking first prevents a replaced scoreboard from still driving ApplyOptions
                // on this form and avoids a double subscription if the same scoreboard is assigned
                // twice.
                if (_m_oScoreboard != null)
                {
                    _m_oScoreboard.OptionsChanged -= m_oScoreboard_OptionsChanged;
                }

                _m_oScoreboard = value;
                if (_m_oScoreboard != null)
                {
                    _m_oScoreboard.OptionsChanged += m_oScoreboard_OptionsChanged;
                }
            }
        }

        private WrestlingScoreboardStandard _m_oScoreboard;
        /// <summary>
        /// Working copies for each team, edited through import and copied into Options.Team1 and
        /// Options.Team2 only when Set is clicked with team scores enabled.
        /// </summary>
        private TeamOptions m_oTeam1Options;
        private TeamOptions m_oTeam2Options;
        private GenericBindingList<object> m_oOtherBindings;
        private GALRARIX.Common.TextAutoSize m_oTextAutoSizeTeamNames;

        /// <summary>
        /// Applies the dialog in a fixed order. Controllers and text options are written first,
        /// team options next, then the options are saved and applied, and only after that is the
        /// new match started, so NewMatch and NewMatchWithTeamReset run with the values just
        /// entered. Close then raises FormClosed, which calls InteractiveOptionsSave.
        /// </summary>
        private void btnSet_Click(object sender, EventArgs e)
        {
            // Example: match number 12 shown and not cleared gives SetValue(12). A cleared box
            // gives ClearValue, so the scoreboard shows no number rather than 0.
            SetForNumberSelect(m_oScoreboard.MatchNumberController, nsMatchNumber);
            SetForNumberSelect(m_oScoreboard.WeightController, nsWeight);
            m_oScoreboard.Options.TextTeam1Player.Value = txtLeftPlayerName.Text;
            m_oScoreboard.Options.TextTeam2Player.Value = txtRightPlayerName.Text;

            // Team options are copied only when team scoring is on; otherwise the scoreboard's
            // team settings stay untouched even if the buffers were changed.
            if (m_oScoreboard.Options.UseTeamScores.Value)
            {
                m_oScoreboard.Options.Team1.Copy(m_oTeam1Options);
                m_oScoreboard.Options.Team2.Copy(m_oTeam2Options);
            }

            m_oScoreboard.SaveAndApplyOptions();
            if (chkResetTeams.Checked)
            {
                m_oScoreboard.NewMatchWithTeamReset();
            }
            else
            {
                m_oScoreboard.NewMatch();
            }

            Close();
        }

        /// <summary>
        /// Assigning null through the property unhooks OptionsChanged, so the scoreboard no longer
        /// holds a reference to this disposed form through its event.
        /// </summary>
        private void frmNewMatch_Disposed(object sender, EventArgs e)
        {
            m_oScoreboard = null;
        }

        /// <summary>
        /// Runs for every close path (Set, Cancel, Escape and the window's close box), so the
        /// interactive save happens even when the user cancels. The null check covers a form closed
        /// before Scoreboard was assigned.
        /// </summary>
        private void frmNewMatch_FormClosed(object sender, FormClosedEventArgs e)
        {
            if (m_oScoreboard is object)
            {
                m_oScoreboard.InteractiveOptionsSave();
            }
        }


        /// <summary>
        /// Copies a scoreboard number into a NumberSelect. Value is assigned before IsEmpty, so the
        /// final empty state always mirrors the controller, whatever setting Value did to it.
        /// </summary>
        internal static void NumberContainerControllerToNumberSelect(GALRARIX.NumberComponents.NumberContainer.ExternalController TheNumberContainerController, NumberSelect TheNumberSelect)
        {
            TheNumberSelect.Value = new decimal(TheNumberContainerController.Value);
            TheNumberSelect.IsEmpty = TheNumberContainerController.IsEmpty;
        }

        /// <summary>
        /// Copies a NumberSelect back into a scoreboard controller. An empty box clears the
        /// controller instead of sending 0; otherwise the decimal is converted to Int64. The
        /// designer limits both boxes to whole numbers between 0 and 9999, so the conversion never
        /// overflows.
        /// </summary>
        internal static void SetForNumberSelect(GALRARIX.NumberComponents.NumberContainer.ExternalController TheNumberContainerController, NumberSelect TheNumberSelect)
        {
            if (TheNumberSelect.IsEmpty)
            {
                TheNumberContainerController.ClearValue();
            }
            else
            {
                TheNumberContainerController.SetValue(Convert.ToInt64(TheNumberSelect.Value));
            }
        }

        /// <summary>
        /// Refreshes the two captions that come from scoreboard options, so the Match and Weight
        /// labels use whatever text the scoreboard is configured with.
        /// </summary>
        private void ApplyOptions()
        {
            ScoreboardOptions TheOptions = m_oScoreboard.Options;
            lblMatchNumber.Text = TheOptions.TextMatchNumber.Value;
            lblWeight.Text = TheOptions.TextWeight.Value;
            TheOptions = null;
        }

        /// <summary>
        /// Invoked whenever the attached scoreboard reports changed options, keeping the captions
        /// current while the dialog is open.
        /// </summary>
        private void m_oScoreboard_OptionsChanged(WrestlingScoreboardStandard sender)
        {
            ApplyOptions();
        }

        protected override void ScaleControl(System.Drawing.SizeF factor, BoundsSpecified specified)
        {
            base.ScaleControl(factor, specified);
        }

        /// <summary>
        /// Close is called explicitly because the button's DialogResult only closes a form shown
        /// with ShowDialog. Nothing is written to the scoreboard, but FormClosed still runs the
        /// interactive save.
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Export and import each act on one team's working copy together with the scoreboard.
        /// Imported data reaches the scoreboard only after Set copies the buffer across.
        /// </summary>
        private void btnTeam1Export_Click(object sender, EventArgs e)
        {
            UIHelper.ExportTeam(m_oTeam1Options, m_oScoreboard);
        }

        private void btnTeam1Import_Click(object sender, EventArgs e)
        {
            // Import writes into m_oTeam1Options.
            UIHelper.ImportTeam(m_oTeam1Options, m_oScoreboard, null);
        }

        private void btnTeam2Export_Click(object sender, EventArgs e)
        {
            UIHelper.ExportTeam(m_oTeam2Options, m_oScoreboard);
        }

        private void btnTeam2Import_Click(object sender, EventArgs e)
        {
            UIHelper.ImportTeam(m_oTeam2Options, m_oScoreboard, null);
        }
    }
}
