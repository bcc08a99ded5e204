using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.PowerPacks;
using GALRARIX.Common;
using GALRARIX.OptionsModular;
using GALRARIX.OptionsModularUI;
using GALRARIX.ScoreboardComponentsGeneric;
using GALRARIX.TimeComponents;
using static GALRARIX.TimeComponents.Clock;
using GALRARIX.LED;
using GALRARIX.StringComponents;
using GALRARIX.NumberComponents;

namespace Wrestling_Scoreboard_Standard
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    internal partial class DisplayScreenPortraitWithTeamScores : ScoreboardScreenControlBase
    {

        // Form overrides dispose to clean up the component list.
        [global::System.Diagnostics.DebuggerNonUserCode()]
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

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        private LEDNumber _lednRightTeamScore;
        private LEDNumber _lednLeftTeamScore;
        private PictureBox _picScoreboardLogo;
        private Highlight _ctlHighlight;
        private Panel _pnlRightIndicators;
        private TriangleShape _tsPossessionRight;
        private PictureBox _picTeamLogoRight;
        private PictureBox _picTeamLogoLeft;
        private Panel _pnlLeftIndicators;
        private TriangleShape _tsPossessionLeft;
        private Label _lblRightPlayerScore;
        private Label _lblLeftPlayerScore;
        private TableLayoutPanel _tlpTop;
        private ContentDisplay _cdTopDisplayContent;
        private PictureBox _picPictureTopRightPicture;
        private PictureBox _picPictureTopLeftPicture;
        private LEDTime _ledtMainClock;
        private LEDNumber _lednMatchNumber;
        private Label _lblLeftTeamScore;
        private Label _lblMatchNumber;
        private LEDNumber _lednLeftPlayerScore;
        private LEDNumber _lednWeight;
        private Label _lblWeight;
        private Label _lblPeriod;
        private LEDNumber _lednRightPlayerScore;
        private Label _lblCreatedBy;
        private Label _lblRightTeamScore;
        private LEDNumber _lednPeriod;
        private RectangleShape _shpMainClockBorder;
        private ShapeContainer _ShapeContainer1;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [global::System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.shpMainClockBorder = new global::Microsoft.VisualBasic.PowerPacks.RectangleShape();
            this.picTeamLogoRight = new global::System.Windows.Forms.PictureBox();
            this.picTeamLogoLeft = new global::System.Windows.Forms.PictureBox();
            this.lednRightTeamScore = new global::GALRARIX.LED.LEDNumber();
            this.lednLeftTeamScore = new global::GALRARIX.LED.LEDNumber();
            this.picScoreboardLogo = new global::System.Windows.Forms.PictureBox();
            this.ctlHighlight = new global::GALRARIX.Common.Highlight();
            this.pnlRightIndicators = new global::System.Windows.Forms.Panel();
            this.tsPossessionRight = new global::GALRARIX.Common.TriangleShape();
            this.pnlLeftIndicators = new global::System.Windows.Forms.Panel();
            this.tsPossessionLeft = new global::GALRARIX.Common.TriangleShape();
            this.lblRightPlayerScore = new global::System.Windows.Forms.Label();
            this.lblLeftPlayerScore = new global::System.Windows.Forms.Label();
            this.tlpTop = new global::System.Windows.Forms.TableLayoutPanel();
            this.cdTopDisplayContent = new global::GALRARIX.Common.ContentDisplay();
            this.picPictureTopRightPicture = new global::System.Windows.Forms.PictureBox();
            this.picPictureTopLeftPicture = new global::System.Windows.Forms.PictureBox();
            this.ledtMainClock = new global::GALRARIX.LED.LEDTime();
            this.lednMatchNumber = new global::GALRARIX.LED.LEDNumber();
            this.lblLeftTeamScore = new global::System.Windows.Forms.Label();
            this.lblMatchNumber = new global::System.Windows.Forms.Label();
            this.lednLeftPlayerScore = new global::GALRARIX.LED.LEDNumber();
            this.lednWeight = new global::GALRARIX.LED.LEDNumber();
            this.lblWeight = new global::System.Windows.Forms.Label();
            this.lblPeriod = new global::System.Windows.Forms.Label();
            this.lednRightPlayerScore = new global::GALRARIX.LED.LEDNumber();
            this.lblCreatedBy = new global::System.Windows.Forms.Label();
            this.lblRightTeamScore = new global::System.Windows.Forms.Label();
            this.lednPeriod = new global::GALRARIX.LED.LEDNumber();
            this.ShapeContainer1 = new global::Microsoft.VisualBasic.PowerPacks.ShapeContainer();
            ((System.ComponentModel.ISupportInitialize)(this.picTeamLogoRight)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picTeamLogoLeft)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picScoreboardLogo)).BeginInit();
            this.pnlRightIndicators.SuspendLayout();
            this.pnlLeftIndicators.SuspendLayout();
            this.tlpTop.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picPictureTopRightPicture)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picPictureTopLeftPicture)).BeginInit();
            this.SuspendLayout();
            // 
            // shpMainClockBorder
            // 
            this.shpMainClockBorder.BorderColor = global::System.Drawing.Color.Black;
            this.shpMainClockBorder.BorderWidth = 6;
            this.shpMainClockBorder.FillColor = global::System.Drawing.Color.Transparent;
            this.shpMainClockBorder.Location = new global::System.Drawing.Point(120, 83);
            this.shpMainClockBorder.Name = "shpMainClockBorder";
            this.shpMainClockBorder.SelectionColor = global::System.Drawing.Color.Transparent;
            this.shpMainClockBorder.Size = new global::System.Drawing.Size(300, 118);
            // 
            // picTeamLogoRight
            // 
            this.picTeamLogoRight.BackColor = global::System.Drawing.Color.Transparent;
            this.picTeamLogoRight.Location = new global::System.Drawing.Point(499, 83);
            this.picTeamLogoRight.Margin = new global::System.Windows.Forms.Padding(6, 0, 0, 0);
            this.picTeamLogoRight.Name = "picTeamLogoRight";
            this.picTeamLogoRight.Size = new global::System.Drawing.Size(34, 34);
            this.picTeamLogoRight.SizeMode = global::System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.picTeamLogoRight.TabIndex = 814;
            this.picTeamLogoRight.TabStop = false;
            this.picTeamLogoRight.Visible = false;
            // 
            // picTeamLogoLeft
            // 
            this.picTeamLogoLeft.BackColor = global::System.Drawing.Color.Transparent;
            this.picTeamLogoLeft.Location = new global::System.Drawing.Point(7, 83);
            this.picTeamLogoLeft.Margin = new global::System.Windows.Forms.Padding(0, 0, 6, 0);
            this.picTeamLogoLeft.Name = "picTeamLogoLeft";
            this.picTeamLogoLeft.Size = new global::System.Drawing.Size(34, 34);
            this.picTeamLogoLeft.SizeMode = global::System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.picTeamLogoLeft.TabIndex = 815;
            this.picTeamLogoLeft.TabStop = false;
            this.picTeamLogoLeft.Visible = false;
            // 
            // lednRightTeamScore
            // 
            this.lednRightTeamScore.BackColor = global::System.Drawing.Color.Black;
            this.lednRightTeamScore.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.lednRightTeamScore.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f);
            this.lednRightTeamScore.FontDigitFont = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lednRightTeamScore.FontSize = 67;
            this.lednRightTeamScore.ForeColor = global::System.Drawing.Color.Red;
            this.lednRightTeamScore.Location = new global::System.Drawing.Point(344, 762);
            this.lednRightTeamScore.MaxValue = 199L;
            this.lednRightTeamScore.Name = "lednRightTeamScore";
            this.lednRightTeamScore.PaddingHoriz = 6;
            this.lednRightTeamScore.PaddingVertical = 5;
            this.lednRightTeamScore.Size = new global::System.Drawing.Size(122, 77);
            this.lednRightTeamScore.Spacing = 14;
            this.lednRightTeamScore.TabIndex = 7;
            this.lednRightTeamScore.Text = "199";
            // 
            // lednLeftTeamScore
            // 
            this.lednLeftTeamScore.BackColor = global::System.Drawing.Color.Black;
            this.lednLeftTeamScore.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.lednLeftTeamScore.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f);
            this.lednLeftTeamScore.FontDigitFont = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lednLeftTeamScore.FontSize = 67;
            this.lednLeftTeamScore.ForeColor = global::System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(192)))), ((int)(((byte)(0)))));
            this.lednLeftTeamScore.Location = new global::System.Drawing.Point(74, 762);
            this.lednLeftTeamScore.MaxValue = 199L;
            this.lednLeftTeamScore.Name = "lednLeftTeamScore";
            this.lednLeftTeamScore.PaddingHoriz = 6;
            this.lednLeftTeamScore.PaddingVertical = 5;
            this.lednLeftTeamScore.Size = new global::System.Drawing.Size(122, 77);
            this.lednLeftTeamScore.Spacing = 14;
            this.lednLeftTeamScore.TabIndex = 6;
            this.lednLeftTeamScore.Text = "199";
            // 
            // picScoreboardLogo
            // 
            this.picScoreboardLogo.Location = new global::System.Drawing.Point(10, 863);
            this.picScoreboardLogo.Name = "picScoreboardLogo";
            this.picScoreboardLogo.Size = new global::System.Drawing.Size(520, 90);
            this.picScoreboardLogo.SizeMode = global::System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.picScoreboardLogo.TabIndex = 813;
            this.picScoreboardLogo.TabStop = false;
            // 
            // ctlHighlight
            // 
            this.ctlHighlight.BackColor = global::System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(128)))), ((int)(((byte)(0)))));
            this.ctlHighlight.HideHighlight = false;
            this.ctlHighlight.Location = new global::System.Drawing.Point(45, 180);
            this.ctlHighlight.Name = "ctlHighlight";
            this.ctlHighlight.Size = new global::System.Drawing.Size(30, 22);
            this.ctlHighlight.TabIndex = 802;
            this.ctlHighlight.TabStop = false;
            this.ctlHighlight.Thickness = 3;
            this.ctlHighlight.ThicknessProportion = 1.0f;
            // 
            // pnlRightIndicators
            // 
            this.pnlRightIndicators.BackColor = global::System.Drawing.Color.Black;
            this.pnlRightIndicators.Controls.Add(this.tsPossessionRight);
            this.pnlRightIndicators.Location = new global::System.Drawing.Point(372, 946);
            this.pnlRightIndicators.Name = "pnlRightIndicators";
            this.pnlRightIndicators.Size = new global::System.Drawing.Size(154, 52);
            this.pnlRightIndicators.TabIndex = 801;
            this.pnlRightIndicators.Visible = false;
            // 
            // tsPossessionRight
            // 
            this.tsPossessionRight.BackColor = global::System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(128)))), ((int)(((byte)(0)))));
            this.tsPossessionRight.BorderColor = global::System.Drawing.Color.Black;
            this.tsPossessionRight.BorderWidth = 0;
            this.tsPossessionRight.Location = new global::System.Drawing.Point(118, 13);
            this.tsPossessionRight.Name = "tsPossessionRight";
            this.tsPossessionRight.Size = new global::System.Drawing.Size(27, 27);
            this.tsPossessionRight.TabIndex = 2;
            this.tsPossessionRight.TabStop = false;
            this.tsPossessionRight.TriangleDirection = GALRARIX.Common.TriangleShape.TriangleDirectionEnum.Right;
            // 
            // pnlLeftIndicators
            // 
            this.pnlLeftIndicators.BackColor = global::System.Drawing.Color.Black;
            this.pnlLeftIndicators.Controls.Add(this.tsPossessionLeft);
            this.pnlLeftIndicators.Location = new global::System.Drawing.Point(19, 946);
            this.pnlLeftIndicators.Name = "pnlLeftIndicators";
            this.pnlLeftIndicators.Size = new global::System.Drawing.Size(154, 52);
            this.pnlLeftIndicators.TabIndex = 798;
            this.pnlLeftIndicators.Visible = false;
            // 
            // tsPossessionLeft
            // 
            this.tsPossessionLeft.BackColor = global::System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(128)))), ((int)(((byte)(0)))));
            this.tsPossessionLeft.BorderColor = global::System.Drawing.Color.Black;
            this.tsPossessionLeft.BorderWidth = 0;
            this.tsPossessionLeft.Location = new global::System.Drawing.Point(9, 13);
            this.tsPossessionLeft.Name = "tsPossessionLeft";
            this.tsPossessionLeft.Size = new global::System.Drawing.Size(27, 27);
            this.tsPossessionLeft.TabIndex = 0;
            this.tsPossessionLeft.TabStop = false;
            this.tsPossessionLeft.TriangleDirection = GALRARIX.Common.TriangleShape.TriangleDirectionEnum.Left;
            // 
            // lblRightPlayerScore
            // 
            this.lblRightPlayerScore.BackColor = global::System.Drawing.Color.Transparent;
            this.lblRightPlayerScore.Font = new global::System.Drawing.Font("Arial", 31f, ((global::System.Drawing.FontStyle)(((global::System.Drawing.FontStyle.Bold | global::System.Drawing.FontStyle.Underline)))));
            this.lblRightPlayerScore.ForeColor = global::System.Drawing.Color.Black;
            this.lblRightPlayerScore.Location = new global::System.Drawing.Point(274, 234);
            this.lblRightPlayerScore.Name = "lblRightPlayerScore";
            this.lblRightPlayerScore.Size = new global::System.Drawing.Size(262, 55);
            this.lblRightPlayerScore.TabIndex = 803;
            this.lblRightPlayerScore.Text = "PLAYER 2";
            this.lblRightPlayerScore.TextAlign = global::System.Drawing.ContentAlignment.MiddleCenter;
            this.lblRightPlayerScore.UseMnemonic = false;
            // 
            // lblLeftPlayerScore
            // 
            this.lblLeftPlayerScore.BackColor = global::System.Drawing.Color.Transparent;
            this.lblLeftPlayerScore.Font = new global::System.Drawing.Font("Arial", 31f, ((global::System.Drawing.FontStyle)(((global::System.Drawing.FontStyle.Bold | global::System.Drawing.FontStyle.Underline)))));
            this.lblLeftPlayerScore.ForeColor = global::System.Drawing.Color.Black;
            this.lblLeftPlayerScore.Location = new global::System.Drawing.Point(4, 234);
            this.lblLeftPlayerScore.Name = "lblLeftPlayerScore";
            this.lblLeftPlayerScore.Size = new global::System.Drawing.Size(262, 55);
            this.lblLeftPlayerScore.TabIndex = 796;
            this.lblLeftPlayerScore.Text = "PLAYER 1";
            this.lblLeftPlayerScore.TextAlign = global::System.Drawing.ContentAlignment.MiddleCenter;
            this.lblLeftPlayerScore.UseMnemonic = false;
            // 
            // tlpTop
            // 
            this.tlpTop.ColumnCount = 3;
            this.tlpTop.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle());
            this.tlpTop.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Percent, 100.0f));
            this.tlpTop.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle());
            this.tlpTop.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Absolute, 20.0f));
            this.tlpTop.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Absolute, 20.0f));
            this.tlpTop.Controls.Add(this.cdTopDisplayContent, 1, 0);
            this.tlpTop.Controls.Add(this.picPictureTopRightPicture, 2, 0);
            this.tlpTop.Controls.Add(this.picPictureTopLeftPicture, 0, 0);
            this.tlpTop.Location = new global::System.Drawing.Point(7, 7);
            this.tlpTop.Name = "tlpTop";
            this.tlpTop.RowCount = 1;
            this.tlpTop.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Percent, 100.0f));
            this.tlpTop.Size = new global::System.Drawing.Size(526, 68);
            this.tlpTop.TabIndex = 793;
            // 
            // cdTopDisplayContent
            // 
            this.cdTopDisplayContent.AllowMessageWordWrap = false;
            this.cdTopDisplayContent.BackColor = global::System.Drawing.Color.Transparent;
            this.cdTopDisplayContent.Dock = global::System.Windows.Forms.DockStyle.Fill;
            this.cdTopDisplayContent.Location = new global::System.Drawing.Point(74, 0);
            this.cdTopDisplayContent.Margin = new global::System.Windows.Forms.Padding(0);
            this.cdTopDisplayContent.MessageFont = new global::System.Drawing.Font("Microsoft Sans Serif", 12f);
            this.cdTopDisplayContent.Name = "cdTopDisplayContent";
            this.cdTopDisplayContent.Options = null;
            this.cdTopDisplayContent.Size = new global::System.Drawing.Size(378, 68);
            this.cdTopDisplayContent.TabIndex = 0;
            this.cdTopDisplayContent.TabStop = false;
            // 
            // picPictureTopRightPicture
            // 
            this.picPictureTopRightPicture.BackColor = global::System.Drawing.Color.Transparent;
            this.picPictureTopRightPicture.Location = new global::System.Drawing.Point(458, 0);
            this.picPictureTopRightPicture.Margin = new global::System.Windows.Forms.Padding(6, 0, 0, 0);
            this.picPictureTopRightPicture.Name = "picPictureTopRightPicture";
            this.picPictureTopRightPicture.Size = new global::System.Drawing.Size(68, 68);
            this.picPictureTopRightPicture.SizeMode = global::System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.picPictureTopRightPicture.TabIndex = 760;
            this.picPictureTopRightPicture.TabStop = false;
            // 
            // picPictureTopLeftPicture
            // 
            this.picPictureTopLeftPicture.BackColor = global::System.Drawing.Color.Transparent;
            this.picPictureTopLeftPicture.Location = new global::System.Drawing.Point(0, 0);
            this.picPictureTopLeftPicture.Margin = new global::System.Windows.Forms.Padding(0, 0, 6, 0);
            this.picPictureTopLeftPicture.Name = "picPictureTopLeftPicture";
            this.picPictureTopLeftPicture.Size = new global::System.Drawing.Size(68, 68);
            this.picPictureTopLeftPicture.SizeMode = global::System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.picPictureTopLeftPicture.TabIndex = 759;
            this.picPictureTopLeftPicture.TabStop = false;
            // 
            // ledtMainClock
            // 
            this.ledtMainClock.BackColor = global::System.Drawing.Color.Black;
            this.ledtMainClock.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.ledtMainClock.FontDigitFont = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ledtMainClock.FontSize = 90;
            this.ledtMainClock.ForeColor = global::System.Drawing.Color.Red;
            this.ledtMainClock.Location = new global::System.Drawing.Point(128, 91);
            this.ledtMainClock.Name = "ledtMainClock";
            this.ledtMainClock.PaddingHoriz = 9;
            this.ledtMainClock.PaddingSeparator = 13;
            this.ledtMainClock.PaddingVertical = 6;
            this.ledtMainClock.Parts = new long[] {
        ((long)(99)),
        ((long)(99))};
            this.ledtMainClock.SeparatorColor = global::System.Drawing.Color.White;
            this.ledtMainClock.ShowSeparators = true;
            this.ledtMainClock.Size = new global::System.Drawing.Size(284, 102);
            this.ledtMainClock.Spacing = 15;
            this.ledtMainClock.TabIndex = 0;
            this.ledtMainClock.Text = "23:45";
            this.ledtMainClock.TextMode = GALRARIX.LED.LEDTime.TextModeEnum.Interpreted;
            // 
            // lednMatchNumber
            // 
            this.lednMatchNumber.BackColor = global::System.Drawing.Color.Black;
            this.lednMatchNumber.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.lednMatchNumber.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f);
            this.lednMatchNumber.FontDigitFont = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lednMatchNumber.FontSize = 67;
            this.lednMatchNumber.ForeColor = global::System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(192)))), ((int)(((byte)(0)))));
            this.lednMatchNumber.Location = new global::System.Drawing.Point(34, 604);
            this.lednMatchNumber.MaxValue = 9999L;
            this.lednMatchNumber.Name = "lednMatchNumber";
            this.lednMatchNumber.PaddingHoriz = 6;
            this.lednMatchNumber.PaddingVertical = 5;
            this.lednMatchNumber.Size = new global::System.Drawing.Size(202, 77);
            this.lednMatchNumber.Spacing = 14;
            this.lednMatchNumber.TabIndex = 4;
            this.lednMatchNumber.Text = "8888";
            // 
            // lblLeftTeamScore
            // 
            this.lblLeftTeamScore.Font = new global::System.Drawing.Font("Arial", 26f, ((global::System.Drawing.FontStyle)(((global::System.Drawing.FontStyle.Bold | global::System.Drawing.FontStyle.Underline)))));
            this.lblLeftTeamScore.ForeColor = global::System.Drawing.Color.Black;
            this.lblLeftTeamScore.Location = new global::System.Drawing.Point(4, 708);
            this.lblLeftTeamScore.Name = "lblLeftTeamScore";
            this.lblLeftTeamScore.Size = new global::System.Drawing.Size(262, 50);
            this.lblLeftTeamScore.TabIndex = 807;
            this.lblLeftTeamScore.Text = "TEAM 1 NAME";
            this.lblLeftTeamScore.TextAlign = global::System.Drawing.ContentAlignment.MiddleCenter;
            this.lblLeftTeamScore.UseMnemonic = false;
            // 
            // lblMatchNumber
            // 
            this.lblMatchNumber.Font = new global::System.Drawing.Font("Arial", 26f, ((global::System.Drawing.FontStyle)(((global::System.Drawing.FontStyle.Bold | global::System.Drawing.FontStyle.Underline)))));
            this.lblMatchNumber.ForeColor = global::System.Drawing.Color.Black;
            this.lblMatchNumber.Location = new global::System.Drawing.Point(4, 550);
            this.lblMatchNumber.Name = "lblMatchNumber";
            this.lblMatchNumber.Size = new global::System.Drawing.Size(262, 50);
            this.lblMatchNumber.TabIndex = 805;
            this.lblMatchNumber.Text = "MATCH";
            this.lblMatchNumber.TextAlign = global::System.Drawing.ContentAlignment.MiddleCenter;
            this.lblMatchNumber.UseMnemonic = false;
            // 
            // lednLeftPlayerScore
            // 
            this.lednLeftPlayerScore.BackColor = global::System.Drawing.Color.Black;
            this.lednLeftPlayerScore.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.lednLeftPlayerScore.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f);
            this.lednLeftPlayerScore.FontDigitFont = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lednLeftPlayerScore.FontSize = 75;
            this.lednLeftPlayerScore.ForeColor = global::System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(192)))), ((int)(((byte)(0)))));
            this.lednLeftPlayerScore.Location = new global::System.Drawing.Point(78, 293);
            this.lednLeftPlayerScore.MaxValue = 99L;
            this.lednLeftPlayerScore.Name = "lednLeftPlayerScore";
            this.lednLeftPlayerScore.PaddingHoriz = 7;
            this.lednLeftPlayerScore.PaddingVertical = 6;
            this.lednLeftPlayerScore.Size = new global::System.Drawing.Size(115, 87);
            this.lednLeftPlayerScore.Spacing = 17;
            this.lednLeftPlayerScore.TabIndex = 1;
            this.lednLeftPlayerScore.Text = "88";
            // 
            // lednWeight
            // 
            this.lednWeight.BackColor = global::System.Drawing.Color.Black;
            this.lednWeight.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.lednWeight.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f);
            this.lednWeight.FontDigitFont = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lednWeight.FontSize = 67;
            this.lednWeight.ForeColor = global::System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(192)))), ((int)(((byte)(0)))));
            this.lednWeight.Location = new global::System.Drawing.Point(330, 604);
            this.lednWeight.MaxValue = 999L;
            this.lednWeight.Name = "lednWeight";
            this.lednWeight.PaddingHoriz = 6;
            this.lednWeight.PaddingVertical = 5;
            this.lednWeight.Size = new global::System.Drawing.Size(151, 77);
            this.lednWeight.Spacing = 14;
            this.lednWeight.TabIndex = 5;
            this.lednWeight.Text = "888";
            // 
            // lblWeight
            // 
            this.lblWeight.Font = new global::System.Drawing.Font("Arial", 26f, ((global::System.Drawing.FontStyle)(((global::System.Drawing.FontStyle.Bold | global::System.Drawing.FontStyle.Underline)))));
            this.lblWeight.ForeColor = global::System.Drawing.Color.Black;
            this.lblWeight.Location = new global::System.Drawing.Point(274, 550);
            this.lblWeight.Name = "lblWeight";
            this.lblWeight.Size = new global::System.Drawing.Size(262, 50);
            this.lblWeight.TabIndex = 811;
            this.lblWeight.Text = "WEIGHT";
            this.lblWeight.TextAlign = global::System.Drawing.ContentAlignment.MiddleCenter;
            this.lblWeight.UseMnemonic = false;
            // 
            // lblPeriod
            // 
            this.lblPeriod.Font = new global::System.Drawing.Font("Arial", 26f, ((global::System.Drawing.FontStyle)(((global::System.Drawing.FontStyle.Bold | global::System.Drawing.FontStyle.Underline)))));
            this.lblPeriod.ForeColor = global::System.Drawing.Color.Black;
            this.lblPeriod.Location = new global::System.Drawing.Point(120, 400);
            this.lblPeriod.Name = "lblPeriod";
            this.lblPeriod.Size = new global::System.Drawing.Size(300, 50);
            this.lblPeriod.TabIndex = 799;
            this.lblPeriod.Text = "PERIOD";
            this.lblPeriod.TextAlign = global::System.Drawing.ContentAlignment.MiddleCenter;
            this.lblPeriod.UseMnemonic = false;
            // 
            // lednRightPlayerScore
            // 
            this.lednRightPlayerScore.BackColor = global::System.Drawing.Color.Black;
            this.lednRightPlayerScore.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.lednRightPlayerScore.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f);
            this.lednRightPlayerScore.FontDigitFont = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lednRightPlayerScore.FontSize = 75;
            this.lednRightPlayerScore.ForeColor = global::System.Drawing.Color.Red;
            this.lednRightPlayerScore.Location = new global::System.Drawing.Point(348, 293);
            this.lednRightPlayerScore.MaxValue = 99L;
            this.lednRightPlayerScore.Name = "lednRightPlayerScore";
            this.lednRightPlayerScore.PaddingHoriz = 7;
            this.lednRightPlayerScore.PaddingVertical = 6;
            this.lednRightPlayerScore.Size = new global::System.Drawing.Size(115, 87);
            this.lednRightPlayerScore.Spacing = 17;
            this.lednRightPlayerScore.TabIndex = 2;
            this.lednRightPlayerScore.Text = "88";
            // 
            // lblCreatedBy
            // 
            this.lblCreatedBy.Font = new global::System.Drawing.Font("Arial", 10f, ((global::System.Drawing.FontStyle)(((global::System.Drawing.FontStyle.Bold )))));
            this.lblCreatedBy.ForeColor = global::System.Drawing.Color.Black;
            this.lblCreatedBy.Location = new global::System.Drawing.Point(120, 209);
            this.lblCreatedBy.Name = "lblCreatedBy";
            this.lblCreatedBy.Size = new global::System.Drawing.Size(300, 20);
            this.lblCreatedBy.TabIndex = 795;
            this.lblCreatedBy.Text = "www.display-vendor.example";
            this.lblCreatedBy.TextAlign = global::System.Drawing.ContentAlignment.MiddleCenter;
            this.lblCreatedBy.UseMnemonic = false;
            // 
            // lblRightTeamScore
            // 
            this.lblRightTeamScore.Font = new global::System.Drawing.Font("Arial", 26f, ((global::System.Drawing.FontStyle)(((global::System.Drawing.FontStyle.Bold | global::System.Drawing.FontStyle.Underline)))));
            this.lblRightTeamScore.ForeColor = global::System.Drawing.Color.Black;
            this.lblRightTeamScore.Location = new global::System.Drawing.Point(274, 708);
            this.lblRightTeamScore.Name = "lblRightTeamScore";
            this.lblRightTeamScore.Size = new global::System.Drawing.Size(262, 50);
            this.lblRightTeamScore.TabIndex = 809;
            this.lblRightTeamScore.Text = "TEAM 2 NAME";
            this.lblRightTeamScore.TextAlign = global::System.Drawing.ContentAlignment.MiddleCenter;
            this.lblRightTeamScore.UseMnemonic = false;
            // 
            // lednPeriod
            // 
            this.lednPeriod.BackColor = global::System.Drawing.Color.Black;
            this.lednPeriod.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.lednPeriod.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f);
            this.lednPeriod.FontDigitFont = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lednPeriod.FontSize = 67;
            this.lednPeriod.ForeColor = global::System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(192)))), ((int)(((byte)(0)))));
            this.lednPeriod.Location = new global::System.Drawing.Point(246, 454);
            this.lednPeriod.MaxValue = 9L;
            this.lednPeriod.Name = "lednPeriod";
            this.lednPeriod.PaddingHoriz = 6;
            this.lednPeriod.PaddingVertical = 5;
            this.lednPeriod.Size = new global::System.Drawing.Size(49, 77);
            this.lednPeriod.Spacing = 5;
            this.lednPeriod.TabIndex = 3;
            this.lednPeriod.Text = "9";
            // 
            // ShapeContainer1
            // 
            this.ShapeContainer1.Location = new global::System.Drawing.Point(0, 0);
            this.ShapeContainer1.Margin = new global::System.Windows.Forms.Padding(0);
            this.ShapeContainer1.Name = "ShapeContainer1";
            this.ShapeContainer1.Shapes.AddRange(new global::Microsoft.VisualBasic.PowerPacks.Shape[] {this.shpMainClockBorder});
            this.ShapeContainer1.Size = new global::System.Drawing.Size(540, 960);
            this.ShapeContainer1.TabIndex = 816;
            this.ShapeContainer1.TabStop = false;
            // 
            // DisplayScreenPortraitWithTeamScores
            // 
            this.AutoScaleDimensions = new global::System.Drawing.SizeF(6f, 13f);
            this.AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = global::System.Drawing.Color.Transparent;
            this.Controls.Add(this.picTeamLogoRight);
            this.Controls.Add(this.picTeamLogoLeft);
            this.Controls.Add(this.lednRightTeamScore);
            this.Controls.Add(this.lednLeftTeamScore);
            this.Controls.Add(this.picScoreboardLogo);
            this.Controls.Add(this.ctlHighlight);
            this.Controls.Add(this.pnlRightIndicators);
            this.Controls.Add(this.pnlLeftIndicators);
            this.Controls.Add(this.lblRightPlayerScore);
            this.Controls.Add(this.lblLeftPlayerScore);
            this.Controls.Add(this.tlpTop);
            this.Controls.Add(this.ledtMainClock);
            this.Controls.Add(this.lednMatchNumber);
            this.Controls.Add(this.lblLeftTeamScore);
            this.Controls.Add(this.lblMatchNumber);
            this.Controls.Add(this.lednLeftPlayerScore);
            this.Controls.Add(this.lednWeight);
            this.Controls.Add(this.lblWeight);
            this.Controls.Add(this.lblPeriod);
            this.Controls.Add(this.lednRightPlayerScore);
            this.Controls.Add(this.lblCreatedBy);
            this.Controls.Add(this.lblRightTeamScore);
            this.Controls.Add(this.lednPeriod);
            this.Controls.Add(this.ShapeContainer1);
            this.DoubleBuffered = true;
            this.Name = "DisplayScreenPortraitWithTeamScores";
            this.Size = new global::System.Drawing.Size(540, 960);
            ((System.ComponentModel.ISupportInitialize)(this.picTeamLogoRight)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picTeamLogoLeft)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picScoreboardLogo)).EndInit();
            this.pnlRightIndicators.ResumeLayout(false);
            this.pnlLeftIndicators.ResumeLayout(false);
            this.tlpTop.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.picPictureTopRightPicture)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picPictureTopLeftPicture)).EndInit();
            this.ResumeLayout(false);
        }

        internal virtual LEDNumber lednRightTeamScore
        {
            get
            {
                return this._lednRightTeamScore;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (this._lednRightTeamScore != null)
                {
                    this._lednRightTeamScore.Leave -= HighlightElement_Leave;
                    this._lednRightTeamScore.Enter -= HighlightElement_Enter;
                }

                this._lednRightTeamScore = value;
                if (this._lednRightTeamScore != null)
                {
                    this._lednRightTeamScore.Leave += HighlightElement_Leave;
                    this._lednRightTeamScore.Enter += HighlightElement_Enter;
                }
            }
        }

        internal virtual LEDNumber lednLeftTeamScore
        {
            get
            {
                return this._lednLeftTeamScore;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (this._lednLeftTeamScore != null)
                {
                    this._lednLeftTeamScore.Leave -= HighlightElement_Leave;
                    this._lednLeftTeamScore.Enter -= HighlightElement_Enter;
                }

                this._lednLeftTeamScore = value;
                if (this._lednLeftTeamScore != null)
                {
                    this._lednLeftTeamScore.Leave += HighlightElement_Leave;
                    this._lednLeftTeamScore.Enter += HighlightElement_Enter;
                }
            }
        }

        internal virtual PictureBox picScoreboardLogo
        {
            get
            {
                return this._picScoreboardLogo;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._picScoreboardLogo = value;
            }
        }

        internal virtual Highlight ctlHighlight
        {
            get
            {
                return this._ctlHighlight;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._ctlHighlight = value;
            }
        }

        internal virtual Panel pnlRightIndicators
        {
            get
            {
                return this._pnlRightIndicators;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._pnlRightIndicators = value;
            }
        }

        internal virtual TriangleShape tsPossessionRight
        {
            get
            {
                return this._tsPossessionRight;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._tsPossessionRight = value;
            }
        }

        internal virtual PictureBox picTeamLogoRight
        {
            get
            {
                return this._picTeamLogoRight;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._picTeamLogoRight = value;
            }
        }

        internal virtual PictureBox picTeamLogoLeft
        {
            get
            {
                return this._picTeamLogoLeft;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._picTeamLogoLeft = value;
            }
        }

        internal virtual Panel pnlLeftIndicators
        {
            get
            {
                return this._pnlLeftIndicators;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._pnlLeftIndicators = value;
            }
        }

        internal virtual TriangleShape tsPossessionLeft
        {
            get
            {
                return this._tsPossessionLeft;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._tsPossessionLeft = value;
            }
        }

        internal virtual Label lblRightPlayerScore
        {
            get
            {
                return this._lblRightPlayerScore;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._lblRightPlayerScore = value;
            }
        }

        internal virtual Label lblLeftPlayerScore
        {
            get
            {
                return this._lblLeftPlayerScore;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._lblLeftPlayerScore = value;
            }
        }

        internal virtual TableLayoutPanel tlpTop
        {
            get
            {
                return this._tlpTop;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._tlpTop = value;
            }
        }

        internal virtual ContentDisplay cdTopDisplayContent
        {
            get
            {
                return this._cdTopDisplayContent;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._cdTopDisplayContent = value;
            }
        }

        internal virtual PictureBox picPictureTopRightPicture
        {
            get
            {
                return this._picPictureTopRightPicture;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._picPictureTopRightPicture = value;
            }
        }

        internal virtual PictureBox picPictureTopLeftPicture
        {
            get
            {
                return this._picPictureTopLeftPicture;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._picPictureTopLeftPicture = value;
            }
        }

        internal virtual LEDTime ledtMainClock
        {
            get
            {
                return this._ledtMainClock;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (this._ledtMainClock != null)
                {
                    this._ledtMainClock.Leave -= HighlightElement_Leave;
                    this._ledtMainClock.Enter -= HighlightElement_Enter;
                }

                this._ledtMainClock = value;
                if (this._ledtMainClock != null)
                {
                    this._ledtMainClock.Leave += HighlightElement_Leave;
                    this._ledtMainClock.Enter += HighlightElement_Enter;
                }
            }
        }

        internal virtual LEDNumber lednMatchNumber
        {
            get
            {
                return this._lednMatchNumber;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (this._lednMatchNumber != null)
                {
                    this._lednMatchNumber.Leave -= HighlightElement_Leave;
                    this._lednMatchNumber.Enter -= HighlightElement_Enter;
                }

                this._lednMatchNumber = value;
                if (this._lednMatchNumber != null)
                {
                    this._lednMatchNumber.Leave += HighlightElement_Leave;
                    this._lednMatchNumber.Enter += HighlightElement_Enter;
                }
            }
        }

        internal virtual Label lblLeftTeamScore
        {
            get
            {
                return this._lblLeftTeamScore;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._lblLeftTeamScore = value;
            }
        }

        internal virtual Label lblMatchNumber
        {
            get
            {
                return this._lblMatchNumber;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._lblMatchNumber = value;
            }
        }

        internal virtual LEDNumber lednLeftPlayerScore
        {
            get
            {
                return this._lednLeftPlayerScore;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (this._lednLeftPlayerScore != null)
                {
                    this._lednLeftPlayerScore.Leave -= HighlightElement_Leave;
                    this._lednLeftPlayerScore.Enter -= HighlightElement_Enter;
                }

                this._lednLeftPlayerScore = value;
                if (this._lednLeftPlayerScore != null)
                {
                    this._lednLeftPlayerScore.Leave += HighlightElement_Leave;
                    this._lednLeftPlayerScore.Enter += HighlightElement_Enter;
                }
            }
        }

        internal virtual LEDNumber lednWeight
        {
            get
            {
                return this._lednWeight;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (this._lednWeight != null)
                {
                    this._lednWeight.Leave -= HighlightElement_Leave;
                    this._lednWeight.Enter -= HighlightElement_Enter;
                }

                this._lednWeight = value;
                if (this._lednWeight != null)
                {
                    this._lednWeight.Leave += HighlightElement_Leave;
                    this._lednWeight.Enter += HighlightElement_Enter;
                }
            }
        }

        internal virtual Label lblWeight
        {
            get
            {
                return this._lblWeight;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._lblWeight = value;
            }
        }

        internal virtual Label lblPeriod
        {
            get
            {
                return this._lblPeriod;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._lblPeriod = value;
            }
        }

        internal virtual LEDNumber lednRightPlayerScore
        {
            get
            {
                return this._lednRightPlayerScore;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (this._lednRightPlayerScore != null)
                {
                    this._lednRightPlayerScore.Leave -= HighlightElement_Leave;
                    this._lednRightPlayerScore.Enter -= HighlightElement_Enter;
                }

                this._lednRightPlayerScore = value;
                if (this._lednRightPlayerScore != null)
                {
                    this._lednRightPlayerScore.Leave += HighlightElement_Leave;
                    this._lednRightPlayerScore.Enter += HighlightElement_Enter;
                }
            }
        }

        internal virtual Label lblCreatedBy
        {
            get
            {
                return this._lblCreatedBy;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._lblCreatedBy = value;
            }
        }

        internal virtual Label lblRightTeamScore
        {
            get
            {
                return this._lblRightTeamScore;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._lblRightTeamScore = value;
            }
        }

        internal virtual LEDNumber lednPeriod
        {
            get
            {
                return this._lednPeriod;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (this._lednPeriod != null)
                {
                    this._lednPeriod.Leave -= HighlightElement_Leave;
                    this._lednPeriod.Enter -= HighlightElement_Enter;
                }

                this._lednPeriod = value;
                if (this._lednPeriod != null)
                {
                    this._lednPeriod.Leave += HighlightElement_Leave;
                    this._lednPeriod.Enter += HighlightElement_Enter;
                }
            }
        }

        internal virtual RectangleShape shpMainClockBorder
        {
            get
            {
                return this._shpMainClockBorder;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._shpMainClockBorder = value;
            }
        }

        internal virtual ShapeContainer ShapeContainer1
        {
            get
            {
                return this._ShapeContainer1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._ShapeContainer1 = value;
            }
        }

        private void MainClockSourceSelector_SetSource(MainClockSourceOption SourceOption)
        {
            this.m_oMainClockHandler.Source = SourceOption.Source;
            this.m_oMainClockHandler.Controller = SourceOption.Controller;
        }

        private TimeHandler m_oMainClockHandler
        {
            get
            {
                return this._m_oMainClockHandler;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._m_oMainClockHandler = value;
            }
        }

        private NumberHandler m_oLeftPlayerScoreHandler
        {
            get
            {
                return this._m_oLeftPlayerScoreHandler;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._m_oLeftPlayerScoreHandler = value;
            }
        }

        private NumberHandler m_oMatchNumberHandler
        {
            get
            {
                return this._m_oMatchNumberHandler;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._m_oMatchNumberHandler = value;
            }
        }

        private NumberHandler m_oLeftTeamScoreHandler
        {
            get
            {
                return this._m_oLeftTeamScoreHandler;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._m_oLeftTeamScoreHandler = value;
            }
        }

        private NumberHandler m_oRightPlayerScoreHandler
        {
            get
            {
                return this._m_oRightPlayerScoreHandler;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._m_oRightPlayerScoreHandler = value;
            }
        }

        private NumberHandler m_oWeightHandler
        {
            get
            {
                return this._m_oWeightHandler;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._m_oWeightHandler = value;
            }
        }

        private NumberHandler m_oRightTeamScoreHandler
        {
            get
            {
                return this._m_oRightTeamScoreHandler;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._m_oRightTeamScoreHandler = value;
            }
        }

        private NumberHandler m_oPeriodHandler
        {
            get
            {
                return this._m_oPeriodHandler;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._m_oPeriodHandler = value;
            }
        }

        private SourceGenericWatcher<string> m_oCreatedByWatcher
        {
            get
            {
                return this._m_oCreatedByWatcher;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (this._m_oCreatedByWatcher != null)
                {
                    this._m_oCreatedByWatcher.DataChanged -= m_oCreatedByWatcher_DataChanged;
                }

                this._m_oCreatedByWatcher = value;
                if (this._m_oCreatedByWatcher != null)
                {
                    this._m_oCreatedByWatcher.DataChanged += m_oCreatedByWatcher_DataChanged;
                }
            }
        }

        private GALRARIX.Common.VideoPlayer.ExternalController m_oVideoPlayerController
        {
            get
            {
                return this._m_oVideoPlayerController;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._m_oVideoPlayerController = value;
            }
        }
    }
}
