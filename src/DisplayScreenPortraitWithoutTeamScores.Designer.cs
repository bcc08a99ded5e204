using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using System;
using System.ComponentModel;
using Microsoft.VisualBasic.CompilerServices;
using System.Runtime.CompilerServices;
using GALRARIX.Common;
using Microsoft.VisualBasic.PowerPacks;

// ' Microsoft PowerPacks for Visual Basic 

namespace Wrestling_Scoreboard_Standard
{
	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	partial class DisplayScreenPortraitWithoutTeamScores : ScoreboardScreenControlBase
	{
		
		// ' Control1 overrides dispose to clean up the component list.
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
		
		// ' Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		
		// ' NOTE: The following procedure is required by the Windows Form Designer
		// ' It can be modified using the Windows Form Designer.  
		// ' Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.picScoreboardLogo = new System.Windows.Forms.PictureBox();
			this.ctlHighlight = new GALRARIX.Common.Highlight();
			this.pnlRightIndicators = new System.Windows.Forms.Panel();
			this.tsPossessionRight = new GALRARIX.Common.TriangleShape();
			this.pnlLeftIndicators = new System.Windows.Forms.Panel();
			this.tsPossessionLeft = new GALRARIX.Common.TriangleShape();
			this.lblRightPlayerScore = new System.Windows.Forms.Label();
			this.lblLeftPlayerScore = new System.Windows.Forms.Label();
			this.tlpTop = new System.Windows.Forms.TableLayoutPanel();
			this.cdTopDisplayContent = new GALRARIX.Common.ContentDisplay();
			this.picPictureTopRightPicture = new System.Windows.Forms.PictureBox();
			this.picPictureTopLeftPicture = new System.Windows.Forms.PictureBox();
			this.ledtMainClock = new GALRARIX.LED.LEDTime();
			this.lednMatchNumber = new GALRARIX.LED.LEDNumber();
			this.lblMatchNumber = new System.Windows.Forms.Label();
			this.lednLeftPlayerScore = new GALRARIX.LED.LEDNumber();
			this.lednWeight = new GALRARIX.LED.LEDNumber();
			this.lblWeight = new System.Windows.Forms.Label();
			this.lblPeriod = new System.Windows.Forms.Label();
			this.lednRightPlayerScore = new GALRARIX.LED.LEDNumber();
			this.lblCreatedBy = new System.Windows.Forms.Label();
			this.lednPeriod = new GALRARIX.LED.LEDNumber();
			this.shpMainClockBorder = new Microsoft.VisualBasic.PowerPacks.RectangleShape();
			this.ShapeContainer1 = new Microsoft.VisualBasic.PowerPacks.ShapeContainer();
			((System.ComponentModel.ISupportInitialize)this.picScoreboardLogo).BeginInit();
			this.pnlRightIndicators.SuspendLayout();
			this.pnlLeftIndicators.SuspendLayout();
			this.tlpTop.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.picPictureTopRightPicture).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.picPictureTopLeftPicture).BeginInit();
			this.SuspendLayout();
			// 
			// picScoreboardLogo
			// 
			this.picScoreboardLogo.Location = new System.Drawing.Point(10, 863);
			this.picScoreboardLogo.Name = "picScoreboardLogo";
			this.picScoreboardLogo.Size = new System.Drawing.Size(520, 90);
			this.picScoreboardLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
			this.picScoreboardLogo.TabIndex = 0x32d;
			this.picScoreboardLogo.TabStop = false;
			// 
			// ctlHighlight
			// 
			this.ctlHighlight.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(128)))), ((int)(((byte)(0)))));
			this.ctlHighlight.HideHighlight = false;
			this.ctlHighlight.Location = new System.Drawing.Point(45, 180);
			this.ctlHighlight.Name = "ctlHighlight";
			this.ctlHighlight.Size = new System.Drawing.Size(30, 22);
			this.ctlHighlight.TabIndex = 0x322;
			this.ctlHighlight.TabStop = false;
			this.ctlHighlight.Thickness = 3L;
			this.ctlHighlight.ThicknessProportion = 1.0f;
			// 
			// pnlRightIndicators
			// 
			this.pnlRightIndicators.BackColor = System.Drawing.Color.Black;
			this.pnlRightIndicators.Controls.Add(this.tsPossessionRight);
			this.pnlRightIndicators.Location = new System.Drawing.Point(372, 946);
			this.pnlRightIndicators.Name = "pnlRightIndicators";
			this.pnlRightIndicators.Size = new System.Drawing.Size(154, 52);
			this.pnlRightIndicators.TabIndex = 0x321;
			this.pnlRightIndicators.Visible = false;
			// 
			// tsPossessionRight
			// 
			this.tsPossessionRight.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(128)))), ((int)(((byte)(0)))));
			this.tsPossessionRight.BorderColor = System.Drawing.Color.Black;
			this.tsPossessionRight.BorderWidth = 0;
			this.tsPossessionRight.Location = new System.Drawing.Point(118, 13);
			this.tsPossessionRight.Name = "tsPossessionRight";
			this.tsPossessionRight.Size = new System.Drawing.Size(27, 27);
			this.tsPossessionRight.TabIndex = 0x2;
			this.tsPossessionRight.TabStop = false;
			this.tsPossessionRight.TriangleDirection = GALRARIX.Common.TriangleShape.TriangleDirectionEnum.Right;
			// 
			// pnlLeftIndicators
			// 
			this.pnlLeftIndicators.BackColor = System.Drawing.Color.Black;
			this.pnlLeftIndicators.Controls.Add(this.tsPossessionLeft);
			this.pnlLeftIndicators.Location = new System.Drawing.Point(19, 946);
			this.pnlLeftIndicators.Name = "pnlLeftIndicators";
			this.pnlLeftIndicators.Size = new System.Drawing.Size(154, 52);
			this.pnlLeftIndicators.TabIndex = 0x31e;
			this.pnlLeftIndicators.Visible = false;
			// 
			// tsPossessionLeft
			// 
			this.tsPossessionLeft.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(128)))), ((int)(((byte)(0)))));
			this.tsPossessionLeft.BorderColor = System.Drawing.Color.Black;
			this.tsPossessionLeft.BorderWidth = 0;
			this.tsPossessionLeft.Location = new System.Drawing.Point(9, 13);
			this.tsPossessionLeft.Name = "tsPossessionLeft";
			this.tsPossessionLeft.Size = new System.Drawing.Size(27, 27);
			this.tsPossessionLeft.TabIndex = 0x0;
			this.tsPossessionLeft.TabStop = false;
			this.tsPossessionLeft.TriangleDirection = GALRARIX.Common.TriangleShape.TriangleDirectionEnum.Left;
			// 
			// lblRightPlayerScore
			// 
			this.lblRightPlayerScore.BackColor = System.Drawing.Color.Transparent;
			this.lblRightPlayerScore.Font = new System.Drawing.Font("Arial", 36f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline);
			this.lblRightPlayerScore.ForeColor = System.Drawing.Color.Black;
			this.lblRightPlayerScore.Location = new System.Drawing.Point(274, 242);
			this.lblRightPlayerScore.Name = "lblRightPlayerScore";
			this.lblRightPlayerScore.Size = new System.Drawing.Size(262, 66);
			this.lblRightPlayerScore.TabIndex = 0x323;
			this.lblRightPlayerScore.Text = "PLAYER 2";
			this.lblRightPlayerScore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.lblRightPlayerScore.UseMnemonic = false;
			// 
			// lblLeftPlayerScore
			// 
			this.lblLeftPlayerScore.BackColor = System.Drawing.Color.Transparent;
			this.lblLeftPlayerScore.Font = new System.Drawing.Font("Arial", 36f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline);
			this.lblLeftPlayerScore.ForeColor = System.Drawing.Color.Black;
			this.lblLeftPlayerScore.Location = new System.Drawing.Point(4, 242);
			this.lblLeftPlayerScore.Name = "lblLeftPlayerScore";
			this.lblLeftPlayerScore.Size = new System.Drawing.Size(262, 66);
			this.lblLeftPlayerScore.TabIndex = 0x31c;
			this.lblLeftPlayerScore.Text = "PLAYER 1";
			this.lblLeftPlayerScore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.lblLeftPlayerScore.UseMnemonic = false;
			// 
			// tlpTop
			// 
			this.tlpTop.ColumnCount = 3;
			this.tlpTop.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
			this.tlpTop.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100f));
			this.tlpTop.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
			this.tlpTop.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20f));
			this.tlpTop.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20f));
			this.tlpTop.Controls.Add(this.cdTopDisplayContent, 1, 0);
			this.tlpTop.Controls.Add(this.picPictureTopRightPicture, 2, 0);
			this.tlpTop.Controls.Add(this.picPictureTopLeftPicture, 0, 0);
			this.tlpTop.Location = new System.Drawing.Point(7, 7);
			this.tlpTop.Name = "tlpTop";
			this.tlpTop.RowCount = 1;
			this.tlpTop.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100f));
			this.tlpTop.Size = new System.Drawing.Size(526, 68);
			this.tlpTop.TabIndex = 0x319;
			// 
			// cdTopDisplayContent
			// 
			this.cdTopDisplayContent.AllowMessageWordWrap = false;
			this.cdTopDisplayContent.BackColor = System.Drawing.Color.Transparent;
			this.cdTopDisplayContent.Dock = System.Windows.Forms.DockStyle.Fill;
			this.cdTopDisplayContent.Location = new System.Drawing.Point(74, 0);
			this.cdTopDisplayContent.Margin = new System.Windows.Forms.Padding(0);
			this.cdTopDisplayContent.MessageFont = new System.Drawing.Font("Microsoft Sans Serif", 12f);
			this.cdTopDisplayContent.Name = "cdTopDisplayContent";
			this.cdTopDisplayContent.Options = null;
			this.cdTopDisplayContent.Size = new System.Drawing.Size(378, 68);
			this.cdTopDisplayContent.TabIndex = 0x0;
			this.cdTopDisplayContent.TabStop = false;
			// 
			// picPictureTopRightPicture
			// 
			this.picPictureTopRightPicture.BackColor = System.Drawing.Color.Transparent;
			this.picPictureTopRightPicture.Location = new System.Drawing.Point(458, 0);
			this.picPictureTopRightPicture.Margin = new System.Windows.Forms.Padding(6, 0, 0, 0);
			this.picPictureTopRightPicture.Name = "picPictureTopRightPicture";
			this.picPictureTopRightPicture.Size = new System.Drawing.Size(68, 68);
			this.picPictureTopRightPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
			this.picPictureTopRightPicture.TabIndex = 0x2f8;
			this.picPictureTopRightPicture.TabStop = false;
			// 
			// picPictureTopLeftPicture
			// 
			this.picPictureTopLeftPicture.BackColor = System.Drawing.Color.Transparent;
			this.picPictureTopLeftPicture.Location = new System.Drawing.Point(0, 0);
			this.picPictureTopLeftPicture.Margin = new System.Windows.Forms.Padding(0, 0, 6, 0);
			this.picPictureTopLeftPicture.Name = "picPictureTopLeftPicture";
			this.picPictureTopLeftPicture.Size = new System.Drawing.Size(68, 68);
			this.picPictureTopLeftPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
			this.picPictureTopLeftPicture.TabIndex = 0x2f7;
			this.picPictureTopLeftPicture.TabStop = false;
			// 
			// ledtMainClock
			// 
			this.ledtMainClock.BackColor = System.Drawing.Color.Black;
			this.ledtMainClock.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
			this.ledtMainClock.FontDigitFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.ledtMainClock.FontSize = 90;
			this.ledtMainClock.ForeColor = System.Drawing.Color.Red;
			this.ledtMainClock.Location = new System.Drawing.Point(128, 91);
			this.ledtMainClock.Name = "ledtMainClock";
			this.ledtMainClock.PaddingHoriz = 9;
			this.ledtMainClock.PaddingSeparator = 13;
			this.ledtMainClock.PaddingVertical = 6;
			this.ledtMainClock.Parts = new long[] { 99L, 99L };
			this.ledtMainClock.SeparatorColor = System.Drawing.Color.White;
			this.ledtMainClock.ShowSeparators = true;
			this.ledtMainClock.Size = new System.Drawing.Size(284, 102);
			this.ledtMainClock.Spacing = 15;
			this.ledtMainClock.TabIndex = 0x0;
			this.ledtMainClock.Text = "23:45";
			this.ledtMainClock.TextMode = GALRARIX.LED.LEDTime.TextModeEnum.Interpreted;
			// 
			// lednMatchNumber
			// 
			this.lednMatchNumber.BackColor = System.Drawing.Color.Black;
			this.lednMatchNumber.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
			this.lednMatchNumber.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f);
			this.lednMatchNumber.FontDigitFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lednMatchNumber.FontSize = 90;
			this.lednMatchNumber.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(192)))), ((int)(((byte)(0)))));
			this.lednMatchNumber.Location = new System.Drawing.Point(4, 730);
			this.lednMatchNumber.MaxValue = 9999L;
			this.lednMatchNumber.Name = "lednMatchNumber";
			this.lednMatchNumber.PaddingHoriz = 6;
			this.lednMatchNumber.PaddingVertical = 5;
			this.lednMatchNumber.Size = new System.Drawing.Size(263, 100);
			this.lednMatchNumber.Spacing = 17;
			this.lednMatchNumber.TabIndex = 0x4;
			this.lednMatchNumber.Text = "8888";
			// 
			// lblMatchNumber
			// 
			this.lblMatchNumber.Font = new System.Drawing.Font("Arial", 34f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline);
			this.lblMatchNumber.ForeColor = System.Drawing.Color.Black;
			this.lblMatchNumber.Location = new System.Drawing.Point(4, 664);
			this.lblMatchNumber.Name = "lblMatchNumber";
			this.lblMatchNumber.Size = new System.Drawing.Size(262, 62);
			this.lblMatchNumber.TabIndex = 0x325;
			this.lblMatchNumber.Text = "MATCH";
			this.lblMatchNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.lblMatchNumber.UseMnemonic = false;
			// 
			// lednLeftPlayerScore
			// 
			this.lednLeftPlayerScore.BackColor = System.Drawing.Color.Black;
			this.lednLeftPlayerScore.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
			this.lednLeftPlayerScore.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f);
			this.lednLeftPlayerScore.FontDigitFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lednLeftPlayerScore.FontSize = 95;
			this.lednLeftPlayerScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(192)))), ((int)(((byte)(0)))));
			this.lednLeftPlayerScore.Location = new System.Drawing.Point(66, 312);
			this.lednLeftPlayerScore.MaxValue = 99L;
			this.lednLeftPlayerScore.Name = "lednLeftPlayerScore";
			this.lednLeftPlayerScore.PaddingHoriz = 7;
			this.lednLeftPlayerScore.PaddingVertical = 6;
			this.lednLeftPlayerScore.Size = new System.Drawing.Size(139, 107);
			this.lednLeftPlayerScore.Spacing = 19;
			this.lednLeftPlayerScore.TabIndex = 0x1;
			this.lednLeftPlayerScore.Text = "88";
			// 
			// lednWeight
			// 
			this.lednWeight.BackColor = System.Drawing.Color.Black;
			this.lednWeight.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
			this.lednWeight.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f);
			this.lednWeight.FontDigitFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lednWeight.FontSize = 90;
			this.lednWeight.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(192)))), ((int)(((byte)(0)))));
			this.lednWeight.Location = new System.Drawing.Point(307, 730);
			this.lednWeight.MaxValue = 999L;
			this.lednWeight.Name = "lednWeight";
			this.lednWeight.PaddingHoriz = 6;
			this.lednWeight.PaddingVertical = 5;
			this.lednWeight.Size = new System.Drawing.Size(196, 100);
			this.lednWeight.Spacing = 17;
			this.lednWeight.TabIndex = 0x5;
			this.lednWeight.Text = "888";
			// 
			// lblWeight
			// 
			this.lblWeight.Font = new System.Drawing.Font("Arial", 34f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline);
			this.lblWeight.ForeColor = System.Drawing.Color.Black;
			this.lblWeight.Location = new System.Drawing.Point(274, 664);
			this.lblWeight.Name = "lblWeight";
			this.lblWeight.Size = new System.Drawing.Size(262, 62);
			this.lblWeight.TabIndex = 0x32b;
			this.lblWeight.Text = "WEIGHT";
			this.lblWeight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.lblWeight.UseMnemonic = false;
			// 
			// lblPeriod
			// 
			this.lblPeriod.Font = new System.Drawing.Font("Arial", 34f, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline);
			this.lblPeriod.ForeColor = System.Drawing.Color.Black;
			this.lblPeriod.Location = new System.Drawing.Point(120, 460);
			this.lblPeriod.Name = "lblPeriod";
			this.lblPeriod.Size = new System.Drawing.Size(300, 62);
			this.lblPeriod.TabIndex = 0x31f;
			this.lblPeriod.Text = "PERIOD";
			this.lblPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.lblPeriod.UseMnemonic = false;
			// 
			// lednRightPlayerScore
			// 
			this.lednRightPlayerScore.BackColor = System.Drawing.Color.Black;
			this.lednRightPlayerScore.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
			this.lednRightPlayerScore.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f);
			this.lednRightPlayerScore.FontDigitFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lednRightPlayerScore.FontSize = 95;
			this.lednRightPlayerScore.ForeColor = System.Drawing.Color.Red;
			this.lednRightPlayerScore.Location = new System.Drawing.Point(336, 312);
			this.lednRightPlayerScore.MaxValue = 99L;
			this.lednRightPlayerScore.Name = "lednRightPlayerScore";
			this.lednRightPlayerScore.PaddingHoriz = 7;
			this.lednRightPlayerScore.PaddingVertical = 6;
			this.lednRightPlayerScore.Size = new System.Drawing.Size(139, 107);
			this.lednRightPlayerScore.Spacing = 19;
			this.lednRightPlayerScore.TabIndex = 0x2;
			this.lednRightPlayerScore.Text = "88";
			// 
			// lblCreatedBy
			// 
			this.lblCreatedBy.Font = new System.Drawing.Font("Arial", 10f, System.Drawing.FontStyle.Bold);
			this.lblCreatedBy.ForeColor = System.Drawing.Color.Black;
			this.lblCreatedBy.Location = new System.Drawing.Point(120, 209);
			this.lblCreatedBy.Name = "lblCreatedBy";
			this.lblCreatedBy.Size = new System.Drawing.Size(300, 20);
			this.lblCreatedBy.TabIndex = 0x31b;
			this.lblCreatedBy.Text = "www.display-vendor.example";
			this.lblCreatedBy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.lblCreatedBy.UseMnemonic = false;
			// 
			// lednPeriod
			// 
			this.lednPeriod.BackColor = System.Drawing.Color.Black;
			this.lednPeriod.DigitType = GALRARIX.LED.LEDTypeEnum.Segments;
			this.lednPeriod.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f);
			this.lednPeriod.FontDigitFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lednPeriod.FontSize = 90;
			this.lednPeriod.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(192)))), ((int)(((byte)(0)))));
			this.lednPeriod.Location = new System.Drawing.Point(239, 526);
			this.lednPeriod.MaxValue = 9L;
			this.lednPeriod.Name = "lednPeriod";
			this.lednPeriod.PaddingHoriz = 6;
			this.lednPeriod.PaddingVertical = 5;
			this.lednPeriod.Size = new System.Drawing.Size(62, 100);
			this.lednPeriod.Spacing = 5;
			this.lednPeriod.TabIndex = 0x3;
			this.lednPeriod.Text = "9";
			// 
			// shpMainClockBorder
			// 
			this.shpMainClockBorder.BorderColor = System.Drawing.Color.Black;
			this.shpMainClockBorder.BorderWidth = 6;
			this.shpMainClockBorder.FillColor = System.Drawing.Color.Transparent;
			this.shpMainClockBorder.Location = new System.Drawing.Point(120, 83);
			this.shpMainClockBorder.Name = "shpMainClockBorder";
			this.shpMainClockBorder.SelectionColor = System.Drawing.Color.Transparent;
			this.shpMainClockBorder.Size = new System.Drawing.Size(300, 118);
			// 
			// ShapeContainer1
			// 
			this.ShapeContainer1.Location = new System.Drawing.Point(0, 0);
			this.ShapeContainer1.Margin = new System.Windows.Forms.Padding(0);
			this.ShapeContainer1.Name = "ShapeContainer1";
			this.ShapeContainer1.Shapes.AddRange(new Microsoft.VisualBasic.PowerPacks.Shape[] { this.shpMainClockBorder });
			this.ShapeContainer1.Size = new System.Drawing.Size(540, 960);
			this.ShapeContainer1.TabIndex = 0x330;
			this.ShapeContainer1.TabStop = false;
			// 
			// DisplayScreenPortraitWithoutTeamScores
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.Transparent;
			this.Controls.Add(this.picScoreboardLogo);
			this.Controls.Add(this.ctlHighlight);
			this.Controls.Add(this.pnlRightIndicators);
			this.Controls.Add(this.pnlLeftIndicators);
			this.Controls.Add(this.lblRightPlayerScore);
			this.Controls.Add(this.lblLeftPlayerScore);
			this.Controls.Add(this.tlpTop);
			this.Controls.Add(this.ledtMainClock);
			this.Controls.Add(this.lednMatchNumber);
			this.Controls.Add(this.lblMatchNumber);
			this.Controls.Add(this.lednLeftPlayerScore);
			this.Controls.Add(this.lednWeight);
			this.Controls.Add(this.lblWeight);
			this.Controls.Add(this.lblPeriod);
			this.Controls.Add(this.lednRightPlayerScore);
			this.Controls.Add(this.lblCreatedBy);
			this.Controls.Add(this.lednPeriod);
			this.Controls.Add(this.ShapeContainer1);
			this.DoubleBuffered = true;
			this.Name = "DisplayScreenPortraitWithoutTeamScores";
			this.Size = new System.Drawing.Size(540, 960);
			((System.ComponentModel.ISupportInitialize)this.picScoreboardLogo).EndInit();
			this.pnlRightIndicators.ResumeLayout(false);
			this.pnlLeftIndicators.ResumeLayout(false);
			this.tlpTop.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)this.picPictureTopRightPicture).EndInit();
			((System.ComponentModel.ISupportInitialize)this.picPictureTopLeftPicture).EndInit();
			this.ResumeLayout(false);
		}
		private System.Windows.Forms.PictureBox _picScoreboardLogo;
		
		internal virtual System.Windows.Forms.PictureBox picScoreboardLogo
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
		private GALRARIX.Common.Highlight _ctlHighlight;
		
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
		private System.Windows.Forms.Panel _pnlRightIndicators;
		
		internal virtual System.Windows.Forms.Panel pnlRightIndicators
		{
			get
			{
				return _pnlRightIndicators;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_pnlRightIndicators = value;
			}
		}
		private GALRARIX.Common.TriangleShape _tsPossessionRight;
		
		internal virtual GALRARIX.Common.TriangleShape tsPossessionRight
		{
			get
			{
				return _tsPossessionRight;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_tsPossessionRight = value;
			}
		}
		private System.Windows.Forms.Panel _pnlLeftIndicators;
		
		internal virtual System.Windows.Forms.Panel pnlLeftIndicators
		{
			get
			{
				return _pnlLeftIndicators;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_pnlLeftIndicators = value;
			}
		}
		private GALRARIX.Common.TriangleShape _tsPossessionLeft;
		
		internal virtual GALRARIX.Common.TriangleShape tsPossessionLeft
		{
			get
			{
				return _tsPossessionLeft;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_tsPossessionLeft = value;
			}
		}
		private System.Windows.Forms.Label _lblRightPlayerScore;
		
		internal virtual System.Windows.Forms.Label lblRightPlayerScore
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
		private System.Windows.Forms.Label _lblLeftPlayerScore;
		
		internal virtual System.Windows.Forms.Label lblLeftPlayerScore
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
		private System.Windows.Forms.TableLayoutPanel _tlpTop;
		
		internal virtual System.Windows.Forms.TableLayoutPanel tlpTop
		{
			get
			{
				return _tlpTop;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_tlpTop = value;
			}
		}
		private GALRARIX.Common.ContentDisplay _cdTopDisplayContent;
		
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
		private System.Windows.Forms.PictureBox _picPictureTopRightPicture;
		
		internal virtual System.Windows.Forms.PictureBox picPictureTopRightPicture
		{
			get
			{
				return _picPictureTopRightPicture;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_picPictureTopRightPicture = value;
			}
		}
		private System.Windows.Forms.PictureBox _picPictureTopLeftPicture;
		
		internal virtual System.Windows.Forms.PictureBox picPictureTopLeftPicture
		{
			get
			{
				return _picPictureTopLeftPicture;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_picPictureTopLeftPicture = value;
			}
		}
		private GALRARIX.LED.LEDTime _ledtMainClock;
		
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
		private GALRARIX.LED.LEDNumber _lednMatchNumber;
		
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
		private System.Windows.Forms.Label _lblMatchNumber;
		
		internal virtual System.Windows.Forms.Label lblMatchNumber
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
		private GALRARIX.LED.LEDNumber _lednLeftPlayerScore;
		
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
		private GALRARIX.LED.LEDNumber _lednWeight;
		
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
		private System.Windows.Forms.Label _lblWeight;
		
		internal virtual System.Windows.Forms.Label lblWeight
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
		private System.Windows.Forms.Label _lblPeriod;
		
		internal virtual System.Windows.Forms.Label lblPeriod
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
		private GALRARIX.LED.LEDNumber _lednRightPlayerScore;
		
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
		private System.Windows.Forms.Label _lblCreatedBy;
		
		internal virtual System.Windows.Forms.Label lblCreatedBy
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
		private GALRARIX.LED.LEDNumber _lednPeriod;
		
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
		private Microsoft.VisualBasic.PowerPacks.RectangleShape _shpMainClockBorder;
		
		internal virtual Microsoft.VisualBasic.PowerPacks.RectangleShape shpMainClockBorder
		{
			get
			{
				return _shpMainClockBorder;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_shpMainClockBorder = value;
			}
		}
		private Microsoft.VisualBasic.PowerPacks.ShapeContainer _ShapeContainer1;
		
		internal virtual Microsoft.VisualBasic.PowerPacks.ShapeContainer ShapeContainer1
		{
			get
			{
				return _ShapeContainer1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ShapeContainer1 = value;
			}
		}
	}
}
