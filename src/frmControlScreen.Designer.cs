using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
namespace Wrestling_Scoreboard_Standard
{
	internal partial class frmControlScreen : GALRARIX.Scoreboard.BaseScoreboardForm
	{
		//Form overrides dispose to clean up the component list.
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
		
		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			picTeamLogoLeft = new PictureBox();
			lblLeftPlayerScore = new Label();
			lednMatchNumber = new GALRARIX.LED.LEDNumber();
			lednLeftTeamScore = new GALRARIX.LED.LEDNumber();
			lblLeftTeamScore = new Label();
			lblMatchNumber = new Label();
			btnMatchNumberPlus1 = new Button();
			btnMatchNumberMinus1 = new Button();
			btnLeftTeamScoreMinus1 = new Button();
			btnLeftTeamScorePlus1 = new Button();
			lednLeftPlayerScore = new GALRARIX.LED.LEDNumber();
			btnLeftPlayerScorePlus2 = new Button();
			btnLeftPlayerScorePlus3 = new Button();
			btnLeftPlayerScorePlus1 = new Button();
			btnLeftPlayerScoreMinus1 = new Button();
			lblRightPlayerScore = new Label();
			lednWeight = new GALRARIX.LED.LEDNumber();
			lednRightTeamScore = new GALRARIX.LED.LEDNumber();
			lblRightTeamScore = new Label();
			lblWeight = new Label();
			btnWeightPlus1 = new Button();
			btnWeightMinus1 = new Button();
			btnRightTeamScoreMinus1 = new Button();
			btnRightTeamScorePlus1 = new Button();
			lblPeriod = new Label();
			lblMainClockSource = new Label();
			lednRightPlayerScore = new GALRARIX.LED.LEDNumber();
			lblMainClockRunningState = new Label();
			btnRightPlayerScorePlus2 = new Button();
			ledtMainClock = new GALRARIX.LED.LEDTime();
			btnRightPlayerScorePlus3 = new Button();
			btnRightPlayerScorePlus1 = new Button();
			lednPeriod = new GALRARIX.LED.LEDNumber();
			btnRightPlayerScoreMinus1 = new Button();
			btnPeriodMinus1 = new Button();
			btnPeriodPlus1 = new Button();
			btnMainClockReset = new Button();
			btnSoundBuzzer = new Button();
			btnExit = new Button();
			btnNewMatch = new Button();
			lblPossession = new Label();
			btnPossessionNone = new Button();
			picScoreboardLogo = new PictureBox();
			lblCreatedBy = new Label();
			btnOptions = new Button();
			btnHelp = new Button();
			btnTimeout2 = new Button();
			btnTimeout1 = new Button();
			btnCorrection = new Button();
			btnMainClockToggleTimeOfDay = new Button();
			picTeamLogoRight = new PictureBox();
			btnPossessionLeft = new GALRARIX.Common.ButtonTriangleContent();
			btnPossessionRight = new GALRARIX.Common.ButtonTriangleContent();
			vpcVideoPlayerControl = new GALRARIX.Common.VideoPlayerControl();
			btnShowScoreboard = new Button();
			cdTopDisplayContent = new GALRARIX.Common.ContentDisplay();
			btnMainClockStart = new Button();
			btnMainClockStop = new Button();
			ctlHighlight = new GALRARIX.Common.Highlight();
			((System.ComponentModel.ISupportInitialize)picTeamLogoLeft).BeginInit();
			((System.ComponentModel.ISupportInitialize)picScoreboardLogo).BeginInit();
			((System.ComponentModel.ISupportInitialize)picTeamLogoRight).BeginInit();
			SuspendLayout();
			//
			//picTeamLogoLeft
			//
			picTeamLogoLeft.Location = new Point(213, 520);
			picTeamLogoLeft.Name = "picTeamLogoLeft";
			picTeamLogoLeft.Size = new Size(158, 40);
			picTeamLogoLeft.SizeMode = PictureBoxSizeMode.Zoom;
			picTeamLogoLeft.TabIndex = 660;
			picTeamLogoLeft.TabStop = false;
			picTeamLogoLeft.Visible = false;
			//
			//lblLeftPlayerScore
			//
			lblLeftPlayerScore.Font = new Font("Arial", 12.0f, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point);
			lblLeftPlayerScore.ForeColor = Color.Black;
			lblLeftPlayerScore.Location = new Point(19, 218);
			lblLeftPlayerScore.Name = "lblLeftPlayerScore";
			lblLeftPlayerScore.Size = new Size(199, 19);
			lblLeftPlayerScore.TabIndex = 25;
			lblLeftPlayerScore.Text = "TEAM 1 PLAYER";
			lblLeftPlayerScore.TextAlign = ContentAlignment.MiddleCenter;
			lblLeftPlayerScore.UseMnemonic = false;
			//
			//lednMatchNumber
			//
			lednMatchNumber.BackColor = Color.Black;
			lednMatchNumber.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
			lednMatchNumber.Font = new Font("Microsoft Sans Serif", 8.25f);
			lednMatchNumber.FontDigitFont = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, (byte)(0));
			lednMatchNumber.FontSize = 29;
			lednMatchNumber.ForeColor = Color.FromArgb(255, 128, 0);
			lednMatchNumber.Location = new Point(316, 346);
			lednMatchNumber.MaxValue = 9999L;
			lednMatchNumber.Name = "lednMatchNumber";
			lednMatchNumber.PaddingHoriz = 6;
			lednMatchNumber.PaddingVertical = 4;
			lednMatchNumber.Size = new Size(97, 37);
			lednMatchNumber.Spacing = 7;
			lednMatchNumber.TabIndex = 33;
			lednMatchNumber.Text = "999";
			//
			//lednLeftTeamScore
			//
			lednLeftTeamScore.BackColor = Color.Black;
			lednLeftTeamScore.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
			lednLeftTeamScore.Font = new Font("Microsoft Sans Serif", 8.25f);
			lednLeftTeamScore.FontDigitFont = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, (byte)(0));
			lednLeftTeamScore.FontSize = 29;
			lednLeftTeamScore.ForeColor = Color.FromArgb(255, 128, 0);
			lednLeftTeamScore.Location = new Point(87, 430);
			lednLeftTeamScore.MaxValue = 199L;
			lednLeftTeamScore.Name = "lednLeftTeamScore";
			lednLeftTeamScore.PaddingHoriz = 6;
			lednLeftTeamScore.PaddingVertical = 4;
			lednLeftTeamScore.Size = new Size(62, 37);
			lednLeftTeamScore.Spacing = 7;
			lednLeftTeamScore.TabIndex = 37;
			lednLeftTeamScore.Text = "9";
			//
			//lblLeftTeamScore
			//
			lblLeftTeamScore.Font = new Font("Arial", 12.0f, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point);
			lblLeftTeamScore.ForeColor = Color.Black;
			lblLeftTeamScore.Location = new Point(19, 406);
			lblLeftTeamScore.Name = "lblLeftTeamScore";
			lblLeftTeamScore.Size = new Size(199, 19);
			lblLeftTeamScore.TabIndex = 35;
			lblLeftTeamScore.Text = "TEAM 1 NAME";
			lblLeftTeamScore.TextAlign = ContentAlignment.MiddleCenter;
			lblLeftTeamScore.UseMnemonic = false;
			//
			//lblMatchNumber
			//
			lblMatchNumber.Font = new Font("Arial", 12.0f, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point);
			lblMatchNumber.ForeColor = Color.Black;
			lblMatchNumber.Location = new Point(268, 322);
			lblMatchNumber.Name = "lblMatchNumber";
			lblMatchNumber.Size = new Size(202, 19);
			lblMatchNumber.TabIndex = 31;
			lblMatchNumber.Text = "MATCH #";
			lblMatchNumber.TextAlign = ContentAlignment.MiddleCenter;
			lblMatchNumber.UseMnemonic = false;
			//
			//btnMatchNumberPlus1
			//
			btnMatchNumberPlus1.BackColor = Color.Lime;
			btnMatchNumberPlus1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnMatchNumberPlus1.ForeColor = Color.Black;
			btnMatchNumberPlus1.Location = new Point(416, 346);
			btnMatchNumberPlus1.Name = "btnMatchNumberPlus1";
			btnMatchNumberPlus1.Size = new Size(45, 37);
			btnMatchNumberPlus1.TabIndex = 34;
			btnMatchNumberPlus1.Text = "+ 1";
			btnMatchNumberPlus1.UseVisualStyleBackColor = false;
			//
			//btnMatchNumberMinus1
			//
			btnMatchNumberMinus1.BackColor = Color.FromArgb(255, 75, 75);
			btnMatchNumberMinus1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnMatchNumberMinus1.ForeColor = Color.Black;
			btnMatchNumberMinus1.Location = new Point(268, 346);
			btnMatchNumberMinus1.Name = "btnMatchNumberMinus1";
			btnMatchNumberMinus1.Size = new Size(45, 37);
			btnMatchNumberMinus1.TabIndex = 32;
			btnMatchNumberMinus1.Text = "- 1";
			btnMatchNumberMinus1.UseVisualStyleBackColor = false;
			//
			//btnLeftTeamScoreMinus1
			//
			btnLeftTeamScoreMinus1.BackColor = Color.FromArgb(255, 75, 75);
			btnLeftTeamScoreMinus1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnLeftTeamScoreMinus1.ForeColor = Color.Black;
			btnLeftTeamScoreMinus1.Location = new Point(40, 429);
			btnLeftTeamScoreMinus1.Name = "btnLeftTeamScoreMinus1";
			btnLeftTeamScoreMinus1.Size = new Size(45, 37);
			btnLeftTeamScoreMinus1.TabIndex = 36;
			btnLeftTeamScoreMinus1.Text = "- 1";
			btnLeftTeamScoreMinus1.UseVisualStyleBackColor = false;
			//
			//btnLeftTeamScorePlus1
			//
			btnLeftTeamScorePlus1.BackColor = Color.Lime;
			btnLeftTeamScorePlus1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnLeftTeamScorePlus1.ForeColor = Color.Black;
			btnLeftTeamScorePlus1.Location = new Point(152, 429);
			btnLeftTeamScorePlus1.Name = "btnLeftTeamScorePlus1";
			btnLeftTeamScorePlus1.Size = new Size(45, 37);
			btnLeftTeamScorePlus1.TabIndex = 38;
			btnLeftTeamScorePlus1.Text = "+ 1";
			btnLeftTeamScorePlus1.UseVisualStyleBackColor = false;
			//
			//lednLeftPlayerScore
			//
			lednLeftPlayerScore.BackColor = Color.Black;
			lednLeftPlayerScore.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
			lednLeftPlayerScore.Font = new Font("Microsoft Sans Serif", 8.25f);
			lednLeftPlayerScore.FontDigitFont = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, (byte)(0));
			lednLeftPlayerScore.FontSize = 29;
			lednLeftPlayerScore.ForeColor = Color.FromArgb(255, 128, 0);
			lednLeftPlayerScore.Location = new Point(93, 241);
			lednLeftPlayerScore.MaxValue = 99L;
			lednLeftPlayerScore.Name = "lednLeftPlayerScore";
			lednLeftPlayerScore.PaddingHoriz = 6;
			lednLeftPlayerScore.PaddingVertical = 4;
			lednLeftPlayerScore.Size = new Size(51, 37);
			lednLeftPlayerScore.Spacing = 7;
			lednLeftPlayerScore.TabIndex = 27;
			lednLeftPlayerScore.Text = "8";
			//
			//btnLeftPlayerScorePlus2
			//
			btnLeftPlayerScorePlus2.BackColor = Color.Lime;
			btnLeftPlayerScorePlus2.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnLeftPlayerScorePlus2.ForeColor = Color.Black;
			btnLeftPlayerScorePlus2.Location = new Point(121, 280);
			btnLeftPlayerScorePlus2.Name = "btnLeftPlayerScorePlus2";
			btnLeftPlayerScorePlus2.Size = new Size(45, 37);
			btnLeftPlayerScorePlus2.TabIndex = 30;
			btnLeftPlayerScorePlus2.Text = "+ 2";
			btnLeftPlayerScorePlus2.UseVisualStyleBackColor = false;
			//
			//btnLeftPlayerScorePlus3
			//
			btnLeftPlayerScorePlus3.AutoSizeMode = AutoSizeMode.GrowAndShrink;
			btnLeftPlayerScorePlus3.BackColor = Color.Lime;
			btnLeftPlayerScorePlus3.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnLeftPlayerScorePlus3.ForeColor = Color.Black;
			btnLeftPlayerScorePlus3.Location = new Point(74, 280);
			btnLeftPlayerScorePlus3.Name = "btnLeftPlayerScorePlus3";
			btnLeftPlayerScorePlus3.Size = new Size(45, 37);
			btnLeftPlayerScorePlus3.TabIndex = 29;
			btnLeftPlayerScorePlus3.Text = "+ 3";
			btnLeftPlayerScorePlus3.UseVisualStyleBackColor = false;
			//
			//btnLeftPlayerScorePlus1
			//
			btnLeftPlayerScorePlus1.BackColor = Color.Lime;
			btnLeftPlayerScorePlus1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnLeftPlayerScorePlus1.ForeColor = Color.Black;
			btnLeftPlayerScorePlus1.Location = new Point(147, 240);
			btnLeftPlayerScorePlus1.Name = "btnLeftPlayerScorePlus1";
			btnLeftPlayerScorePlus1.Size = new Size(45, 37);
			btnLeftPlayerScorePlus1.TabIndex = 28;
			btnLeftPlayerScorePlus1.Text = "+ 1";
			btnLeftPlayerScorePlus1.UseVisualStyleBackColor = false;
			//
			//btnLeftPlayerScoreMinus1
			//
			btnLeftPlayerScoreMinus1.AutoSizeMode = AutoSizeMode.GrowAndShrink;
			btnLeftPlayerScoreMinus1.BackColor = Color.FromArgb(255, 75, 75);
			btnLeftPlayerScoreMinus1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnLeftPlayerScoreMinus1.ForeColor = Color.Black;
			btnLeftPlayerScoreMinus1.Location = new Point(46, 240);
			btnLeftPlayerScoreMinus1.Name = "btnLeftPlayerScoreMinus1";
			btnLeftPlayerScoreMinus1.Size = new Size(45, 37);
			btnLeftPlayerScoreMinus1.TabIndex = 26;
			btnLeftPlayerScoreMinus1.Text = "- 1";
			btnLeftPlayerScoreMinus1.UseVisualStyleBackColor = false;
			//
			//lblRightPlayerScore
			//
			lblRightPlayerScore.Font = new Font("Arial", 12.0f, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point);
			lblRightPlayerScore.ForeColor = Color.Black;
			lblRightPlayerScore.Location = new Point(744, 218);
			lblRightPlayerScore.Name = "lblRightPlayerScore";
			lblRightPlayerScore.Size = new Size(199, 19);
			lblRightPlayerScore.TabIndex = 59;
			lblRightPlayerScore.Text = "TEAM 2 PLAYER";
			lblRightPlayerScore.TextAlign = ContentAlignment.MiddleCenter;
			lblRightPlayerScore.UseMnemonic = false;
			//
			//lednWeight
			//
			lednWeight.BackColor = Color.Black;
			lednWeight.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
			lednWeight.Font = new Font("Microsoft Sans Serif", 8.25f);
			lednWeight.FontDigitFont = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, (byte)(0));
			lednWeight.FontSize = 29;
			lednWeight.ForeColor = Color.FromArgb(255, 128, 0);
			lednWeight.Location = new Point(564, 346);
			lednWeight.MaxValue = 999L;
			lednWeight.Name = "lednWeight";
			lednWeight.PaddingHoriz = 6;
			lednWeight.PaddingVertical = 4;
			lednWeight.Size = new Size(74, 37);
			lednWeight.Spacing = 7;
			lednWeight.TabIndex = 67;
			lednWeight.Text = "999";
			//
			//lednRightTeamScore
			//
			lednRightTeamScore.BackColor = Color.Black;
			lednRightTeamScore.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
			lednRightTeamScore.Font = new Font("Microsoft Sans Serif", 8.25f);
			lednRightTeamScore.FontDigitFont = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, (byte)(0));
			lednRightTeamScore.FontSize = 29;
			lednRightTeamScore.ForeColor = Color.FromArgb(255, 128, 0);
			lednRightTeamScore.Location = new Point(812, 430);
			lednRightTeamScore.MaxValue = 199L;
			lednRightTeamScore.Name = "lednRightTeamScore";
			lednRightTeamScore.PaddingHoriz = 6;
			lednRightTeamScore.PaddingVertical = 4;
			lednRightTeamScore.Size = new Size(62, 37);
			lednRightTeamScore.Spacing = 7;
			lednRightTeamScore.TabIndex = 71;
			lednRightTeamScore.Text = "9";
			//
			//lblRightTeamScore
			//
			lblRightTeamScore.Font = new Font("Arial", 12.0f, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point);
			lblRightTeamScore.ForeColor = Color.Black;
			lblRightTeamScore.Location = new Point(744, 406);
			lblRightTeamScore.Name = "lblRightTeamScore";
			lblRightTeamScore.Size = new Size(199, 19);
			lblRightTeamScore.TabIndex = 69;
			lblRightTeamScore.Text = "TEAM 2 NAME";
			lblRightTeamScore.TextAlign = ContentAlignment.MiddleCenter;
			lblRightTeamScore.UseMnemonic = false;
			//
			//lblWeight
			//
			lblWeight.Font = new Font("Arial", 12.0f, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point);
			lblWeight.ForeColor = Color.Black;
			lblWeight.Location = new Point(516, 322);
			lblWeight.Name = "lblWeight";
			lblWeight.Size = new Size(176, 19);
			lblWeight.TabIndex = 65;
			lblWeight.Text = "WEIGHT";
			lblWeight.TextAlign = ContentAlignment.MiddleCenter;
			lblWeight.UseMnemonic = false;
			//
			//btnWeightPlus1
			//
			btnWeightPlus1.BackColor = Color.Lime;
			btnWeightPlus1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnWeightPlus1.ForeColor = Color.Black;
			btnWeightPlus1.Location = new Point(641, 346);
			btnWeightPlus1.Name = "btnWeightPlus1";
			btnWeightPlus1.Size = new Size(45, 37);
			btnWeightPlus1.TabIndex = 68;
			btnWeightPlus1.Text = "+ 1";
			btnWeightPlus1.UseVisualStyleBackColor = false;
			//
			//btnWeightMinus1
			//
			btnWeightMinus1.BackColor = Color.FromArgb(255, 75, 75);
			btnWeightMinus1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnWeightMinus1.ForeColor = Color.Black;
			btnWeightMinus1.Location = new Point(516, 346);
			btnWeightMinus1.Name = "btnWeightMinus1";
			btnWeightMinus1.Size = new Size(45, 37);
			btnWeightMinus1.TabIndex = 66;
			btnWeightMinus1.Text = "- 1";
			btnWeightMinus1.UseVisualStyleBackColor = false;
			//
			//btnRightTeamScoreMinus1
			//
			btnRightTeamScoreMinus1.BackColor = Color.FromArgb(255, 75, 75);
			btnRightTeamScoreMinus1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnRightTeamScoreMinus1.ForeColor = Color.Black;
			btnRightTeamScoreMinus1.Location = new Point(764, 429);
			btnRightTeamScoreMinus1.Name = "btnRightTeamScoreMinus1";
			btnRightTeamScoreMinus1.Size = new Size(45, 37);
			btnRightTeamScoreMinus1.TabIndex = 70;
			btnRightTeamScoreMinus1.Text = "- 1";
			btnRightTeamScoreMinus1.UseVisualStyleBackColor = false;
			//
			//btnRightTeamScorePlus1
			//
			btnRightTeamScorePlus1.BackColor = Color.Lime;
			btnRightTeamScorePlus1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnRightTeamScorePlus1.ForeColor = Color.Black;
			btnRightTeamScorePlus1.Location = new Point(877, 429);
			btnRightTeamScorePlus1.Name = "btnRightTeamScorePlus1";
			btnRightTeamScorePlus1.Size = new Size(45, 37);
			btnRightTeamScorePlus1.TabIndex = 72;
			btnRightTeamScorePlus1.Text = "+ 1";
			btnRightTeamScorePlus1.UseVisualStyleBackColor = false;
			//
			//lblPeriod
			//
			lblPeriod.Font = new Font("Arial", 12.0f, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point);
			lblPeriod.ForeColor = Color.Black;
			lblPeriod.Location = new Point(405, 218);
			lblPeriod.Name = "lblPeriod";
			lblPeriod.Size = new Size(151, 19);
			lblPeriod.TabIndex = 50;
			lblPeriod.Text = "PERIOD";
			lblPeriod.TextAlign = ContentAlignment.MiddleCenter;
			lblPeriod.UseMnemonic = false;
			//
			//lblMainClockSource
			//
			lblMainClockSource.BackColor = Color.Black;
			lblMainClockSource.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			lblMainClockSource.ForeColor = Color.White;
			lblMainClockSource.Location = new Point(522, 43);
			lblMainClockSource.Name = "lblMainClockSource";
			lblMainClockSource.Padding = new Padding(5);
			lblMainClockSource.Size = new Size(107, 37);
			lblMainClockSource.TabIndex = 11;
			lblMainClockSource.Text = "Time of Day";
			lblMainClockSource.TextAlign = ContentAlignment.MiddleCenter;
			//
			//lednRightPlayerScore
			//
			lednRightPlayerScore.BackColor = Color.Black;
			lednRightPlayerScore.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
			lednRightPlayerScore.Font = new Font("Microsoft Sans Serif", 8.25f);
			lednRightPlayerScore.FontDigitFont = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, (byte)(0));
			lednRightPlayerScore.FontSize = 29;
			lednRightPlayerScore.ForeColor = Color.FromArgb(255, 128, 0);
			lednRightPlayerScore.Location = new Point(818, 241);
			lednRightPlayerScore.MaxValue = 99L;
			lednRightPlayerScore.Name = "lednRightPlayerScore";
			lednRightPlayerScore.PaddingHoriz = 6;
			lednRightPlayerScore.PaddingVertical = 4;
			lednRightPlayerScore.Size = new Size(51, 37);
			lednRightPlayerScore.Spacing = 7;
			lednRightPlayerScore.TabIndex = 61;
			lednRightPlayerScore.Text = "8";
			//
			//lblMainClockRunningState
			//
			lblMainClockRunningState.BackColor = Color.Black;
			lblMainClockRunningState.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			lblMainClockRunningState.ForeColor = Color.FromArgb(0, 192, 0);
			lblMainClockRunningState.Location = new Point(331, 43);
			lblMainClockRunningState.Name = "lblMainClockRunningState";
			lblMainClockRunningState.Padding = new Padding(5);
			lblMainClockRunningState.Size = new Size(84, 37);
			lblMainClockRunningState.TabIndex = 9;
			lblMainClockRunningState.Text = "Running";
			lblMainClockRunningState.TextAlign = ContentAlignment.MiddleCenter;
			//
			//btnRightPlayerScorePlus2
			//
			btnRightPlayerScorePlus2.BackColor = Color.Lime;
			btnRightPlayerScorePlus2.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnRightPlayerScorePlus2.ForeColor = Color.Black;
			btnRightPlayerScorePlus2.Location = new Point(846, 280);
			btnRightPlayerScorePlus2.Name = "btnRightPlayerScorePlus2";
			btnRightPlayerScorePlus2.Size = new Size(45, 37);
			btnRightPlayerScorePlus2.TabIndex = 64;
			btnRightPlayerScorePlus2.Text = "+ 2";
			btnRightPlayerScorePlus2.UseVisualStyleBackColor = false;
			//
			//ledtMainClock
			//
			ledtMainClock.BackColor = Color.Black;
			ledtMainClock.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
			ledtMainClock.FontDigitFont = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, (byte)(0));
			ledtMainClock.FontSize = 29;
			ledtMainClock.ForeColor = Color.FromArgb(255, 128, 0);
			ledtMainClock.Location = new Point(419, 43);
			ledtMainClock.Name = "ledtMainClock";
			ledtMainClock.PaddingHoriz = 6;
			ledtMainClock.PaddingSeparator = 5;
			ledtMainClock.PaddingVertical = 4;
			long[] Parts = { 99L, 99L };
			ledtMainClock.Parts = Parts;
			ledtMainClock.SeparatorColor = Color.FromArgb(255, 128, 0);
			ledtMainClock.ShowSeparators = true;
			ledtMainClock.Size = new Size(99, 37);
			ledtMainClock.Spacing = 5;
			ledtMainClock.TabIndex = 10;
			ledtMainClock.Text = "23:45";
			ledtMainClock.TextMode = GALRARIX.LED.LEDTime.TextModeEnum.Interpreted;
			//
			//btnRightPlayerScorePlus3
			//
			btnRightPlayerScorePlus3.AutoSizeMode = AutoSizeMode.GrowAndShrink;
			btnRightPlayerScorePlus3.BackColor = Color.Lime;
			btnRightPlayerScorePlus3.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnRightPlayerScorePlus3.ForeColor = Color.Black;
			btnRightPlayerScorePlus3.Location = new Point(799, 280);
			btnRightPlayerScorePlus3.Name = "btnRightPlayerScorePlus3";
			btnRightPlayerScorePlus3.Size = new Size(45, 37);
			btnRightPlayerScorePlus3.TabIndex = 63;
			btnRightPlayerScorePlus3.Text = "+ 3";
			btnRightPlayerScorePlus3.UseVisualStyleBackColor = false;
			//
			//btnRightPlayerScorePlus1
			//
			btnRightPlayerScorePlus1.BackColor = Color.Lime;
			btnRightPlayerScorePlus1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnRightPlayerScorePlus1.ForeColor = Color.Black;
			btnRightPlayerScorePlus1.Location = new Point(872, 240);
			btnRightPlayerScorePlus1.Name = "btnRightPlayerScorePlus1";
			btnRightPlayerScorePlus1.Size = new Size(45, 37);
			btnRightPlayerScorePlus1.TabIndex = 62;
			btnRightPlayerScorePlus1.Text = "+ 1";
			btnRightPlayerScorePlus1.UseVisualStyleBackColor = false;
			//
			//lednPeriod
			//
			lednPeriod.BackColor = Color.Black;
			lednPeriod.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
			lednPeriod.Font = new Font("Microsoft Sans Serif", 8.25f);
			lednPeriod.FontDigitFont = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, (byte)(0));
			lednPeriod.FontSize = 29;
			lednPeriod.ForeColor = Color.FromArgb(255, 128, 0);
			lednPeriod.Location = new Point(466, 241);
			lednPeriod.MaxValue = 9L;
			lednPeriod.Name = "lednPeriod";
			lednPeriod.PaddingHoriz = 6;
			lednPeriod.PaddingVertical = 4;
			lednPeriod.Size = new Size(28, 37);
			lednPeriod.Spacing = 5;
			lednPeriod.TabIndex = 52;
			lednPeriod.Text = "9";
			//
			//btnRightPlayerScoreMinus1
			//
			btnRightPlayerScoreMinus1.AutoSizeMode = AutoSizeMode.GrowAndShrink;
			btnRightPlayerScoreMinus1.BackColor = Color.FromArgb(255, 75, 75);
			btnRightPlayerScoreMinus1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnRightPlayerScoreMinus1.ForeColor = Color.Black;
			btnRightPlayerScoreMinus1.Location = new Point(771, 240);
			btnRightPlayerScoreMinus1.Name = "btnRightPlayerScoreMinus1";
			btnRightPlayerScoreMinus1.Size = new Size(45, 37);
			btnRightPlayerScoreMinus1.TabIndex = 60;
			btnRightPlayerScoreMinus1.Text = "- 1";
			btnRightPlayerScoreMinus1.UseVisualStyleBackColor = false;
			//
			//btnPeriodMinus1
			//
			btnPeriodMinus1.BackColor = Color.FromArgb(255, 75, 75);
			btnPeriodMinus1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnPeriodMinus1.ForeColor = Color.Black;
			btnPeriodMinus1.Location = new Point(418, 240);
			btnPeriodMinus1.Name = "btnPeriodMinus1";
			btnPeriodMinus1.Size = new Size(45, 37);
			btnPeriodMinus1.TabIndex = 51;
			btnPeriodMinus1.Text = "- 1";
			btnPeriodMinus1.UseVisualStyleBackColor = false;
			//
			//btnPeriodPlus1
			//
			btnPeriodPlus1.BackColor = Color.Lime;
			btnPeriodPlus1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnPeriodPlus1.ForeColor = Color.Black;
			btnPeriodPlus1.Location = new Point(497, 240);
			btnPeriodPlus1.Name = "btnPeriodPlus1";
			btnPeriodPlus1.Size = new Size(45, 37);
			btnPeriodPlus1.TabIndex = 53;
			btnPeriodPlus1.Text = "+ 1";
			btnPeriodPlus1.UseVisualStyleBackColor = false;
			//
			//btnMainClockReset
			//
			btnMainClockReset.BackColor = Color.Transparent;
			btnMainClockReset.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnMainClockReset.ForeColor = Color.Black;
			btnMainClockReset.Location = new Point(331, 130);
			btnMainClockReset.Name = "btnMainClockReset";
			btnMainClockReset.Size = new Size(120, 32);
			btnMainClockReset.TabIndex = 16;
			btnMainClockReset.Text = "Reset";
			btnMainClockReset.UseVisualStyleBackColor = false;
			//
			//btnSoundBuzzer
			//
			btnSoundBuzzer.BackColor = Color.Transparent;
			btnSoundBuzzer.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnSoundBuzzer.ForeColor = Color.Black;
			btnSoundBuzzer.Location = new Point(110, 96);
			btnSoundBuzzer.Name = "btnSoundBuzzer";
			btnSoundBuzzer.Size = new Size(149, 32);
			btnSoundBuzzer.TabIndex = 7;
			btnSoundBuzzer.Text = "Buzzer";
			btnSoundBuzzer.UseVisualStyleBackColor = false;
			//
			//btnExit
			//
			btnExit.BackColor = Color.Transparent;
			btnExit.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnExit.ForeColor = Color.Black;
			btnExit.Location = new Point(10, 96);
			btnExit.Name = "btnExit";
			btnExit.Size = new Size(80, 32);
			btnExit.TabIndex = 2;
			btnExit.Text = "Exit";
			btnExit.UseVisualStyleBackColor = false;
			//
			//btnNewMatch
			//
			btnNewMatch.BackColor = Color.Transparent;
			btnNewMatch.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnNewMatch.ForeColor = Color.Black;
			btnNewMatch.Location = new Point(110, 7);
			btnNewMatch.Name = "btnNewMatch";
			btnNewMatch.Size = new Size(149, 32);
			btnNewMatch.TabIndex = 3;
			btnNewMatch.Text = "New Match";
			btnNewMatch.UseVisualStyleBackColor = false;
			//
			//lblPossession
			//
			lblPossession.Font = new Font("Arial", 12.0f, (FontStyle)(FontStyle.Bold | FontStyle.Underline), GraphicsUnit.Point);
			lblPossession.ForeColor = Color.Black;
			lblPossession.Location = new Point(373, 497);
			lblPossession.Name = "lblPossession";
			lblPossession.Size = new Size(207, 19);
			lblPossession.TabIndex = 39;
			lblPossession.Text = "POSSESSION";
			lblPossession.TextAlign = ContentAlignment.MiddleCenter;
			lblPossession.UseMnemonic = false;
			lblPossession.Visible = false;
			//
			//btnPossessionNone
			//
			btnPossessionNone.BackColor = Color.Transparent;
			btnPossessionNone.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnPossessionNone.ForeColor = Color.Black;
			btnPossessionNone.Location = new Point(446, 520);
			btnPossessionNone.Name = "btnPossessionNone";
			btnPossessionNone.Size = new Size(61, 35);
			btnPossessionNone.TabIndex = 41;
			btnPossessionNone.Text = "None";
			btnPossessionNone.UseVisualStyleBackColor = false;
			btnPossessionNone.Visible = false;
			//
			//picScoreboardLogo
			//
			picScoreboardLogo.Location = new Point(386, 416);
			picScoreboardLogo.Name = "picScoreboardLogo";
			picScoreboardLogo.Size = new Size(188, 89);
			picScoreboardLogo.SizeMode = PictureBoxSizeMode.Zoom;
			picScoreboardLogo.TabIndex = 548;
			picScoreboardLogo.TabStop = false;
			//
			//lblCreatedBy
			//
			lblCreatedBy.Font = new Font("Arial", 6.0f, FontStyle.Bold, GraphicsUnit.Point);
			lblCreatedBy.ForeColor = Color.Black;
			lblCreatedBy.Location = new Point(331, 165);
			lblCreatedBy.Name = "lblCreatedBy";
			lblCreatedBy.Size = new Size(298, 12);
			lblCreatedBy.TabIndex = 21;
			lblCreatedBy.Text = "www.vendor.example";
			lblCreatedBy.TextAlign = ContentAlignment.MiddleCenter;
			lblCreatedBy.UseMnemonic = false;
			//
			//btnOptions
			//
			btnOptions.BackColor = Color.Transparent;
			btnOptions.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnOptions.ForeColor = Color.Black;
			btnOptions.Location = new Point(10, 41);
			btnOptions.Name = "btnOptions";
			btnOptions.Size = new Size(80, 32);
			btnOptions.TabIndex = 1;
			btnOptions.Text = "Options";
			btnOptions.UseVisualStyleBackColor = false;
			//
			//btnHelp
			//
			btnHelp.BackColor = Color.Transparent;
			btnHelp.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnHelp.ForeColor = Color.Black;
			btnHelp.Location = new Point(10, 7);
			btnHelp.Name = "btnHelp";
			btnHelp.Size = new Size(80, 32);
			btnHelp.TabIndex = 0;
			btnHelp.Text = "Help";
			btnHelp.UseVisualStyleBackColor = false;
			//
			//btnTimeout2
			//
			btnTimeout2.BackColor = Color.Transparent;
			btnTimeout2.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnTimeout2.ForeColor = Color.Black;
			btnTimeout2.Location = new Point(542, 83);
			btnTimeout2.Name = "btnTimeout2";
			btnTimeout2.Size = new Size(87, 45);
			btnTimeout2.TabIndex = 15;
			btnTimeout2.Text = "Timeout" + Constants.vbCr + Constants.vbLf + "(1:00)";
			btnTimeout2.UseVisualStyleBackColor = false;
			//
			//btnTimeout1
			//
			btnTimeout1.BackColor = Color.Transparent;
			btnTimeout1.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnTimeout1.ForeColor = Color.Black;
			btnTimeout1.Location = new Point(453, 83);
			btnTimeout1.Name = "btnTimeout1";
			btnTimeout1.Size = new Size(87, 45);
			btnTimeout1.TabIndex = 14;
			btnTimeout1.Text = "Timeout" + Constants.vbCr + Constants.vbLf + "(30)";
			btnTimeout1.UseVisualStyleBackColor = false;
			//
			//btnCorrection
			//
			btnCorrection.BackColor = Color.Transparent;
			btnCorrection.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnCorrection.ForeColor = Color.Black;
			btnCorrection.Location = new Point(110, 41);
			btnCorrection.Name = "btnCorrection";
			btnCorrection.Size = new Size(149, 32);
			btnCorrection.TabIndex = 6;
			btnCorrection.Text = "Correction";
			btnCorrection.UseVisualStyleBackColor = false;
			//
			//btnMainClockToggleTimeOfDay
			//
			btnMainClockToggleTimeOfDay.BackColor = Color.Transparent;
			btnMainClockToggleTimeOfDay.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnMainClockToggleTimeOfDay.ForeColor = Color.Black;
			btnMainClockToggleTimeOfDay.Location = new Point(453, 130);
			btnMainClockToggleTimeOfDay.Name = "btnMainClockToggleTimeOfDay";
			btnMainClockToggleTimeOfDay.Size = new Size(176, 32);
			btnMainClockToggleTimeOfDay.TabIndex = 17;
			btnMainClockToggleTimeOfDay.Text = "Show Time of Day";
			btnMainClockToggleTimeOfDay.UseVisualStyleBackColor = false;
			//
			//picTeamLogoRight
			//
			picTeamLogoRight.Location = new Point(598, 520);
			picTeamLogoRight.Name = "picTeamLogoRight";
			picTeamLogoRight.Size = new Size(158, 40);
			picTeamLogoRight.SizeMode = PictureBoxSizeMode.Zoom;
			picTeamLogoRight.TabIndex = 546;
			picTeamLogoRight.TabStop = false;
			picTeamLogoRight.Visible = false;
			//
			//btnPossessionLeft
			//
			btnPossessionLeft.BackColor = Color.Transparent;
			btnPossessionLeft.BorderColor = Color.Black;
			btnPossessionLeft.BorderWidth = 2;
			btnPossessionLeft.ForeColor = Color.FromArgb(255, 128, 0);
			btnPossessionLeft.Location = new Point(374, 520);
			btnPossessionLeft.Name = "btnPossessionLeft";
			btnPossessionLeft.Size = new Size(70, 35);
			btnPossessionLeft.TabIndex = 40;
			btnPossessionLeft.TriangleDirection = GALRARIX.Common.ButtonTriangleContent.TriangleDirectionEnum.Left;
			btnPossessionLeft.TriangleSize = new Size(20, 20);
			btnPossessionLeft.UseVisualStyleBackColor = false;
			btnPossessionLeft.Visible = false;
			//
			//btnPossessionRight
			//
			btnPossessionRight.BackColor = Color.Transparent;
			btnPossessionRight.BorderColor = Color.Black;
			btnPossessionRight.BorderWidth = 2;
			btnPossessionRight.ForeColor = Color.FromArgb(255, 128, 0);
			btnPossessionRight.Location = new Point(509, 520);
			btnPossessionRight.Name = "btnPossessionRight";
			btnPossessionRight.Size = new Size(70, 35);
			btnPossessionRight.TabIndex = 42;
			btnPossessionRight.TriangleDirection = GALRARIX.Common.ButtonTriangleContent.TriangleDirectionEnum.Right;
			btnPossessionRight.TriangleSize = new Size(20, 20);
			btnPossessionRight.UseVisualStyleBackColor = false;
			btnPossessionRight.Visible = false;
			//
			//vpcVideoPlayerControl
			//
			vpcVideoPlayerControl.ActiveLinkColor = Color.Red;
			vpcVideoPlayerControl.ForeColor = Color.Black;
			vpcVideoPlayerControl.LinkColor = Color.Blue;
			vpcVideoPlayerControl.Location = new Point(652, 7);
			vpcVideoPlayerControl.Name = "vpcVideoPlayerControl";
			vpcVideoPlayerControl.Size = new Size(296, 120);
			vpcVideoPlayerControl.TabIndex = 18;
			vpcVideoPlayerControl.VideoPlayerController = null;
			vpcVideoPlayerControl.VideoPlayerOptions = null;
			//
			//btnShowScoreboard
			//
			btnShowScoreboard.BackColor = Color.Transparent;
			btnShowScoreboard.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnShowScoreboard.ForeColor = Color.Black;
			btnShowScoreboard.Location = new Point(713, 130);
			btnShowScoreboard.Name = "btnShowScoreboard";
			btnShowScoreboard.Size = new Size(175, 32);
			btnShowScoreboard.TabIndex = 20;
			btnShowScoreboard.Text = "Show Scoreboard";
			btnShowScoreboard.UseVisualStyleBackColor = false;
			//
			//cdTopDisplayContent
			//
			cdTopDisplayContent.AllowMessageWordWrap = false;
			cdTopDisplayContent.ForeColor = Color.Black;
			cdTopDisplayContent.Location = new Point(334, 7);
			cdTopDisplayContent.MessageFont = new Font("Microsoft Sans Serif", 12.0f);
			cdTopDisplayContent.Name = "cdTopDisplayContent";
			cdTopDisplayContent.Options = null;
			cdTopDisplayContent.Size = new Size(292, 33);
			cdTopDisplayContent.TabIndex = 8;
			cdTopDisplayContent.TabStop = false;
			//
			//btnMainClockStart
			//
			btnMainClockStart.BackColor = Color.Transparent;
			btnMainClockStart.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnMainClockStart.ForeColor = Color.Black;
			btnMainClockStart.Location = new Point(331, 83);
			btnMainClockStart.Name = "btnMainClockStart";
			btnMainClockStart.Size = new Size(59, 45);
			btnMainClockStart.TabIndex = 12;
			btnMainClockStart.Text = "Start";
			btnMainClockStart.UseVisualStyleBackColor = false;
			//
			//btnMainClockStop
			//
			btnMainClockStop.BackColor = Color.Transparent;
			btnMainClockStop.Font = new Font("Arial", 10.0f, FontStyle.Bold, GraphicsUnit.Point);
			btnMainClockStop.ForeColor = Color.Black;
			btnMainClockStop.Location = new Point(392, 83);
			btnMainClockStop.Name = "btnMainClockStop";
			btnMainClockStop.Size = new Size(59, 45);
			btnMainClockStop.TabIndex = 13;
			btnMainClockStop.Text = "Stop";
			btnMainClockStop.UseVisualStyleBackColor = false;
			//
			//ctlHighlight
			//
			ctlHighlight.BackColor = Color.FromArgb(255, 128, 0);
			ctlHighlight.HideHighlight = false;
			ctlHighlight.Location = new Point(655, 133);
			ctlHighlight.Name = "ctlHighlight";
			ctlHighlight.Size = new Size(30, 22);
			ctlHighlight.TabIndex = 19;
			ctlHighlight.TabStop = false;
			ctlHighlight.Thickness = 3L;
			ctlHighlight.ThicknessProportion = 1.0f;
			//
			//frmControlScreen
			//
			AutoScaleDimensions = new SizeF(6.0f, 13.0f);
			AutoScaleMode = AutoScaleMode.Font;
			BackColor = Color.White;
			ClientSize = new Size(960, 540);
			Controls.Add(lednMatchNumber);
			Controls.Add(lednLeftTeamScore);
			Controls.Add(lednLeftPlayerScore);
			Controls.Add(lednWeight);
			Controls.Add(lednRightTeamScore);
			Controls.Add(lednRightPlayerScore);
			Controls.Add(ledtMainClock);
			Controls.Add(lednPeriod);
			Controls.Add(ctlHighlight);
			Controls.Add(btnMainClockStop);
			Controls.Add(btnMainClockStart);
			Controls.Add(cdTopDisplayContent);
			Controls.Add(btnShowScoreboard);
			Controls.Add(vpcVideoPlayerControl);
			Controls.Add(btnPossessionRight);
			Controls.Add(btnPossessionLeft);
			Controls.Add(picTeamLogoLeft);
			Controls.Add(lblLeftPlayerScore);
			Controls.Add(lblLeftTeamScore);
			Controls.Add(lblMatchNumber);
			Controls.Add(btnMatchNumberPlus1);
			Controls.Add(btnMatchNumberMinus1);
			Controls.Add(btnLeftTeamScoreMinus1);
			Controls.Add(btnLeftTeamScorePlus1);
			Controls.Add(btnLeftPlayerScorePlus2);
			Controls.Add(btnLeftPlayerScorePlus3);
			Controls.Add(btnLeftPlayerScorePlus1);
			Controls.Add(btnLeftPlayerScoreMinus1);
			Controls.Add(lblRightPlayerScore);
			Controls.Add(lblRightTeamScore);
			Controls.Add(lblWeight);
			Controls.Add(btnWeightPlus1);
			Controls.Add(btnWeightMinus1);
			Controls.Add(btnRightTeamScoreMinus1);
			Controls.Add(btnRightTeamScorePlus1);
			Controls.Add(lblPeriod);
			Controls.Add(lblMainClockSource);
			Controls.Add(lblMainClockRunningState);
			Controls.Add(btnRightPlayerScorePlus2);
			Controls.Add(btnRightPlayerScorePlus3);
			Controls.Add(btnRightPlayerScorePlus1);
			Controls.Add(btnRightPlayerScoreMinus1);
			Controls.Add(btnPeriodMinus1);
			Controls.Add(btnPeriodPlus1);
			Controls.Add(btnMainClockReset);
			Controls.Add(btnSoundBuzzer);
			Controls.Add(btnExit);
			Controls.Add(btnNewMatch);
			Controls.Add(lblPossession);
			Controls.Add(btnPossessionNone);
			Controls.Add(picScoreboardLogo);
			Controls.Add(lblCreatedBy);
			Controls.Add(btnOptions);
			Controls.Add(btnHelp);
			Controls.Add(btnTimeout2);
			Controls.Add(btnTimeout1);
			Controls.Add(btnCorrection);
			Controls.Add(btnMainClockToggleTimeOfDay);
			Controls.Add(picTeamLogoRight);
			KeyPreview = true;
			Name = "frmControlScreen";
			Text = SCREEN_NAME;
			((System.ComponentModel.ISupportInitialize)picTeamLogoLeft).EndInit();
			((System.ComponentModel.ISupportInitialize)picScoreboardLogo).EndInit();
			((System.ComponentModel.ISupportInitialize)picTeamLogoRight).EndInit();
			ResumeLayout(false);

		}

		private PictureBox _picTeamLogoLeft;
		private Label _lblLeftPlayerScore;
		private GALRARIX.LED.LEDNumber _lednMatchNumber;
		private GALRARIX.LED.LEDNumber _lednLeftTeamScore;
		private Label _lblLeftTeamScore;
		private Label _lblMatchNumber;
		private Button _btnMatchNumberPlus1;
		private Button _btnMatchNumberMinus1;
		private Button _btnLeftTeamScoreMinus1;
		private Button _btnLeftTeamScorePlus1;
		private GALRARIX.LED.LEDNumber _lednLeftPlayerScore;
		private Button _btnLeftPlayerScorePlus2;
		private Button _btnLeftPlayerScorePlus3;
		private Button _btnLeftPlayerScorePlus1;
		private Button _btnLeftPlayerScoreMinus1;
		private Label _lblRightPlayerScore;
		private GALRARIX.LED.LEDNumber _lednWeight;
		private GALRARIX.LED.LEDNumber _lednRightTeamScore;
		private Label _lblRightTeamScore;
		private Label _lblWeight;
		private Button _btnWeightPlus1;
		private Button _btnWeightMinus1;
		private Button _btnRightTeamScoreMinus1;
		private Button _btnRightTeamScorePlus1;
		private Label _lblPeriod;
		private Label _lblMainClockSource;
		private GALRARIX.LED.LEDNumber _lednRightPlayerScore;
		private Label _lblMainClockRunningState;
		private Button _btnRightPlayerScorePlus2;
		private GALRARIX.LED.LEDTime _ledtMainClock;
		private Button _btnRightPlayerScorePlus3;
		private Button _btnRightPlayerScorePlus1;
		private GALRARIX.LED.LEDNumber _lednPeriod;
		private Button _btnRightPlayerScoreMinus1;
		private Button _btnPeriodMinus1;
		private Button _btnPeriodPlus1;
		private Button _btnMainClockReset;
		private Button _btnSoundBuzzer;
		private Button _btnExit;
		private Button _btnNewMatch;
		private Label _lblPossession;
		private Button _btnPossessionNone;
		private PictureBox _picScoreboardLogo;
		private Label _lblCreatedBy;
		private Button _btnOptions;
		private Button _btnHelp;
		private Button _btnTimeout2;
		private Button _btnTimeout1;
		private Button _btnCorrection;
		private Button _btnMainClockToggleTimeOfDay;
		private PictureBox _picTeamLogoRight;
		private GALRARIX.Common.ButtonTriangleContent _btnPossessionLeft;
		private GALRARIX.Common.ButtonTriangleContent _btnPossessionRight;
		private GALRARIX.Common.VideoPlayerControl _vpcVideoPlayerControl;
		private Button _btnShowScoreboard;
		private GALRARIX.Common.ContentDisplay _cdTopDisplayContent;
		private Button _btnMainClockStart;
		private Button _btnMainClockStop;
		private GALRARIX.Common.Highlight _ctlHighlight;
		private GALRARIX.TimeComponents.IClockSource _m_oMainClockRunningStateClock;
		private GALRARIX.TimeComponents.TimeHandler _m_oMainClockHandler;
		private GALRARIX.NumberComponents.NumberHandler _m_oLeftPlayerScoreHandler;
		private GALRARIX.NumberComponents.NumberHandler _m_oMatchNumberHandler;
		private GALRARIX.NumberComponents.NumberHandler _m_oLeftTeamScoreHandler;
		private GALRARIX.NumberComponents.NumberHandler _m_oRightPlayerScoreHandler;
		private GALRARIX.NumberComponents.NumberHandler _m_oWeightHandler;
		private GALRARIX.NumberComponents.NumberHandler _m_oRightTeamScoreHandler;
		private GALRARIX.NumberComponents.NumberHandler _m_oPeriodHandler;
		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<string> _m_oCreatedByWatcher;
		private GALRARIX.Common.KeyDebounce _m_oKeyDebounce;
		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<bool> _m_oCanStartMainClockWatcher;
		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<bool> _m_oCanStopMainClockWatcher;
		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<bool> _m_oCanResetMainClockWatcher;
		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<WrestlingScoreboardStandard.TimeoutTypeEnum> _m_oTimeoutTypeWatcher;
		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<bool> _m_oCanToggleTimeOfDayWatcher;
		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<bool> _m_oCanShowScoreboardWatcher;

		internal virtual PictureBox picTeamLogoLeft
		{
			get
			{
				return _picTeamLogoLeft;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_picTeamLogoLeft = value;
			}
		}

		internal virtual Label lblLeftPlayerScore
		{
			get
			{
				return _lblLeftPlayerScore;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_lblLeftPlayerScore = value;
			}
		}

		internal virtual GALRARIX.LED.LEDNumber lednMatchNumber
		{
			get
			{
				return _lednMatchNumber;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_lednMatchNumber != null)
				{
					_lednMatchNumber.Leave -= HighlightElement_Leave;
					_lednMatchNumber.Enter -= HighlightElement_Enter;
				}
				_lednMatchNumber = value;
				if (_lednMatchNumber != null)
				{
					_lednMatchNumber.Leave += HighlightElement_Leave;
					_lednMatchNumber.Enter += HighlightElement_Enter;
				}
			}
		}

		internal virtual GALRARIX.LED.LEDNumber lednLeftTeamScore
		{
			get
			{
				return _lednLeftTeamScore;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_lednLeftTeamScore != null)
				{
					_lednLeftTeamScore.Leave -= HighlightElement_Leave;
					_lednLeftTeamScore.Enter -= HighlightElement_Enter;
				}
				_lednLeftTeamScore = value;
				if (_lednLeftTeamScore != null)
				{
					_lednLeftTeamScore.Leave += HighlightElement_Leave;
					_lednLeftTeamScore.Enter += HighlightElement_Enter;
				}
			}
		}

		internal virtual Label lblLeftTeamScore
		{
			get
			{
				return _lblLeftTeamScore;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_lblLeftTeamScore = value;
			}
		}

		internal virtual Label lblMatchNumber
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

		internal virtual Button btnMatchNumberPlus1
		{
			get
			{
				return _btnMatchNumberPlus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnMatchNumberPlus1 != null)
				{
					_btnMatchNumberPlus1.Click -= btnMatchNumberPlus1_Click;
				}
				_btnMatchNumberPlus1 = value;
				if (_btnMatchNumberPlus1 != null)
				{
					_btnMatchNumberPlus1.Click += btnMatchNumberPlus1_Click;
				}
			}
		}

		internal virtual Button btnMatchNumberMinus1
		{
			get
			{
				return _btnMatchNumberMinus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnMatchNumberMinus1 != null)
				{
					_btnMatchNumberMinus1.Click -= btnMatchNumberMinus1_Click;
				}
				_btnMatchNumberMinus1 = value;
				if (_btnMatchNumberMinus1 != null)
				{
					_btnMatchNumberMinus1.Click += btnMatchNumberMinus1_Click;
				}
			}
		}

		internal virtual Button btnLeftTeamScoreMinus1
		{
			get
			{
				return _btnLeftTeamScoreMinus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnLeftTeamScoreMinus1 != null)
				{
					_btnLeftTeamScoreMinus1.Click -= btnLeftTeamScoreMinus1_Click;
				}
				_btnLeftTeamScoreMinus1 = value;
				if (_btnLeftTeamScoreMinus1 != null)
				{
					_btnLeftTeamScoreMinus1.Click += btnLeftTeamScoreMinus1_Click;
				}
			}
		}

		internal virtual Button btnLeftTeamScorePlus1
		{
			get
			{
				return _btnLeftTeamScorePlus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnLeftTeamScorePlus1 != null)
				{
					_btnLeftTeamScorePlus1.Click -= btnLeftTeamScorePlus1_Click;
				}
				_btnLeftTeamScorePlus1 = value;
				if (_btnLeftTeamScorePlus1 != null)
				{
					_btnLeftTeamScorePlus1.Click += btnLeftTeamScorePlus1_Click;
				}
			}
		}

		internal virtual GALRARIX.LED.LEDNumber lednLeftPlayerScore
		{
			get
			{
				return _lednLeftPlayerScore;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_lednLeftPlayerScore != null)
				{
					_lednLeftPlayerScore.Leave -= HighlightElement_Leave;
					_lednLeftPlayerScore.Enter -= HighlightElement_Enter;
				}
				_lednLeftPlayerScore = value;
				if (_lednLeftPlayerScore != null)
				{
					_lednLeftPlayerScore.Leave += HighlightElement_Leave;
					_lednLeftPlayerScore.Enter += HighlightElement_Enter;
				}
			}
		}

		internal virtual Button btnLeftPlayerScorePlus2
		{
			get
			{
				return _btnLeftPlayerScorePlus2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnLeftPlayerScorePlus2 != null)
				{
					_btnLeftPlayerScorePlus2.Click -= btnLeftPlayerScorePlus2_Click;
				}
				_btnLeftPlayerScorePlus2 = value;
				if (_btnLeftPlayerScorePlus2 != null)
				{
					_btnLeftPlayerScorePlus2.Click += btnLeftPlayerScorePlus2_Click;
				}
			}
		}

		internal virtual Button btnLeftPlayerScorePlus3
		{
			get
			{
				return _btnLeftPlayerScorePlus3;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnLeftPlayerScorePlus3 != null)
				{
					_btnLeftPlayerScorePlus3.Click -= btnLeftPlayerScorePlus3_Click;
				}
				_btnLeftPlayerScorePlus3 = value;
				if (_btnLeftPlayerScorePlus3 != null)
				{
					_btnLeftPlayerScorePlus3.Click += btnLeftPlayerScorePlus3_Click;
				}
			}
		}

		internal virtual Button btnLeftPlayerScorePlus1
		{
			get
			{
				return _btnLeftPlayerScorePlus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnLeftPlayerScorePlus1 != null)
				{
					_btnLeftPlayerScorePlus1.Click -= btnLeftPlayerScorePlus1_Click;
				}
				_btnLeftPlayerScorePlus1 = value;
				if (_btnLeftPlayerScorePlus1 != null)
				{
					_btnLeftPlayerScorePlus1.Click += btnLeftPlayerScorePlus1_Click;
				}
			}
		}

		internal virtual Button btnLeftPlayerScoreMinus1
		{
			get
			{
				return _btnLeftPlayerScoreMinus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnLeftPlayerScoreMinus1 != null)
				{
					_btnLeftPlayerScoreMinus1.Click -= btnLeftPlayerScoreMinus1_Click;
				}
				_btnLeftPlayerScoreMinus1 = value;
				if (_btnLeftPlayerScoreMinus1 != null)
				{
					_btnLeftPlayerScoreMinus1.Click += btnLeftPlayerScoreMinus1_Click;
				}
			}
		}

		internal virtual Label lblRightPlayerScore
		{
			get
			{
				return _lblRightPlayerScore;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_lblRightPlayerScore = value;
			}
		}

		internal virtual GALRARIX.LED.LEDNumber lednWeight
		{
			get
			{
				return _lednWeight;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_lednWeight != null)
				{
					_lednWeight.Leave -= HighlightElement_Leave;
					_lednWeight.Enter -= HighlightElement_Enter;
				}
				_lednWeight = value;
				if (_lednWeight != null)
				{
					_lednWeight.Leave += HighlightElement_Leave;
					_lednWeight.Enter += HighlightElement_Enter;
				}
			}
		}

		internal virtual GALRARIX.LED.LEDNumber lednRightTeamScore
		{
			get
			{
				return _lednRightTeamScore;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_lednRightTeamScore != null)
				{
					_lednRightTeamScore.Leave -= HighlightElement_Leave;
					_lednRightTeamScore.Enter -= HighlightElement_Enter;
				}
				_lednRightTeamScore = value;
				if (_lednRightTeamScore != null)
				{
					_lednRightTeamScore.Leave += HighlightElement_Leave;
					_lednRightTeamScore.Enter += HighlightElement_Enter;
				}
			}
		}

		internal virtual Label lblRightTeamScore
		{
			get
			{
				return _lblRightTeamScore;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_lblRightTeamScore = value;
			}
		}

		internal virtual Label lblWeight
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

		internal virtual Button btnWeightPlus1
		{
			get
			{
				return _btnWeightPlus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnWeightPlus1 != null)
				{
					_btnWeightPlus1.Click -= btnWeightPlus1_Click;
				}
				_btnWeightPlus1 = value;
				if (_btnWeightPlus1 != null)
				{
					_btnWeightPlus1.Click += btnWeightPlus1_Click;
				}
			}
		}

		internal virtual Button btnWeightMinus1
		{
			get
			{
				return _btnWeightMinus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnWeightMinus1 != null)
				{
					_btnWeightMinus1.Click -= btnWeightMinus1_Click;
				}
				_btnWeightMinus1 = value;
				if (_btnWeightMinus1 != null)
				{
					_btnWeightMinus1.Click += btnWeightMinus1_Click;
				}
			}
		}

		internal virtual Button btnRightTeamScoreMinus1
		{
			get
			{
				return _btnRightTeamScoreMinus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnRightTeamScoreMinus1 != null)
				{
					_btnRightTeamScoreMinus1.Click -= btnRightTeamScoreMinus1_Click;
				}
				_btnRightTeamScoreMinus1 = value;
				if (_btnRightTeamScoreMinus1 != null)
				{
					_btnRightTeamScoreMinus1.Click += btnRightTeamScoreMinus1_Click;
				}
			}
		}

		internal virtual Button btnRightTeamScorePlus1
		{
			get
			{
				return _btnRightTeamScorePlus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnRightTeamScorePlus1 != null)
				{
					_btnRightTeamScorePlus1.Click -= btnRightTeamScorePlus1_Click;
				}
				_btnRightTeamScorePlus1 = value;
				if (_btnRightTeamScorePlus1 != null)
				{
					_btnRightTeamScorePlus1.Click += btnRightTeamScorePlus1_Click;
				}
			}
		}

		internal virtual Label lblPeriod
		{
			get
			{
				return _lblPeriod;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_lblPeriod = value;
			}
		}

		internal virtual Label lblMainClockSource
		{
			get
			{
				return _lblMainClockSource;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_lblMainClockSource = value;
			}
		}

		internal virtual GALRARIX.LED.LEDNumber lednRightPlayerScore
		{
			get
			{
				return _lednRightPlayerScore;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_lednRightPlayerScore != null)
				{
					_lednRightPlayerScore.Leave -= HighlightElement_Leave;
					_lednRightPlayerScore.Enter -= HighlightElement_Enter;
				}
				_lednRightPlayerScore = value;
				if (_lednRightPlayerScore != null)
				{
					_lednRightPlayerScore.Leave += HighlightElement_Leave;
					_lednRightPlayerScore.Enter += HighlightElement_Enter;
				}
			}
		}

		internal virtual Label lblMainClockRunningState
		{
			get
			{
				return _lblMainClockRunningState;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_lblMainClockRunningState = value;
			}
		}

		internal virtual Button btnRightPlayerScorePlus2
		{
			get
			{
				return _btnRightPlayerScorePlus2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnRightPlayerScorePlus2 != null)
				{
					_btnRightPlayerScorePlus2.Click -= btnRightPlayerScorePlus2_Click;
				}
				_btnRightPlayerScorePlus2 = value;
				if (_btnRightPlayerScorePlus2 != null)
				{
					_btnRightPlayerScorePlus2.Click += btnRightPlayerScorePlus2_Click;
				}
			}
		}

		internal virtual GALRARIX.LED.LEDTime ledtMainClock
		{
			get
			{
				return _ledtMainClock;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_ledtMainClock != null)
				{
					_ledtMainClock.Leave -= HighlightElement_Leave;
					_ledtMainClock.Enter -= HighlightElement_Enter;
				}
				_ledtMainClock = value;
				if (_ledtMainClock != null)
				{
					_ledtMainClock.Leave += HighlightElement_Leave;
					_ledtMainClock.Enter += HighlightElement_Enter;
				}
			}
		}

		internal virtual Button btnRightPlayerScorePlus3
		{
			get
			{
				return _btnRightPlayerScorePlus3;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnRightPlayerScorePlus3 != null)
				{
					_btnRightPlayerScorePlus3.Click -= btnRightPlayerScorePlus3_Click;
				}
				_btnRightPlayerScorePlus3 = value;
				if (_btnRightPlayerScorePlus3 != null)
				{
					_btnRightPlayerScorePlus3.Click += btnRightPlayerScorePlus3_Click;
				}
			}
		}

		internal virtual Button btnRightPlayerScorePlus1
		{
			get
			{
				return _btnRightPlayerScorePlus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnRightPlayerScorePlus1 != null)
				{
					_btnRightPlayerScorePlus1.Click -= btnRightPlayerScorePlus1_Click;
				}
				_btnRightPlayerScorePlus1 = value;
				if (_btnRightPlayerScorePlus1 != null)
				{
					_btnRightPlayerScorePlus1.Click += btnRightPlayerScorePlus1_Click;
				}
			}
		}

		internal virtual GALRARIX.LED.LEDNumber lednPeriod
		{
			get
			{
				return _lednPeriod;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_lednPeriod != null)
				{
					_lednPeriod.Leave -= HighlightElement_Leave;
					_lednPeriod.Enter -= HighlightElement_Enter;
				}
				_lednPeriod = value;
				if (_lednPeriod != null)
				{
					_lednPeriod.Leave += HighlightElement_Leave;
					_lednPeriod.Enter += HighlightElement_Enter;
				}
			}
		}

		internal virtual Button btnRightPlayerScoreMinus1
		{
			get
			{
				return _btnRightPlayerScoreMinus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnRightPlayerScoreMinus1 != null)
				{
					_btnRightPlayerScoreMinus1.Click -= btnRightPlayerScoreMinus1_Click;
				}
				_btnRightPlayerScoreMinus1 = value;
				if (_btnRightPlayerScoreMinus1 != null)
				{
					_btnRightPlayerScoreMinus1.Click += btnRightPlayerScoreMinus1_Click;
				}
			}
		}

		internal virtual Button btnPeriodMinus1
		{
			get
			{
				return _btnPeriodMinus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnPeriodMinus1 != null)
				{
					_btnPeriodMinus1.Click -= btnPeriodMinus1_Click;
				}
				_btnPeriodMinus1 = value;
				if (_btnPeriodMinus1 != null)
				{
					_btnPeriodMinus1.Click += btnPeriodMinus1_Click;
				}
			}
		}

		internal virtual Button btnPeriodPlus1
		{
			get
			{
				return _btnPeriodPlus1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnPeriodPlus1 != null)
				{
					_btnPeriodPlus1.Click -= btnPeriodPlus1_Click;
				}
				_btnPeriodPlus1 = value;
				if (_btnPeriodPlus1 != null)
				{
					_btnPeriodPlus1.Click += btnPeriodPlus1_Click;
				}
			}
		}

		internal virtual Button btnMainClockReset
		{
			get
			{
				return _btnMainClockReset;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnMainClockReset != null)
				{
					_btnMainClockReset.Click -= btnMainClockReset_Click;
				}
				_btnMainClockReset = value;
				if (_btnMainClockReset != null)
				{
					_btnMainClockReset.Click += btnMainClockReset_Click;
				}
			}
		}

		internal virtual Button btnSoundBuzzer
		{
			get
			{
				return _btnSoundBuzzer;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnSoundBuzzer != null)
				{
					_btnSoundBuzzer.MouseUp -= btnSoundBuzzer_MouseUp;
					_btnSoundBuzzer.MouseDown -= btnSoundBuzzer_MouseDown;
				}
				_btnSoundBuzzer = value;
				if (_btnSoundBuzzer != null)
				{
					_btnSoundBuzzer.MouseUp += btnSoundBuzzer_MouseUp;
					_btnSoundBuzzer.MouseDown += btnSoundBuzzer_MouseDown;
				}
			}
		}

		internal virtual Button btnExit
		{
			get
			{
				return _btnExit;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnExit != null)
				{
					_btnExit.Click -= btnExit_Click;
				}
				_btnExit = value;
				if (_btnExit != null)
				{
					_btnExit.Click += btnExit_Click;
				}
			}
		}

		internal virtual Button btnNewMatch
		{
			get
			{
				return _btnNewMatch;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnNewMatch != null)
				{
					_btnNewMatch.Click -= btnNewMatch_Click;
				}
				_btnNewMatch = value;
				if (_btnNewMatch != null)
				{
					_btnNewMatch.Click += btnNewMatch_Click;
				}
			}
		}

		internal virtual Label lblPossession
		{
			get
			{
				return _lblPossession;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_lblPossession = value;
			}
		}

		internal virtual Button btnPossessionNone
		{
			get
			{
				return _btnPossessionNone;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_btnPossessionNone = value;
			}
		}

		internal virtual PictureBox picScoreboardLogo
		{
			get
			{
				return _picScoreboardLogo;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_picScoreboardLogo = value;
			}
		}

		internal virtual Label lblCreatedBy
		{
			get
			{
				return _lblCreatedBy;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_lblCreatedBy = value;
			}
		}

		internal virtual Button btnOptions
		{
			get
			{
				return _btnOptions;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnOptions != null)
				{
					_btnOptions.Click -= btnOptions_Click;
				}
				_btnOptions = value;
				if (_btnOptions != null)
				{
					_btnOptions.Click += btnOptions_Click;
				}
			}
		}

		internal virtual Button btnHelp
		{
			get
			{
				return _btnHelp;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnHelp != null)
				{
					_btnHelp.Click -= btnHelp_Click;
				}
				_btnHelp = value;
				if (_btnHelp != null)
				{
					_btnHelp.Click += btnHelp_Click;
				}
			}
		}

		internal virtual Button btnTimeout2
		{
			get
			{
				return _btnTimeout2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnTimeout2 != null)
				{
					_btnTimeout2.Click -= btnTimeout2_Click;
				}
				_btnTimeout2 = value;
				if (_btnTimeout2 != null)
				{
					_btnTimeout2.Click += btnTimeout2_Click;
				}
			}
		}

		internal virtual Button btnTimeout1
		{
			get
			{
				return _btnTimeout1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnTimeout1 != null)
				{
					_btnTimeout1.Click -= btnTimeout1_Click;
				}
				_btnTimeout1 = value;
				if (_btnTimeout1 != null)
				{
					_btnTimeout1.Click += btnTimeout1_Click;
				}
			}
		}

		internal virtual Button btnCorrection
		{
			get
			{
				return _btnCorrection;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnCorrection != null)
				{
					_btnCorrection.Click -= btnCorrection_Click;
				}
				_btnCorrection = value;
				if (_btnCorrection != null)
				{
					_btnCorrection.Click += btnCorrection_Click;
				}
			}
		}

		internal virtual Button btnMainClockToggleTimeOfDay
		{
			get
			{
				return _btnMainClockToggleTimeOfDay;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnMainClockToggleTimeOfDay != null)
				{
					_btnMainClockToggleTimeOfDay.Click -= btnMainClockToggleTimeOfDay_Click;
				}
				_btnMainClockToggleTimeOfDay = value;
				if (_btnMainClockToggleTimeOfDay != null)
				{
					_btnMainClockToggleTimeOfDay.Click += btnMainClockToggleTimeOfDay_Click;
				}
			}
		}

		internal virtual PictureBox picTeamLogoRight
		{
			get
			{
				return _picTeamLogoRight;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_picTeamLogoRight = value;
			}
		}

		internal virtual GALRARIX.Common.ButtonTriangleContent btnPossessionLeft
		{
			get
			{
				return _btnPossessionLeft;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_btnPossessionLeft = value;
			}
		}

		internal virtual GALRARIX.Common.ButtonTriangleContent btnPossessionRight
		{
			get
			{
				return _btnPossessionRight;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_btnPossessionRight = value;
			}
		}

		internal virtual GALRARIX.Common.VideoPlayerControl vpcVideoPlayerControl
		{
			get
			{
				return _vpcVideoPlayerControl;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_vpcVideoPlayerControl != null)
				{
					_vpcVideoPlayerControl.ConfigureClicked -= vpcVideoPlayerControl_ConfigureClicked;
				}
				_vpcVideoPlayerControl = value;
				if (_vpcVideoPlayerControl != null)
				{
					_vpcVideoPlayerControl.ConfigureClicked += vpcVideoPlayerControl_ConfigureClicked;
				}
			}
		}

		internal virtual Button btnShowScoreboard
		{
			get
			{
				return _btnShowScoreboard;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnShowScoreboard != null)
				{
					_btnShowScoreboard.Click -= btnShowScoreboard_Click;
				}
				_btnShowScoreboard = value;
				if (_btnShowScoreboard != null)
				{
					_btnShowScoreboard.Click += btnShowScoreboard_Click;
				}
			}
		}

		internal virtual GALRARIX.Common.ContentDisplay cdTopDisplayContent
		{
			get
			{
				return _cdTopDisplayContent;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_cdTopDisplayContent = value;
			}
		}

		internal virtual Button btnMainClockStart
		{
			get
			{
				return _btnMainClockStart;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnMainClockStart != null)
				{
					_btnMainClockStart.Click -= btnMainClockStart_Click;
				}
				_btnMainClockStart = value;
				if (_btnMainClockStart != null)
				{
					_btnMainClockStart.Click += btnMainClockStart_Click;
				}
			}
		}

		internal virtual Button btnMainClockStop
		{
			get
			{
				return _btnMainClockStop;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_btnMainClockStop != null)
				{
					_btnMainClockStop.Click -= btnMainClockStop_Click;
				}
				_btnMainClockStop = value;
				if (_btnMainClockStop != null)
				{
					_btnMainClockStop.Click += btnMainClockStop_Click;
				}
			}
		}

		internal virtual GALRARIX.Common.Highlight ctlHighlight
		{
			get
			{
				return _ctlHighlight;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ctlHighlight = value;
			}
		}

		private GALRARIX.TimeComponents.IClockSource m_oMainClockRunningStateClock
		{
			get
			{
				return _m_oMainClockRunningStateClock;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_m_oMainClockRunningStateClock != null)
				{
					_m_oMainClockRunningStateClock.RunningChanged -= m_oMainClockRunningStateClock_RunningChanged;
				}
				_m_oMainClockRunningStateClock = value;
				if (_m_oMainClockRunningStateClock != null)
				{
					_m_oMainClockRunningStateClock.RunningChanged += m_oMainClockRunningStateClock_RunningChanged;
				}
			}
		}

		private GALRARIX.TimeComponents.TimeHandler m_oMainClockHandler
		{
			get
			{
				return _m_oMainClockHandler;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oMainClockHandler = value;
			}
		}

		private GALRARIX.NumberComponents.NumberHandler m_oLeftPlayerScoreHandler
		{
			get
			{
				return _m_oLeftPlayerScoreHandler;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oLeftPlayerScoreHandler = value;
			}
		}

		private GALRARIX.NumberComponents.NumberHandler m_oMatchNumberHandler
		{
			get
			{
				return _m_oMatchNumberHandler;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oMatchNumberHandler = value;
			}
		}

		private GALRARIX.NumberComponents.NumberHandler m_oLeftTeamScoreHandler
		{
			get
			{
				return _m_oLeftTeamScoreHandler;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oLeftTeamScoreHandler = value;
			}
		}

		private GALRARIX.NumberComponents.NumberHandler m_oRightPlayerScoreHandler
		{
			get
			{
				return _m_oRightPlayerScoreHandler;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oRightPlayerScoreHandler = value;
			}
		}

		private GALRARIX.NumberComponents.NumberHandler m_oWeightHandler
		{
			get
			{
				return _m_oWeightHandler;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oWeightHandler = value;
			}
		}

		private GALRARIX.NumberComponents.NumberHandler m_oRightTeamScoreHandler
		{
			get
			{
				return _m_oRightTeamScoreHandler;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oRightTeamScoreHandler = value;
			}
		}

		private GALRARIX.NumberComponents.NumberHandler m_oPeriodHandler
		{
			get
			{
				return _m_oPeriodHandler;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_m_oPeriodHandler = value;
			}
		}

		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<string> m_oCreatedByWatcher
		{
			get
			{
				return _m_oCreatedByWatcher;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_m_oCreatedByWatcher != null)
				{
					_m_oCreatedByWatcher.DataChanged -= m_oCreatedByWatcher_DataChanged;
				}
				_m_oCreatedByWatcher = value;
				if (_m_oCreatedByWatcher != null)
				{
					_m_oCreatedByWatcher.DataChanged += m_oCreatedByWatcher_DataChanged;
				}
			}
		}

		private GALRARIX.Common.KeyDebounce m_oKeyDebounce
		{
			get
			{
				return _m_oKeyDebounce;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_m_oKeyDebounce != null)
				{
					_m_oKeyDebounce.DebouncedKeyDown -= m_oKeyDebounce_DebouncedKeyDown;
				}
				_m_oKeyDebounce = value;
				if (_m_oKeyDebounce != null)
				{
					_m_oKeyDebounce.DebouncedKeyDown += m_oKeyDebounce_DebouncedKeyDown;
				}
			}
		}

		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<bool> m_oCanStartMainClockWatcher
		{
			get
			{
				return _m_oCanStartMainClockWatcher;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_m_oCanStartMainClockWatcher != null)
				{
					_m_oCanStartMainClockWatcher.DataChanged -= m_oCanStartMainClockWatcher_DataChanged;
				}
				_m_oCanStartMainClockWatcher = value;
				if (_m_oCanStartMainClockWatcher != null)
				{
					_m_oCanStartMainClockWatcher.DataChanged += m_oCanStartMainClockWatcher_DataChanged;
				}
			}
		}

		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<bool> m_oCanStopMainClockWatcher
		{
			get
			{
				return _m_oCanStopMainClockWatcher;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_m_oCanStopMainClockWatcher != null)
				{
					_m_oCanStopMainClockWatcher.DataChanged -= m_oCanStopMainClockWatcher_DataChanged;
				}
				_m_oCanStopMainClockWatcher = value;
				if (_m_oCanStopMainClockWatcher != null)
				{
					_m_oCanStopMainClockWatcher.DataChanged += m_oCanStopMainClockWatcher_DataChanged;
				}
			}
		}

		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<bool> m_oCanResetMainClockWatcher
		{
			get
			{
				return _m_oCanResetMainClockWatcher;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_m_oCanResetMainClockWatcher != null)
				{
					_m_oCanResetMainClockWatcher.DataChanged -= m_oCanResetMainClockWatcher_DataChanged;
				}
				_m_oCanResetMainClockWatcher = value;
				if (_m_oCanResetMainClockWatcher != null)
				{
					_m_oCanResetMainClockWatcher.DataChanged += m_oCanResetMainClockWatcher_DataChanged;
				}
			}
		}

		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<WrestlingScoreboardStandard.TimeoutTypeEnum> m_oTimeoutTypeWatcher
		{
			get
			{
				return _m_oTimeoutTypeWatcher;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_m_oTimeoutTypeWatcher != null)
				{
					_m_oTimeoutTypeWatcher.DataChanged -= m_oTimeoutTypeWatcher_DataChanged;
				}
				_m_oTimeoutTypeWatcher = value;
				if (_m_oTimeoutTypeWatcher != null)
				{
					_m_oTimeoutTypeWatcher.DataChanged += m_oTimeoutTypeWatcher_DataChanged;
				}
			}
		}

		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<bool> m_oCanToggleTimeOfDayWatcher
		{
			get
			{
				return _m_oCanToggleTimeOfDayWatcher;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_m_oCanToggleTimeOfDayWatcher != null)
				{
					_m_oCanToggleTimeOfDayWatcher.DataChanged -= m_oCanToggleTimeOfDayWatcher_DataChanged;
				}
				_m_oCanToggleTimeOfDayWatcher = value;
				if (_m_oCanToggleTimeOfDayWatcher != null)
				{
					_m_oCanToggleTimeOfDayWatcher.DataChanged += m_oCanToggleTimeOfDayWatcher_DataChanged;
				}
			}
		}

		private GALRARIX.ScoreboardComponentsGeneric.SourceGenericWatcher<bool> m_oCanShowScoreboardWatcher
		{
			get
			{
				return _m_oCanShowScoreboardWatcher;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_m_oCanShowScoreboardWatcher != null)
				{
					_m_oCanShowScoreboardWatcher.DataChanged -= m_oCanShowScoreboardWatcher_DataChanged;
				}
				_m_oCanShowScoreboardWatcher = value;
				if (_m_oCanShowScoreboardWatcher != null)
				{
					_m_oCanShowScoreboardWatcher.DataChanged += m_oCanShowScoreboardWatcher_DataChanged;
				}
			}
		}
	}
}
