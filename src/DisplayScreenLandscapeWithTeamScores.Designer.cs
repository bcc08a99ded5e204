using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.PowerPacks;
using GALRARIX.LED;
using System.Threading;

namespace Wrestling_Scoreboard_Standard
{
    [DesignerGenerated]
    internal class DisplayScreenLandscapeWithTeamScores : ScoreboardScreenControlBase
    {
        private IContainer components;

        private GALRARIX.LED.LEDNumber _lednRightTeamScore;
        private GALRARIX.LED.LEDNumber _lednLeftTeamScore;
        private GALRARIX.LED.LEDTime _ledtMainClock;
        private GALRARIX.LED.LEDNumber _lednMatchNumber;
        private GALRARIX.LED.LEDNumber _lednLeftPlayerScore;
        private GALRARIX.LED.LEDNumber _lednWeight;
        private GALRARIX.LED.LEDNumber _lednRightPlayerScore;
        private GALRARIX.LED.LEDNumber _lednPeriod;

        internal PictureBox picScoreboardLogo;
        internal GALRARIX.Common.Highlight ctlHighlight;
        internal Panel pnlRightIndicators;
        internal GALRARIX.Common.TriangleShape tsPossessionRight;
        internal PictureBox picTeamLogoRight;
        internal PictureBox picTeamLogoLeft;
        internal Panel pnlLeftIndicators;
        internal GALRARIX.Common.TriangleShape tsPossessionLeft;
        internal Label lblRightPlayerScore;
        internal Label lblLeftPlayerScore;
        internal TableLayoutPanel tlpTop;
        internal GALRARIX.Common.ContentDisplay cdTopDisplayContent;
        internal PictureBox picPictureTopRightPicture;
        internal PictureBox picPictureTopLeftPicture;
        internal Label lblLeftTeamScore;
        internal Label lblMatchNumber;
        internal Label lblWeight;
        internal Label lblPeriod;
        internal Label lblCreatedBy;
        internal Label lblRightTeamScore;
        internal RectangleShape shpMainClockBorder;
        internal ShapeContainer ShapeContainer1;

        [DebuggerNonUserCode]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                    components.Dispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        [DebuggerStepThrough]
        private void InitializeComponent()
        {
            this.lednRightTeamScore = new GALRARIX.LED.LEDNumber();
            this.lednLeftTeamScore = new GALRARIX.LED.LEDNumber();
            this.picScoreboardLogo = new PictureBox();
            this.ctlHighlight = new GALRARIX.Common.Highlight();
            this.pnlRightIndicators = new Panel();
            this.tsPossessionRight = new GALRARIX.Common.TriangleShape();
            this.picTeamLogoRight = new PictureBox();
            this.picTeamLogoLeft = new PictureBox();
            this.pnlLeftIndicators = new Panel();
            this.tsPossessionLeft = new GALRARIX.Common.TriangleShape();
            this.lblRightPlayerScore = new Label();
            this.lblLeftPlayerScore = new Label();
            this.tlpTop = new TableLayoutPanel();
            this.cdTopDisplayContent = new GALRARIX.Common.ContentDisplay();
            this.picPictureTopRightPicture = new PictureBox();
            this.picPictureTopLeftPicture = new PictureBox();
            this.ledtMainClock = new GALRARIX.LED.LEDTime();
            this.lednMatchNumber = new GALRARIX.LED.LEDNumber();
            this.lblLeftTeamScore = new Label();
            this.lblMatchNumber = new Label();
            this.lednLeftPlayerScore = new GALRARIX.LED.LEDNumber();
            this.lednWeight = new GALRARIX.LED.LEDNumber();
            this.lblWeight = new Label();
            this.lblPeriod = new Label();
            this.lednRightPlayerScore = new GALRARIX.LED.LEDNumber();
            this.lblCreatedBy = new Label();
            this.lblRightTeamScore = new Label();
            this.lednPeriod = new GALRARIX.LED.LEDNumber();
            this.shpMainClockBorder = new RectangleShape();
            this.ShapeContainer1 = new ShapeContainer();
            ((ISupportInitialize)this.picScoreboardLogo).BeginInit();
            this.pnlRightIndicators.SuspendLayout();
            ((ISupportInitialize)this.picTeamLogoRight).BeginInit();
            ((ISupportInitialize)this.picTeamLogoLeft).BeginInit();
            this.pnlLeftIndicators.SuspendLayout();
            this.tlpTop.SuspendLayout();
            ((ISupportInitialize)this.picPictureTopRightPicture).BeginInit();
            ((ISupportInitialize)this.picPictureTopLeftPicture).BeginInit();
            this.SuspendLayout();
            //
            // lednRightTeamScore
            //
            this.lednRightTeamScore.BackColor = Color.Black;
            this.lednRightTeamScore.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.lednRightTeamScore.Font = new Font("Microsoft Sans Serif", 8.25F);
            this.lednRightTeamScore.FontDigitFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            this.lednRightTeamScore.FontSize = 67;
            this.lednRightTeamScore.ForeColor = Color.Red;
            this.lednRightTeamScore.Location = new Point(736, 459);
            this.lednRightTeamScore.MaxValue = 199L;
            this.lednRightTeamScore.Name = "lednRightTeamScore";
            this.lednRightTeamScore.PaddingHoriz = 6;
            this.lednRightTeamScore.PaddingVertical = 5;
            this.lednRightTeamScore.Size = new Size(124, 77);
            this.lednRightTeamScore.Spacing = 15;
            this.lednRightTeamScore.TabIndex = 7;
            this.lednRightTeamScore.Text = "199";
            //
            // lednLeftTeamScore
            //
            this.lednLeftTeamScore.BackColor = Color.Black;
            this.lednLeftTeamScore.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.lednLeftTeamScore.Font = new Font("Microsoft Sans Serif", 8.25F);
            this.lednLeftTeamScore.FontDigitFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            this.lednLeftTeamScore.FontSize = 67;
            this.lednLeftTeamScore.ForeColor = Color.FromArgb(0, 192, 0);
            this.lednLeftTeamScore.Location = new Point(100, 459);
            this.lednLeftTeamScore.MaxValue = 199L;
            this.lednLeftTeamScore.Name = "lednLeftTeamScore";
            this.lednLeftTeamScore.PaddingHoriz = 6;
            this.lednLeftTeamScore.PaddingVertical = 5;
            this.lednLeftTeamScore.Size = new Size(124, 77);
            this.lednLeftTeamScore.Spacing = 15;
            this.lednLeftTeamScore.TabIndex = 6;
            this.lednLeftTeamScore.Text = "199";
            //
            // picScoreboardLogo
            //
            this.picScoreboardLogo.Location = new Point(352, 402);
            this.picScoreboardLogo.Name = "picScoreboardLogo";
            this.picScoreboardLogo.Size = new Size(257, 134);
            this.picScoreboardLogo.SizeMode = PictureBoxSizeMode.Zoom;
            this.picScoreboardLogo.TabIndex = 813;
            this.picScoreboardLogo.TabStop = false;
            //
            // ctlHighlight
            //
            this.ctlHighlight.BackColor = Color.FromArgb(255, 128, 0);
            this.ctlHighlight.HideHighlight = false;
            this.ctlHighlight.Location = new Point(643, 217);
            this.ctlHighlight.Name = "ctlHighlight";
            this.ctlHighlight.Size = new Size(30, 22);
            this.ctlHighlight.TabIndex = 802;
            this.ctlHighlight.TabStop = false;
            this.ctlHighlight.Thickness = 3L;
            this.ctlHighlight.ThicknessProportion = 1F;
            //
            // pnlRightIndicators
            //
            this.pnlRightIndicators.BackColor = Color.Black;
            this.pnlRightIndicators.Controls.Add(this.tsPossessionRight);
            this.pnlRightIndicators.Location = new Point(545, 505);
            this.pnlRightIndicators.Name = "pnlRightIndicators";
            this.pnlRightIndicators.Size = new Size(154, 52);
            this.pnlRightIndicators.TabIndex = 801;
            this.pnlRightIndicators.Visible = false;
            //
            // tsPossessionRight
            //
            this.tsPossessionRight.BackColor = Color.FromArgb(255, 128, 0);
            this.tsPossessionRight.BorderColor = Color.Black;
            this.tsPossessionRight.BorderWidth = 0;
            this.tsPossessionRight.Location = new Point(118, 13);
            this.tsPossessionRight.Name = "tsPossessionRight";
            this.tsPossessionRight.Size = new Size(27, 27);
            this.tsPossessionRight.TabIndex = 2;
            this.tsPossessionRight.TabStop = false;
            this.tsPossessionRight.TriangleDirection = GALRARIX.Common.TriangleShape.TriangleDirectionEnum.Right;
            //
            // picTeamLogoRight
            //
            this.picTeamLogoRight.BackColor = Color.Transparent;
            this.picTeamLogoRight.Location = new Point(919, 148);
            this.picTeamLogoRight.Margin = new Padding(6, 0, 0, 0);
            this.picTeamLogoRight.Name = "picTeamLogoRight";
            this.picTeamLogoRight.Size = new Size(34, 34);
            this.picTeamLogoRight.SizeMode = PictureBoxSizeMode.Zoom;
            this.picTeamLogoRight.TabIndex = 814;
            this.picTeamLogoRight.TabStop = false;
            this.picTeamLogoRight.Visible = false;
            //
            // picTeamLogoLeft
            //
            this.picTeamLogoLeft.BackColor = Color.Transparent;
            this.picTeamLogoLeft.Location = new Point(7, 159);
            this.picTeamLogoLeft.Margin = new Padding(0, 0, 6, 0);
            this.picTeamLogoLeft.Name = "picTeamLogoLeft";
            this.picTeamLogoLeft.Size = new Size(34, 34);
            this.picTeamLogoLeft.SizeMode = PictureBoxSizeMode.Zoom;
            this.picTeamLogoLeft.TabIndex = 815;
            this.picTeamLogoLeft.TabStop = false;
            this.picTeamLogoLeft.Visible = false;
            //
            // pnlLeftIndicators
            //
            this.pnlLeftIndicators.BackColor = Color.Black;
            this.pnlLeftIndicators.Controls.Add(this.tsPossessionLeft);
            this.pnlLeftIndicators.Location = new Point(290, 505);
            this.pnlLeftIndicators.Name = "pnlLeftIndicators";
            this.pnlLeftIndicators.Size = new Size(154, 52);
            this.pnlLeftIndicators.TabIndex = 798;
            this.pnlLeftIndicators.Visible = false;
            //
            // tsPossessionLeft
            //
            this.tsPossessionLeft.BackColor = Color.FromArgb(255, 128, 0);
            this.tsPossessionLeft.BorderColor = Color.Black;
            this.tsPossessionLeft.BorderWidth = 0;
            this.tsPossessionLeft.Location = new Point(9, 13);
            this.tsPossessionLeft.Name = "tsPossessionLeft";
            this.tsPossessionLeft.Size = new Size(27, 27);
            this.tsPossessionLeft.TabIndex = 0;
            this.tsPossessionLeft.TabStop = false;
            this.tsPossessionLeft.TriangleDirection = GALRARIX.Common.TriangleShape.TriangleDirectionEnum.Left;
            //
            // lblRightPlayerScore
            //
            this.lblRightPlayerScore.BackColor = Color.Transparent;
            this.lblRightPlayerScore.Font = new Font("Arial", 33F, FontStyle.Bold | FontStyle.Underline);
            this.lblRightPlayerScore.ForeColor = Color.Black;
            this.lblRightPlayerScore.Location = new Point(643, 81);
            this.lblRightPlayerScore.Name = "lblRightPlayerScore";
            this.lblRightPlayerScore.Size = new Size(310, 55);
            this.lblRightPlayerScore.TabIndex = 803;
            this.lblRightPlayerScore.Text = "TEAM 2 PLY";
            this.lblRightPlayerScore.TextAlign = ContentAlignment.MiddleCenter;
            this.lblRightPlayerScore.UseMnemonic = false;
            //
            // lblLeftPlayerScore
            //
            this.lblLeftPlayerScore.BackColor = Color.Transparent;
            this.lblLeftPlayerScore.Font = new Font("Arial", 33F, FontStyle.Bold | FontStyle.Underline);
            this.lblLeftPlayerScore.ForeColor = Color.Black;
            this.lblLeftPlayerScore.Location = new Point(7, 81);
            this.lblLeftPlayerScore.Name = "lblLeftPlayerScore";
            this.lblLeftPlayerScore.Size = new Size(310, 55);
            this.lblLeftPlayerScore.TabIndex = 796;
            this.lblLeftPlayerScore.Text = "TEAM 1 PLY";
            this.lblLeftPlayerScore.TextAlign = ContentAlignment.MiddleCenter;
            this.lblLeftPlayerScore.UseMnemonic = false;
            //
            // tlpTop
            //
            this.tlpTop.ColumnCount = 3;
            this.tlpTop.ColumnStyles.Add(new ColumnStyle());
            this.tlpTop.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F));
            this.tlpTop.ColumnStyles.Add(new ColumnStyle());
            this.tlpTop.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 20F));
            this.tlpTop.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 20F));
            this.tlpTop.Controls.Add(this.cdTopDisplayContent, 1, 0);
            this.tlpTop.Controls.Add(this.picPictureTopRightPicture, 2, 0);
            this.tlpTop.Controls.Add(this.picPictureTopLeftPicture, 0, 0);
            this.tlpTop.Location = new Point(7, 7);
            this.tlpTop.Name = "tlpTop";
            this.tlpTop.RowCount = 1;
            this.tlpTop.RowStyles.Add(new RowStyle(SizeType.Percent, 100F));
            this.tlpTop.Size = new Size(946, 68);
            this.tlpTop.TabIndex = 793;
            //
            // cdTopDisplayContent
            //
            this.cdTopDisplayContent.AllowMessageWordWrap = false;
            this.cdTopDisplayContent.BackColor = Color.Transparent;
            this.cdTopDisplayContent.Dock = DockStyle.Fill;
            this.cdTopDisplayContent.Location = new Point(156, 0);
            this.cdTopDisplayContent.Margin = new Padding(0);
            this.cdTopDisplayContent.MessageFont = new Font("Microsoft Sans Serif", 12F);
            this.cdTopDisplayContent.Name = "cdTopDisplayContent";
            this.cdTopDisplayContent.Options = null;
            this.cdTopDisplayContent.Size = new Size(634, 68);
            this.cdTopDisplayContent.TabIndex = 0;
            this.cdTopDisplayContent.TabStop = false;
            //
            // picPictureTopRightPicture
            //
            this.picPictureTopRightPicture.BackColor = Color.Transparent;
            this.picPictureTopRightPicture.Location = new Point(796, 0);
            this.picPictureTopRightPicture.Margin = new Padding(6, 0, 0, 0);
            this.picPictureTopRightPicture.Name = "picPictureTopRightPicture";
            this.picPictureTopRightPicture.Size = new Size(150, 68);
            this.picPictureTopRightPicture.SizeMode = PictureBoxSizeMode.Zoom;
            this.picPictureTopRightPicture.TabIndex = 760;
            this.picPictureTopRightPicture.TabStop = false;
            //
            // picPictureTopLeftPicture
            //
            this.picPictureTopLeftPicture.BackColor = Color.Transparent;
            this.picPictureTopLeftPicture.Location = new Point(0, 0);
            this.picPictureTopLeftPicture.Margin = new Padding(0, 0, 6, 0);
            this.picPictureTopLeftPicture.Name = "picPictureTopLeftPicture";
            this.picPictureTopLeftPicture.Size = new Size(150, 68);
            this.picPictureTopLeftPicture.SizeMode = PictureBoxSizeMode.Zoom;
            this.picPictureTopLeftPicture.TabIndex = 759;
            this.picPictureTopLeftPicture.TabStop = false;
            //
            // ledtMainClock
            //
            this.ledtMainClock.BackColor = Color.Black;
            this.ledtMainClock.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.ledtMainClock.FontDigitFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            this.ledtMainClock.FontSize = 90;
            this.ledtMainClock.ForeColor = Color.Red;
            this.ledtMainClock.Location = new Point(338, 91);
            this.ledtMainClock.Name = "ledtMainClock";
            this.ledtMainClock.PaddingHoriz = 9;
            this.ledtMainClock.PaddingSeparator = 13;
            this.ledtMainClock.PaddingVertical = 6;
            this.ledtMainClock.Parts = new long[] { 99L, 99L };
            this.ledtMainClock.SeparatorColor = Color.White;
            this.ledtMainClock.ShowSeparators = true;
            this.ledtMainClock.Size = new Size(284, 102);
            this.ledtMainClock.Spacing = 15;
            this.ledtMainClock.TabIndex = 1;
            this.ledtMainClock.Text = "23:45";
            this.ledtMainClock.TextMode = GALRARIX.LED.LEDTime.TextModeEnum.Interpreted;
            //
            // lednMatchNumber
            //
            this.lednMatchNumber.BackColor = Color.Black;
            this.lednMatchNumber.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.lednMatchNumber.Font = new Font("Microsoft Sans Serif", 8.25F);
            this.lednMatchNumber.FontDigitFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            this.lednMatchNumber.FontSize = 67;
            this.lednMatchNumber.ForeColor = Color.FromArgb(0, 192, 0);
            this.lednMatchNumber.Location = new Point(60, 305);
            this.lednMatchNumber.MaxValue = 9999L;
            this.lednMatchNumber.Name = "lednMatchNumber";
            this.lednMatchNumber.PaddingHoriz = 6;
            this.lednMatchNumber.PaddingVertical = 5;
            this.lednMatchNumber.Size = new Size(205, 77);
            this.lednMatchNumber.Spacing = 15;
            this.lednMatchNumber.TabIndex = 3;
            this.lednMatchNumber.Text = "8888";
            //
            // lblLeftTeamScore
            //
            this.lblLeftTeamScore.Font = new Font("Arial", 27F, FontStyle.Bold | FontStyle.Underline);
            this.lblLeftTeamScore.ForeColor = Color.Black;
            this.lblLeftTeamScore.Location = new Point(7, 408);
            this.lblLeftTeamScore.Name = "lblLeftTeamScore";
            this.lblLeftTeamScore.Size = new Size(310, 47);
            this.lblLeftTeamScore.TabIndex = 807;
            this.lblLeftTeamScore.Text = "TEAM 1 NAME";
            this.lblLeftTeamScore.TextAlign = ContentAlignment.MiddleCenter;
            this.lblLeftTeamScore.UseMnemonic = false;
            //
            // lblMatchNumber
            //
            this.lblMatchNumber.Font = new Font("Arial", 27F, FontStyle.Bold | FontStyle.Underline);
            this.lblMatchNumber.ForeColor = Color.Black;
            this.lblMatchNumber.Location = new Point(7, 254);
            this.lblMatchNumber.Name = "lblMatchNumber";
            this.lblMatchNumber.Size = new Size(310, 47);
            this.lblMatchNumber.TabIndex = 805;
            this.lblMatchNumber.Text = "MATCH";
            this.lblMatchNumber.TextAlign = ContentAlignment.MiddleCenter;
            this.lblMatchNumber.UseMnemonic = false;
            //
            // lednLeftPlayerScore
            //
            this.lednLeftPlayerScore.BackColor = Color.Black;
            this.lednLeftPlayerScore.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.lednLeftPlayerScore.Font = new Font("Microsoft Sans Serif", 8.25F);
            this.lednLeftPlayerScore.FontDigitFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            this.lednLeftPlayerScore.FontSize = 75;
            this.lednLeftPlayerScore.ForeColor = Color.FromArgb(0, 192, 0);
            this.lednLeftPlayerScore.Location = new Point(105, 140);
            this.lednLeftPlayerScore.MaxValue = 99L;
            this.lednLeftPlayerScore.Name = "lednLeftPlayerScore";
            this.lednLeftPlayerScore.PaddingHoriz = 7;
            this.lednLeftPlayerScore.PaddingVertical = 6;
            this.lednLeftPlayerScore.Size = new Size(115, 87);
            this.lednLeftPlayerScore.Spacing = 17;
            this.lednLeftPlayerScore.TabIndex = 0;
            this.lednLeftPlayerScore.Text = "88";
            //
            // lednWeight
            //
            this.lednWeight.BackColor = Color.Black;
            this.lednWeight.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.lednWeight.Font = new Font("Microsoft Sans Serif", 8.25F);
            this.lednWeight.FontDigitFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            this.lednWeight.FontSize = 67;
            this.lednWeight.ForeColor = Color.FromArgb(0, 192, 0);
            this.lednWeight.Location = new Point(722, 305);
            this.lednWeight.MaxValue = 999L;
            this.lednWeight.Name = "lednWeight";
            this.lednWeight.PaddingHoriz = 6;
            this.lednWeight.PaddingVertical = 5;
            this.lednWeight.Size = new Size(153, 77);
            this.lednWeight.Spacing = 15;
            this.lednWeight.TabIndex = 5;
            this.lednWeight.Text = "888";
            //
            // lblWeight
            //
            this.lblWeight.Font = new Font("Arial", 27F, FontStyle.Bold | FontStyle.Underline);
            this.lblWeight.ForeColor = Color.Black;
            this.lblWeight.Location = new Point(643, 254);
            this.lblWeight.Name = "lblWeight";
            this.lblWeight.Size = new Size(310, 47);
            this.lblWeight.TabIndex = 811;
            this.lblWeight.Text = "WEIGHT";
            this.lblWeight.TextAlign = ContentAlignment.MiddleCenter;
            this.lblWeight.UseMnemonic = false;
            //
            // lblPeriod
            //
            this.lblPeriod.Font = new Font("Arial", 27F, FontStyle.Bold | FontStyle.Underline);
            this.lblPeriod.ForeColor = Color.Black;
            this.lblPeriod.Location = new Point(330, 254);
            this.lblPeriod.Name = "lblPeriod";
            this.lblPeriod.Size = new Size(300, 47);
            this.lblPeriod.TabIndex = 799;
            this.lblPeriod.Text = "PERIOD";
            this.lblPeriod.TextAlign = ContentAlignment.MiddleCenter;
            this.lblPeriod.UseMnemonic = false;
            //
            // lednRightPlayerScore
            //
            this.lednRightPlayerScore.BackColor = Color.Black;
            this.lednRightPlayerScore.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.lednRightPlayerScore.Font = new Font("Microsoft Sans Serif", 8.25F);
            this.lednRightPlayerScore.FontDigitFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            this.lednRightPlayerScore.FontSize = 75;
            this.lednRightPlayerScore.ForeColor = Color.Red;
            this.lednRightPlayerScore.Location = new Point(741, 140);
            this.lednRightPlayerScore.MaxValue = 99L;
            this.lednRightPlayerScore.Name = "lednRightPlayerScore";
            this.lednRightPlayerScore.PaddingHoriz = 7;
            this.lednRightPlayerScore.PaddingVertical = 6;
            this.lednRightPlayerScore.Size = new Size(115, 87);
            this.lednRightPlayerScore.Spacing = 17;
            this.lednRightPlayerScore.TabIndex = 2;
            this.lednRightPlayerScore.Text = "88";
            //
            // lblCreatedBy
            //
            this.lblCreatedBy.Font = new Font("Arial", 10F, FontStyle.Bold);
            this.lblCreatedBy.ForeColor = Color.Black;
            this.lblCreatedBy.Location = new Point(330, 212);
            this.lblCreatedBy.Name = "lblCreatedBy";
            this.lblCreatedBy.Size = new Size(300, 20);
            this.lblCreatedBy.TabIndex = 795;
            this.lblCreatedBy.Text = "www.displaymaker.example";
            this.lblCreatedBy.TextAlign = ContentAlignment.MiddleCenter;
            this.lblCreatedBy.UseMnemonic = false;
            //
            // lblRightTeamScore
            //
            this.lblRightTeamScore.Font = new Font("Arial", 27F, FontStyle.Bold | FontStyle.Underline);
            this.lblRightTeamScore.ForeColor = Color.Black;
            this.lblRightTeamScore.Location = new Point(643, 408);
            this.lblRightTeamScore.Name = "lblRightTeamScore";
            this.lblRightTeamScore.Size = new Size(310, 47);
            this.lblRightTeamScore.TabIndex = 809;
            this.lblRightTeamScore.Text = "TEAM 2 NAME";
            this.lblRightTeamScore.TextAlign = ContentAlignment.MiddleCenter;
            this.lblRightTeamScore.UseMnemonic = false;
            //
            // lednPeriod
            //
            this.lednPeriod.BackColor = Color.Black;
            this.lednPeriod.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
            this.lednPeriod.Font = new Font("Microsoft Sans Serif", 8.25F);
            this.lednPeriod.FontDigitFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            this.lednPeriod.FontSize = 67;
            this.lednPeriod.ForeColor = Color.FromArgb(0, 192, 0);
            this.lednPeriod.Location = new Point(454, 305);
            this.lednPeriod.MaxValue = 9L;
            this.lednPeriod.Name = "lednPeriod";
            this.lednPeriod.PaddingHoriz = 6;
            this.lednPeriod.PaddingVertical = 5;
            this.lednPeriod.Size = new Size(49, 77);
            this.lednPeriod.Spacing = 5;
            this.lednPeriod.TabIndex = 4;
            this.lednPeriod.Text = "9";
            //
            // shpMainClockBorder
            //
            this.shpMainClockBorder.BorderColor = Color.Black;
            this.shpMainClockBorder.BorderWidth = 6;
            this.shpMainClockBorder.FillColor = Color.Transparent;
            this.shpMainClockBorder.Location = new Point(330, 83);
            this.shpMainClockBorder.Name = "shpMainClockBorder";
            this.shpMainClockBorder.SelectionColor = Color.Transparent;
            this.shpMainClockBorder.Size = new Size(300, 118);
            //
            // ShapeContainer1
            //
            this.ShapeContainer1.Location = new Point(0, 0);
            this.ShapeContainer1.Margin = new Padding(0);
            this.ShapeContainer1.Name = "ShapeContainer1";
            this.ShapeContainer1.Shapes.AddRange(new Shape[] { this.shpMainClockBorder });
            this.ShapeContainer1.Size = new Size(960, 540);
            this.ShapeContainer1.TabIndex = 816;
            this.ShapeContainer1.TabStop = false;
            //
            // DisplayScreenLandscapeWithTeamScores
            //
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.BackColor = Color.Transparent;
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
            this.Name = "DisplayScreenLandscapeWithTeamScores";
            this.Size = new Size(960, 540);
            ((ISupportInitialize)this.picScoreboardLogo).EndInit();
            this.pnlRightIndicators.ResumeLayout(false);
            ((ISupportInitialize)this.picTeamLogoRight).EndInit();
            ((ISupportInitialize)this.picTeamLogoLeft).EndInit();
            this.pnlLeftIndicators.ResumeLayout(false);
            this.tlpTop.ResumeLayout(false);
            ((ISupportInitialize)this.picPictureTopRightPicture).EndInit();
            ((ISupportInitialize)this.picPictureTopLeftPicture).EndInit();
            this.ResumeLayout(false);
        }

        internal virtual GALRARIX.LED.LEDNumber lednRightTeamScore
        {
            get { return _lednRightTeamScore; }
            set { SetHighlightElement(ref _lednRightTeamScore, value); }
        }

        internal virtual GALRARIX.LED.LEDNumber lednLeftTeamScore
        {
            get { return _lednLeftTeamScore; }
            set { SetHighlightElement(ref _lednLeftTeamScore, value); }
        }

        internal virtual GALRARIX.LED.LEDTime ledtMainClock
        {
            get { return _ledtMainClock; }
            set { SetHighlightElement(ref _ledtMainClock, value); }
        }

        internal virtual GALRARIX.LED.LEDNumber lednMatchNumber
        {
            get { return _lednMatchNumber; }
            set { SetHighlightElement(ref _lednMatchNumber, value); }
        }

        internal virtual GALRARIX.LED.LEDNumber lednLeftPlayerScore
        {
            get { return _lednLeftPlayerScore; }
            set { SetHighlightElement(ref _lednLeftPlayerScore, value); }
        }

        internal virtual GALRARIX.LED.LEDNumber lednWeight
        {
            get { return _lednWeight; }
            set { SetHighlightElement(ref _lednWeight, value); }
        }

        internal virtual GALRARIX.LED.LEDNumber lednRightPlayerScore
        {
            get { return _lednRightPlayerScore; }
            set { SetHighlightElement(ref _lednRightPlayerScore, value); }
        }

        internal virtual GALRARIX.LED.LEDNumber lednPeriod
        {
            get { return _lednPeriod; }
            set { SetHighlightElement(ref _lednPeriod, value); }
        }

        /// <summary>Moves the highlight Enter/Leave handlers from the old control to the new one.</summary>
        private void SetHighlightElement<T>(ref T TheField, T TheControl) where T : Control
        {
            if (TheField != null)
            {
                TheField.Leave -= HighlightElement_Leave;
                TheField.Enter -= HighlightElement_Enter;
            }
            TheField = TheControl;
            if (TheField != null)
            {
                TheField.Leave += HighlightElement_Leave;
                TheField.Enter += HighlightElement_Enter;
            }
        }

        private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<string> m_oCreatedByWatcher
        {
            get { return _m_oCreatedByWatcher; }
            set
            {
                if (_m_oCreatedByWatcher != null)
                    _m_oCreatedByWatcher.DataChanged -= m_oCreatedByWatcher_DataChanged;
                _m_oCreatedByWatcher = value;
                if (_m_oCreatedByWatcher != null)
                    _m_oCreatedByWatcher.DataChanged += m_oCreatedByWatcher_DataChanged;
            }
        }

        public DisplayScreenLandscapeWithTeamScores(Wrestling_Scoreboard_Standard.WrestlingScoreboardStandard TheScoreboard) : base(TheScoreboard)
        {
            Disposed += DisplayScreenLandscapeWithTeamScores_Disposed;
            SizeChanged += DisplayScreenLandscapeWithTeamScores_SizeChanged;
            CodeResizingChanged += DisplayScreenLandscapeWithTeamScores_CodeResizingChanged;
            IsFormActiveChanged += DisplayScreenLandscapeWithTeamScores_IsFormActiveChanged;
            m_oMainClockSourceSelector = new GALRARIX.ScoreboardComponentsGeneric.SourceSelector<WrestlingScoreboardStandard.MainClockSourceEnum, MainClockSourceOption>(SetMainClockSource);
            this.m_oMainClockHandler = new GALRARIX.TimeComponents.TimeHandler(GALRARIX.TimeComponents.TimeHandler.TimeModeEnum.MinutesSeconds, GALRARIX.TimeComponents.TimeHandler.TimeChangeUnitEnum.Minutes, GALRARIX.TimeComponents.TimeHandler.TimeChangeEntryModeEnum.MultiDigit
            );
            this.m_oLeftPlayerScoreHandler = new GALRARIX.NumberComponents.NumberHandler(true, false);
            this.m_oMatchNumberHandler = new GALRARIX.NumberComponents.NumberHandler(true, false);
            this.m_oLeftTeamScoreHandler = new GALRARIX.NumberComponents.NumberHandler(true, false);
            this.m_oRightPlayerScoreHandler = new GALRARIX.NumberComponents.NumberHandler(true, false);
            this.m_oWeightHandler = new GALRARIX.NumberComponents.NumberHandler(true, false);
            this.m_oRightTeamScoreHandler = new GALRARIX.NumberComponents.NumberHandler(true, false);
            this.m_oPeriodHandler = new GALRARIX.NumberComponents.NumberHandler(true, false);
            this.m_oPeriodController = new PeriodControllerFrontend();
            this.m_oCreatedByWatcher = new GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<string>();
            this.m_oFileOptionAppliers = new GALRARIX.OptionsModularUI.FileOptionApplierList();
            InitializeComponent();
            this.m_oScoreboard = TheScoreboard;
            this.m_oScoreboard.RegisterWeakReference(this);
            Control StretchTarget = this;
            Microsoft.VisualBasic.Collection NoControls = null;
            this.m_oStretch = new GALRARIX.Stretch.Stretch(ref StretchTarget, ref NoControls);
            this.m_oStretch.RecordProps();
            StretchTarget = this;
            this.m_oCover = new GALRARIX.Common.RedrawCover(ref StretchTarget);
            m_oMainClockSourceSelector.CreateSource(WrestlingScoreboardStandard.MainClockSourceEnum.PeriodTime, new MainClockSourceOption(m_oScoreboard.PeriodTimeFormatted, m_oScoreboard.PeriodTimeController, "Game Clock", m_oScoreboard.PeriodTime, MainClockSourceOption.ConstantRunningStateEnum.None));
            m_oMainClockSourceSelector.CreateSource(WrestlingScoreboardStandard.MainClockSourceEnum.Timeout, new MainClockSourceOption(m_oScoreboard.TimeoutTimeFormatted, null, "Timeout", m_oScoreboard.TimeoutTime, MainClockSourceOption.ConstantRunningStateEnum.None));
            m_oMainClockSourceSelector.CreateSource(WrestlingScoreboardStandard.MainClockSourceEnum.TimeOfDay, new MainClockSourceOption(m_oScoreboard.TimeOfDay, null, "Time of Day", null, MainClockSourceOption.ConstantRunningStateEnum.None));
            m_oMainClockSourceSelector.CurrentSourceSource = m_oScoreboard.MainClockSource;
            LEDTime MainClockDisplay = ledtMainClock;
            m_oMainClockHandler.AddLEDTime(ref MainClockDisplay);
            ledtMainClock = MainClockDisplay;
            LEDNumber NumberDisplay;
            this.m_oLeftPlayerScoreHandler.Source = this.m_oScoreboard.Team1PlayerScoreFormatted;
            this.m_oLeftPlayerScoreHandler.Controller = this.m_oScoreboard.Team1PlayerScoreController;
            NumberDisplay = lednLeftPlayerScore;
            this.m_oLeftPlayerScoreHandler.AddLEDNumber(ref NumberDisplay);
            lednLeftPlayerScore = NumberDisplay;
            this.m_oMatchNumberHandler.Source = this.m_oScoreboard.MatchNumberFormatted;
            this.m_oMatchNumberHandler.Controller = this.m_oScoreboard.MatchNumberController;
            NumberDisplay = lednMatchNumber;
            this.m_oMatchNumberHandler.AddLEDNumber(ref NumberDisplay);
            lednMatchNumber = NumberDisplay;
            this.m_oLeftTeamScoreHandler.Source = this.m_oScoreboard.Team1TeamScoreFormatted;
            this.m_oLeftTeamScoreHandler.Controller = this.m_oScoreboard.Team1TeamScoreController;
            NumberDisplay = lednLeftTeamScore;
            this.m_oLeftTeamScoreHandler.AddLEDNumber(ref NumberDisplay);
            lednLeftTeamScore = NumberDisplay;
            this.m_oRightPlayerScoreHandler.Source = this.m_oScoreboard.Team2PlayerScoreFormatted;
            this.m_oRightPlayerScoreHandler.Controller = this.m_oScoreboard.Team2PlayerScoreController;
            NumberDisplay = lednRightPlayerScore;
            this.m_oRightPlayerScoreHandler.AddLEDNumber(ref NumberDisplay);
            lednRightPlayerScore = NumberDisplay;
            m_oWeightHandler.Source = this.m_oScoreboard.WeightFormatted;
            m_oWeightHandler.Controller = this.m_oScoreboard.WeightController;
            NumberDisplay = lednWeight;
            m_oWeightHandler.AddLEDNumber(ref NumberDisplay);
            lednWeight = NumberDisplay;
            this.m_oRightTeamScoreHandler.Source = this.m_oScoreboard.Team2TeamScoreFormatted;
            this.m_oRightTeamScoreHandler.Controller = this.m_oScoreboard.Team2TeamScoreController;
            NumberDisplay = lednRightTeamScore;
            this.m_oRightTeamScoreHandler.AddLEDNumber(ref NumberDisplay);
            lednRightTeamScore = NumberDisplay;
            m_oPeriodController.Scoreboard = m_oScoreboard;
            this.m_oPeriodHandler.Source = this.m_oScoreboard.PeriodFormatted;
            this.m_oPeriodHandler.Controller = this.m_oPeriodController;
            NumberDisplay = lednPeriod;
            this.m_oPeriodHandler.AddLEDNumber(ref NumberDisplay);
            lednPeriod = NumberDisplay;
            m_oCreatedByWatcher.Source = this.m_oScoreboard.CreatedBy;
            this.m_oVideoPlayerController = this.m_oScoreboard.VideoPlayerController;
            this.m_oFileOptionAppliers.Add(new GALRARIX.OptionsModularUI.FileOptionApplier(m_oScoreboard.Options.PictureScoreboardLogo, picScoreboardLogo, GALRARIX.OptionsModularUI.FileOptionApplier.PictureBoxPropertyEnum.ImageLocation));
            this.m_oFileOptionAppliers.Add(new GALRARIX.OptionsModularUI.FileOptionApplier(m_oScoreboard.Options.PictureTopLeftPicture, CreateTopPictureFileApplierCallback(this.picPictureTopLeftPicture)));
            this.m_oFileOptionAppliers.Add(new GALRARIX.OptionsModularUI.FileOptionApplier(m_oScoreboard.Options.PictureTopRightPicture, CreateTopPictureFileApplierCallback(this.picPictureTopRightPicture)));
            m_oAutoSizePlayerScore = new GALRARIX.Common.TextAutoSize(false, lblLeftPlayerScore, lblRightPlayerScore);
            m_oAutoSizeMatchNumberWeight = new GALRARIX.Common.TextAutoSize(false, lblMatchNumber, lblWeight);
            m_oAutoSizePeriod = new GALRARIX.Common.TextAutoSize(false, lblPeriod);
            m_oAutoSizeTeamScore = new GALRARIX.Common.TextAutoSize(false, lblLeftTeamScore, lblRightTeamScore);
            ApplyOptions();
            UpdateMainClockBorder();
            GALRARIX.Common.CommonFunctions.AddPreviewKeyDownHandlerToContainerAndChildren(UIHelper.ArrowKeys_PreviewKeyDown, this, new[] { typeof(Form), typeof(Shape), typeof(GALRARIX.Common.TriangleShape) });
        }

        private GALRARIX.OptionsModularUI.FileOptionApplier.ApplyDelegate CreateTopPictureFileApplierCallback(PictureBox ThePictureBox)
        {
            var ApplyToPictureBox = GALRARIX.OptionsModularUI.FileOptionApplier.CreateApplyCallbackForPictureBox(ThePictureBox, GALRARIX.OptionsModularUI.FileOptionApplier.PictureBoxPropertyEnum.ImageLocation);
            return (sender, TheUseFilePath) =>
            {
                ApplyToPictureBox.Invoke(sender, TheUseFilePath);
                UpdateTopContentVisible();
            };
        }

        private void UpdateTopContentVisible()
        {
            var Vis = !string.IsNullOrEmpty(picPictureTopLeftPicture.ImageLocation) || !string.IsNullOrEmpty(picPictureTopRightPicture.ImageLocation);
            picPictureTopLeftPicture.Visible = Vis;
            picPictureTopRightPicture.Visible = Vis;
        }

        protected override void ApplyOptions()
        {
            var CTRLS = new Microsoft.VisualBasic.Collection();
            this.m_oCover.Cover();
            var Opts = m_oScoreboard.Options;
            this.lblLeftPlayerScore.Text = Opts.TextTeam1Player.Value;
            this.lblRightPlayerScore.Text = Opts.TextTeam2Player.Value;
            this.lblPeriod.Text = Opts.TextPeriod.Value;
            this.lblMatchNumber.Text = Opts.TextMatchNumber.Value;
            this.lblWeight.Text = Opts.TextWeight.Value;
            this.lblLeftTeamScore.Text = Opts.Team1.Name.Value;
            this.lblRightTeamScore.Text = Opts.Team2.Name.Value;
            Control PropertyTarget = this;
            Type PropertyControlType = typeof(GALRARIX.LED.LEDNumber);
            string PropertyName = "BackColor";
            object PropertyValue = Opts.ColorNumberBackground.Value;
            Microsoft.VisualBasic.Collection NoControls = null;
            GALRARIX.Common.CommonFunctions.SetProperty(ref PropertyTarget, ref PropertyControlType, ref PropertyName, ref PropertyValue, ref NoControls);
            Opts.ColorNumberBackground.Value = PropertyValue == null ? default(Color) : (Color)PropertyValue;
            PropertyTarget = this;
            PropertyControlType = typeof(GALRARIX.LED.LEDTime);
            PropertyName = "BackColor";
            PropertyValue = Opts.ColorNumberBackground.Value;
            NoControls = null;
            GALRARIX.Common.CommonFunctions.SetProperty(ref PropertyTarget, ref PropertyControlType, ref PropertyName, ref PropertyValue, ref NoControls);
            Opts.ColorNumberBackground.Value = PropertyValue == null ? default(Color) : (Color)PropertyValue;
            pnlLeftIndicators.BackColor = Opts.ColorNumberBackground.Value;
            pnlRightIndicators.BackColor = Opts.ColorNumberBackground.Value;
            this.lblLeftPlayerScore.ForeColor = Opts.ColorTeam1PlayerName.Value;
            this.lblRightPlayerScore.ForeColor = Opts.ColorTeam2PlayerName.Value;
            this.lblLeftTeamScore.ForeColor = Opts.ColorTeam1Name.Value;
            this.lblRightTeamScore.ForeColor = Opts.ColorTeam2Name.Value;
            CTRLS.Clear();
            CTRLS.Add(cdTopDisplayContent);
            CTRLS.Add(lblLeftPlayerScore);
            CTRLS.Add(lblRightPlayerScore);
            CTRLS.Add(lblLeftTeamScore);
            CTRLS.Add(lblRightTeamScore);
            PropertyTarget = this;
            PropertyControlType = typeof(Label);
            PropertyName = "ForeColor";
            PropertyValue = Opts.ColorTextAndBorders.Value;
            GALRARIX.Common.CommonFunctions.SetProperty(ref PropertyTarget, ref PropertyControlType, ref PropertyName, ref PropertyValue, ref CTRLS);
            Opts.ColorTextAndBorders.Value = PropertyValue == null ? default(Color) : (Color)PropertyValue;
            this.cdTopDisplayContent.ForeColor = Opts.ColorTextAndBorders.Value;
            shpMainClockBorder.BorderColor = Opts.ColorTextAndBorders.Value;
            this.ledtMainClock.ForeColor = Opts.ColorPeriodClock.Value;
            this.ledtMainClock.SeparatorColor = Opts.ColorPeriodClock.Value; 
            this.lednLeftPlayerScore.ForeColor = Opts.ColorTeam1Score.Value;
            this.lednRightPlayerScore.ForeColor = Opts.ColorTeam2Score.Value;
            this.lednPeriod.ForeColor = Opts.ColorPeriod.Value;
            this.lednMatchNumber.ForeColor = Opts.ColorMatchNumber.Value;
            this.lednWeight.ForeColor = Opts.ColorWeight.Value;
            this.lednLeftTeamScore.ForeColor = Opts.ColorTeam1Score.Value;
            this.lednRightTeamScore.ForeColor = Opts.ColorTeam2Score.Value;
            Font AdjustedFont = lblLeftPlayerScore.Font;
            UIHelper.AdjustFont(ref AdjustedFont, Opts.FontTeam1PlayerName.Value);
            lblLeftPlayerScore.Font = AdjustedFont;
            AdjustedFont = lblRightPlayerScore.Font;
            UIHelper.AdjustFont(ref AdjustedFont, Opts.FontTeam2PlayerName.Value);
            lblRightPlayerScore.Font = AdjustedFont;
            AdjustedFont = cdTopDisplayContent.MessageFont;
            UIHelper.AdjustFont(ref AdjustedFont, Opts.FontScoreboardTitle.Value);
            cdTopDisplayContent.MessageFont = AdjustedFont;
            AdjustedFont = lblPeriod.Font;
            UIHelper.AdjustFont(ref AdjustedFont, Opts.FontOtherFieldHeaders.Value);
            lblPeriod.Font = AdjustedFont;
            AdjustedFont = lblMatchNumber.Font;
            UIHelper.AdjustFont(ref AdjustedFont, Opts.FontOtherFieldHeaders.Value);
            lblMatchNumber.Font = AdjustedFont;
            AdjustedFont = lblLeftTeamScore.Font;
            UIHelper.AdjustFont(ref AdjustedFont, Opts.FontTeam1Name.Value);
            lblLeftTeamScore.Font = AdjustedFont;
            AdjustedFont = lblRightTeamScore.Font;
            UIHelper.AdjustFont(ref AdjustedFont, Opts.FontTeam2Name.Value);
            lblRightTeamScore.Font = AdjustedFont;
            AdjustedFont = lblWeight.Font;
            UIHelper.AdjustFont(ref AdjustedFont, Opts.FontOtherFieldHeaders.Value);
            lblWeight.Font = AdjustedFont;
            RefreshTextAutoSizes();
            cdTopDisplayContent.Options = Opts.TopDisplayContent;
            NoControls = null;
            GALRARIX.Common.CommonFunctions.SetDigitType(this, Opts.DigitType.Value, ref NoControls);
            m_oLeftPlayerScoreHandler.ClearKey = Opts.KeyClearValue.Value;
            m_oMatchNumberHandler.ClearKey = Opts.KeyClearValue.Value;
            m_oLeftTeamScoreHandler.ClearKey = Opts.KeyClearValue.Value;
            m_oRightPlayerScoreHandler.ClearKey = Opts.KeyClearValue.Value;
            m_oWeightHandler.ClearKey = Opts.KeyClearValue.Value;
            m_oRightTeamScoreHandler.ClearKey = Opts.KeyClearValue.Value;
            m_oPeriodHandler.ClearKey = Opts.KeyClearValue.Value;
            ctlHighlight.BackColor = Opts.SelectedElementDisplayScreenColor.Value;
            ctlHighlight.Thickness = Opts.SelectedElementDisplayScreenThickness.Value;
            UpdateHighlightVisible();
            Opts = null;
            UpdateActiveControl();
            m_oCover.Uncover();
        }

        private void UpdateActiveControl()
        {
            if (ActiveControl != null && !ActiveControl.CanFocus)
                SelectNextControl(ActiveControl, true, true, false, true);
        }

        private void UpdateHighlightVisible()
        {
            ctlHighlight.HideHighlight = !(m_oScoreboard.Options.SelectedElementDisplayScreenEnabled.Value && IsFormActive);
            ctlHighlight.SelectedElement(null, false);
        }

        private void DisplayScreenLandscapeWithTeamScores_Disposed(object sender, EventArgs e)
        {
            m_oMainClockSourceSelector.Dispose();
            m_oMainClockHandler.Dispose();
            m_oLeftPlayerScoreHandler.Dispose();
            m_oMatchNumberHandler.Dispose();
            m_oLeftTeamScoreHandler.Dispose();
            m_oRightPlayerScoreHandler.Dispose();
            m_oWeightHandler.Dispose();
            m_oRightTeamScoreHandler.Dispose();
            m_oPeriodHandler.Dispose();
            m_oPeriodController.Dispose();
            m_oCreatedByWatcher.Dispose();
            m_oVideoPlayerController = null;
            m_oFileOptionAppliers.Dispose();
            this.m_oScoreboard = null;
        }

        private void DisplayScreenLandscapeWithTeamScores_SizeChanged(object sender, EventArgs e)
        {
            if (CodeResizing)
                return;
            StretchContents();
        }

        private void DisplayScreenLandscapeWithTeamScores_CodeResizingChanged(ScoreboardScreenControlBase sender, bool IsCodeResizing)
        {
            if (IsCodeResizing)
                m_CodeResizingSize = ClientSize;
            else if (m_CodeResizingSize != ClientSize)
                StretchContents();
        }

        private void StretchContents()
        {
            if (m_oStretch is null)
                return;
            m_oCover.Cover();
            BackColor = Color.Gray;
            Microsoft.VisualBasic.Collection NoControls = null;
            m_oStretch.StretchProps(ref NoControls);
            UpdateMainClockBorder();
            RefreshTextAutoSizes();
            ctlHighlight.SelectedElement(null, false);
            BackColor = Color.Transparent;
            m_oCover.Uncover();
        }

        private void RefreshTextAutoSizes()
        {
            if (m_oAutoSizePlayerScore != null)
                m_oAutoSizePlayerScore.RefreshFont();
            if (m_oAutoSizePeriod != null)
                m_oAutoSizePeriod.RefreshFont();
            if (m_oAutoSizeMatchNumberWeight != null)
                m_oAutoSizeMatchNumberWeight.RefreshFont();
            if (m_oAutoSizeTeamScore != null)
                m_oAutoSizeTeamScore.RefreshFont();
        }

        private void HighlightElement_Enter(object sender, EventArgs e)
        {
            ctlHighlight.SelectedElement((Control)sender, false);
        }

        private void HighlightElement_Leave(object sender, EventArgs e)
        {
            ctlHighlight.ElementNotSelected((Control)sender);
        }

        private void DisplayScreenLandscapeWithTeamScores_IsFormActiveChanged(ScoreboardScreenControlBase sender, bool IsFormActive)
        {
            UpdateHighlightVisible();
        }

        private void m_oCreatedByWatcher_DataChanged(GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<string> sender, string NewData)
        {
            lblCreatedBy.Text = NewData;
        }

        private void UpdateMainClockBorder()
        {
            shpMainClockBorder.Size = checked(new Size(ledtMainClock.Width + 2 * (ledtMainClock.Left - shpMainClockBorder.Left), ledtMainClock.Height + 2 * (ledtMainClock.Top - shpMainClockBorder.Top)));
        }

        protected override void ScaleControl(SizeF factor, BoundsSpecified specified)
        {
            if (ShapeContainer1 != null)
                GALRARIX.Common.CommonFunctions.ScaleShapes(ref ShapeContainer1, factor, BoundsSpecified.All);
            base.ScaleControl(factor, specified);
        }

        private void SetMainClockSource(MainClockSourceOption SourceOption)
        {
            m_oMainClockHandler.Source = SourceOption.Source;
            m_oMainClockHandler.Controller = SourceOption.Controller;
        }


        // Material for DisplayScreen
        /// <summary>The scoreboard being shown.</summary>
        private Wrestling_Scoreboard_Standard.WrestlingScoreboardStandard m_oScoreboard;
        /// <summary>Lets us stretch the form.</summary>
        private GALRARIX.Stretch.Stretch m_oStretch;
        /// <summary>Prevents redrawing of controls.</summary>
        private GALRARIX.Common.RedrawCover m_oCover;
        /// <summary>Handles the main clock and the source system.</summary>
        private GALRARIX.ScoreboardComponentsGeneric.SourceSelector<WrestlingScoreboardStandard.MainClockSourceEnum, MainClockSourceOption> m_oMainClockSourceSelector;
        private GALRARIX.TimeComponents.TimeHandler m_oMainClockHandler;
        private GALRARIX.NumberComponents.NumberHandler m_oLeftPlayerScoreHandler;
        private GALRARIX.NumberComponents.NumberHandler m_oMatchNumberHandler;
        private GALRARIX.NumberComponents.NumberHandler m_oLeftTeamScoreHandler;
        private GALRARIX.NumberComponents.NumberHandler m_oRightPlayerScoreHandler;
        private GALRARIX.NumberComponents.NumberHandler m_oWeightHandler;
        private GALRARIX.NumberComponents.NumberHandler m_oRightTeamScoreHandler;
        private GALRARIX.NumberComponents.NumberHandler m_oPeriodHandler;
        private PeriodControllerFrontend m_oPeriodController;
        private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<string> _m_oCreatedByWatcher;
        private GALRARIX.Common.VideoPlayer.ExternalController m_oVideoPlayerController;
        private GALRARIX.OptionsModularUI.FileOptionApplierList m_oFileOptionAppliers;
        private GALRARIX.Common.TextAutoSize m_oAutoSizePlayerScore;
        private GALRARIX.Common.TextAutoSize m_oAutoSizePeriod;
        private GALRARIX.Common.TextAutoSize m_oAutoSizeMatchNumberWeight;
        private GALRARIX.Common.TextAutoSize m_oAutoSizeTeamScore;
        private Size m_CodeResizingSize;
    }
}
