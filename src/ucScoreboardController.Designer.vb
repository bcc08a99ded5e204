Namespace Wrestling_Scoreboard_Standard
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucScoreboardController
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCreatedBy = New System.Windows.Forms.Label
        Me.lblTeamNameVisitor = New System.Windows.Forms.Label
        Me.lednMatchNumber = New GALRARIX.LED.LEDNumber
        Me.lednWeight = New GALRARIX.LED.LEDNumber
        Me.lednTeamScoreVisitor = New GALRARIX.LED.LEDNumber
        Me.lednTeamScoreHome = New GALRARIX.LED.LEDNumber
        Me.lednPeriod = New GALRARIX.LED.LEDNumber
        Me.lednPlayerScoreVisitor = New GALRARIX.LED.LEDNumber
        Me.lednPlayerScoreHome = New GALRARIX.LED.LEDNumber
        Me.ledtPeriodTime = New GALRARIX.LED.LEDTime
        Me.lblTeamNameHome = New System.Windows.Forms.Label
        Me.lblWeight = New System.Windows.Forms.Label
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblMatchNumber = New System.Windows.Forms.Label
        Me.lblPlayerNameVisitor = New System.Windows.Forms.Label
        Me.lblPlayerNameHome = New System.Windows.Forms.Label
        Me.btnScoreHomePlus1 = New System.Windows.Forms.Button
        Me.btnScoreVisitorPlus1 = New System.Windows.Forms.Button
        Me.btnPeriodPlus1 = New System.Windows.Forms.Button
        Me.btnPeriodMinus1 = New System.Windows.Forms.Button
        Me.btnPeriodClockReset = New System.Windows.Forms.Button
        Me.btnPeriodClockStartStop = New System.Windows.Forms.Button
        Me.btnResetMatch = New System.Windows.Forms.Button
        Me.btnTeamScoreHomeMinus1 = New System.Windows.Forms.Button
        Me.btnTeamScoreHomePlus1 = New System.Windows.Forms.Button
        Me.btnTeamScoreVisitorMinus1 = New System.Windows.Forms.Button
        Me.btnTeamScoreVisitorPlus1 = New System.Windows.Forms.Button
        Me.tsPeriodTime = New GALRARIX.Options.TimeSelect
        Me.btnPeriodTimeSet = New System.Windows.Forms.Button
        Me.btnScoreHomeMinus1 = New System.Windows.Forms.Button
        Me.btnScoreVisitorMinus1 = New System.Windows.Forms.Button
        Me.MyHighlight = New GALRARIX.Common.Highlight
        Me.btnExit = New System.Windows.Forms.Button
        Me.picScoreboard = New System.Windows.Forms.PictureBox
        Me.btnGameClock = New System.Windows.Forms.Button
        Me.btnTimeOut = New System.Windows.Forms.Button
        Me.lblTimeout = New System.Windows.Forms.Label
        Me.btnBuzzer = New System.Windows.Forms.Button
        Me.btnOptions = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.nudMatch = New System.Windows.Forms.NumericUpDown
        Me.btnSetMatch = New System.Windows.Forms.Button
        Me.btnSetWeight = New System.Windows.Forms.Button
        Me.nudWeight = New System.Windows.Forms.NumericUpDown
        CType(Me.picScoreboard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCreatedBy
        '
        Me.lblCreatedBy.AutoSize = True
        Me.lblCreatedBy.BackColor = System.Drawing.Color.Transparent
        Me.lblCreatedBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreatedBy.ForeColor = System.Drawing.Color.White
        Me.lblCreatedBy.Location = New System.Drawing.Point(373, 189)
        Me.lblCreatedBy.Name = "lblCreatedBy"
        Me.lblCreatedBy.Size = New System.Drawing.Size(206, 20)
        Me.lblCreatedBy.TabIndex = 54
        Me.lblCreatedBy.Text = "www.vendor.example"
        Me.lblCreatedBy.UseMnemonic = False
        '
        'lblTeamNameVisitor
        '
        Me.lblTeamNameVisitor.BackColor = System.Drawing.Color.Transparent
        Me.lblTeamNameVisitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTeamNameVisitor.ForeColor = System.Drawing.Color.White
        Me.lblTeamNameVisitor.Location = New System.Drawing.Point(650, 353)
        Me.lblTeamNameVisitor.Name = "lblTeamNameVisitor"
        Me.lblTeamNameVisitor.Size = New System.Drawing.Size(296, 32)
        Me.lblTeamNameVisitor.TabIndex = 53
        Me.lblTeamNameVisitor.Text = "Visitor Teamg"
        Me.lblTeamNameVisitor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTeamNameVisitor.UseMnemonic = False
        '
        'lednMatchNumber
        '
        Me.lednMatchNumber.BackColor = System.Drawing.Color.Black
        Me.lednMatchNumber.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.lednMatchNumber.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednMatchNumber.FontSize = 70
        Me.lednMatchNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lednMatchNumber.Location = New System.Drawing.Point(70, 203)
        Me.lednMatchNumber.MaxValue = 9999
        Me.lednMatchNumber.Name = "lednMatchNumber"
        Me.lednMatchNumber.PaddingHoriz = 5
        Me.lednMatchNumber.PaddingVertical = 5
        Me.lednMatchNumber.Size = New System.Drawing.Size(196, 80)
        Me.lednMatchNumber.Spacing = 10
        Me.lednMatchNumber.TabIndex = 3
        Me.lednMatchNumber.Text = "8"
        '
        'lednWeight
        '
        Me.lednWeight.BackColor = System.Drawing.Color.Black
        Me.lednWeight.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.lednWeight.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednWeight.FontSize = 70
        Me.lednWeight.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lednWeight.Location = New System.Drawing.Point(706, 203)
        Me.lednWeight.MaxValue = 999
        Me.lednWeight.Name = "lednWeight"
        Me.lednWeight.PaddingHoriz = 5
        Me.lednWeight.PaddingVertical = 5
        Me.lednWeight.Size = New System.Drawing.Size(147, 80)
        Me.lednWeight.Spacing = 10
        Me.lednWeight.TabIndex = 5
        Me.lednWeight.Text = "8"
        '
        'lednTeamScoreVisitor
        '
        Me.lednTeamScoreVisitor.BackColor = System.Drawing.Color.Black
        Me.lednTeamScoreVisitor.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.lednTeamScoreVisitor.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednTeamScoreVisitor.FontSize = 70
        Me.lednTeamScoreVisitor.ForeColor = System.Drawing.Color.Red
        Me.lednTeamScoreVisitor.Location = New System.Drawing.Point(740, 391)
        Me.lednTeamScoreVisitor.MaxValue = 199
        Me.lednTeamScoreVisitor.Name = "lednTeamScoreVisitor"
        Me.lednTeamScoreVisitor.PaddingHoriz = 5
        Me.lednTeamScoreVisitor.PaddingVertical = 5
        Me.lednTeamScoreVisitor.Size = New System.Drawing.Size(116, 80)
        Me.lednTeamScoreVisitor.Spacing = 10
        Me.lednTeamScoreVisitor.TabIndex = 8
        Me.lednTeamScoreVisitor.Text = "188"
        '
        'lednTeamScoreHome
        '
        Me.lednTeamScoreHome.BackColor = System.Drawing.Color.Black
        Me.lednTeamScoreHome.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.lednTeamScoreHome.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednTeamScoreHome.FontSize = 70
        Me.lednTeamScoreHome.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lednTeamScoreHome.Location = New System.Drawing.Point(97, 391)
        Me.lednTeamScoreHome.MaxValue = 199
        Me.lednTeamScoreHome.Name = "lednTeamScoreHome"
        Me.lednTeamScoreHome.PaddingHoriz = 5
        Me.lednTeamScoreHome.PaddingVertical = 5
        Me.lednTeamScoreHome.Size = New System.Drawing.Size(116, 80)
        Me.lednTeamScoreHome.Spacing = 10
        Me.lednTeamScoreHome.TabIndex = 6
        Me.lednTeamScoreHome.Text = "188"
        '
        'lednPeriod
        '
        Me.lednPeriod.BackColor = System.Drawing.Color.Black
        Me.lednPeriod.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.lednPeriod.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednPeriod.FontSize = 70
        Me.lednPeriod.ForeColor = System.Drawing.Color.Yellow
        Me.lednPeriod.Location = New System.Drawing.Point(419, 275)
        Me.lednPeriod.MaxValue = 9
        Me.lednPeriod.Name = "lednPeriod"
        Me.lednPeriod.PaddingHoriz = 5
        Me.lednPeriod.PaddingVertical = 5
        Me.lednPeriod.Size = New System.Drawing.Size(49, 80)
        Me.lednPeriod.Spacing = 10
        Me.lednPeriod.TabIndex = 4
        Me.lednPeriod.Text = "8"
        '
        'lednPlayerScoreVisitor
        '
        Me.lednPlayerScoreVisitor.BackColor = System.Drawing.Color.Black
        Me.lednPlayerScoreVisitor.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.lednPlayerScoreVisitor.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednPlayerScoreVisitor.FontSize = 70
        Me.lednPlayerScoreVisitor.ForeColor = System.Drawing.Color.Red
        Me.lednPlayerScoreVisitor.Location = New System.Drawing.Point(847, 46)
        Me.lednPlayerScoreVisitor.MaxValue = 99
        Me.lednPlayerScoreVisitor.Name = "lednPlayerScoreVisitor"
        Me.lednPlayerScoreVisitor.PaddingHoriz = 5
        Me.lednPlayerScoreVisitor.PaddingVertical = 5
        Me.lednPlayerScoreVisitor.Size = New System.Drawing.Size(98, 80)
        Me.lednPlayerScoreVisitor.Spacing = 10
        Me.lednPlayerScoreVisitor.TabIndex = 2
        Me.lednPlayerScoreVisitor.Text = "8"
        '
        'lednPlayerScoreHome
        '
        Me.lednPlayerScoreHome.BackColor = System.Drawing.Color.Black
        Me.lednPlayerScoreHome.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.lednPlayerScoreHome.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednPlayerScoreHome.FontSize = 70
        Me.lednPlayerScoreHome.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lednPlayerScoreHome.Location = New System.Drawing.Point(8, 46)
        Me.lednPlayerScoreHome.MaxValue = 99
        Me.lednPlayerScoreHome.Name = "lednPlayerScoreHome"
        Me.lednPlayerScoreHome.PaddingHoriz = 5
        Me.lednPlayerScoreHome.PaddingVertical = 5
        Me.lednPlayerScoreHome.Size = New System.Drawing.Size(98, 80)
        Me.lednPlayerScoreHome.Spacing = 10
        Me.lednPlayerScoreHome.TabIndex = 0
        Me.lednPlayerScoreHome.Text = "8"
        '
        'ledtPeriodTime
        '
        Me.ledtPeriodTime.BackColor = System.Drawing.Color.Black
        Me.ledtPeriodTime.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.ledtPeriodTime.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledtPeriodTime.FontSize = 82
        Me.ledtPeriodTime.ForeColor = System.Drawing.Color.Yellow
        Me.ledtPeriodTime.Location = New System.Drawing.Point(355, 11)
        Me.ledtPeriodTime.Name = "ledtPeriodTime"
        Me.ledtPeriodTime.PaddingHoriz = 5
        Me.ledtPeriodTime.PaddingSeparator = 10
        Me.ledtPeriodTime.PaddingVertical = 5
        Me.ledtPeriodTime.Parts = New Long() {99, 99}
        Me.ledtPeriodTime.SeparatorColor = System.Drawing.Color.White
        Me.ledtPeriodTime.ShowSeparators = True
        Me.ledtPeriodTime.Size = New System.Drawing.Size(243, 92)
        Me.ledtPeriodTime.Spacing = 10
        Me.ledtPeriodTime.TabIndex = 1
        Me.ledtPeriodTime.Text = "99:59"
        Me.ledtPeriodTime.TextMode = GALRARIX.LED.LEDTime.TextModeEnum.Interpreted
        '
        'lblTeamNameHome
        '
        Me.lblTeamNameHome.BackColor = System.Drawing.Color.Transparent
        Me.lblTeamNameHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTeamNameHome.ForeColor = System.Drawing.Color.White
        Me.lblTeamNameHome.Location = New System.Drawing.Point(7, 353)
        Me.lblTeamNameHome.Name = "lblTeamNameHome"
        Me.lblTeamNameHome.Size = New System.Drawing.Size(296, 32)
        Me.lblTeamNameHome.TabIndex = 51
        Me.lblTeamNameHome.Text = "Home Teamg"
        Me.lblTeamNameHome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTeamNameHome.UseMnemonic = False
        '
        'lblWeight
        '
        Me.lblWeight.BackColor = System.Drawing.Color.Transparent
        Me.lblWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeight.ForeColor = System.Drawing.Color.White
        Me.lblWeight.Location = New System.Drawing.Point(668, 165)
        Me.lblWeight.Name = "lblWeight"
        Me.lblWeight.Size = New System.Drawing.Size(222, 32)
        Me.lblWeight.TabIndex = 50
        Me.lblWeight.Text = "Weight"
        Me.lblWeight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblWeight.UseMnemonic = False
        '
        'lblPeriod
        '
        Me.lblPeriod.BackColor = System.Drawing.Color.Transparent
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.ForeColor = System.Drawing.Color.White
        Me.lblPeriod.Location = New System.Drawing.Point(343, 237)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(266, 32)
        Me.lblPeriod.TabIndex = 49
        Me.lblPeriod.Text = "Period"
        Me.lblPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPeriod.UseMnemonic = False
        '
        'lblMatchNumber
        '
        Me.lblMatchNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblMatchNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatchNumber.ForeColor = System.Drawing.Color.White
        Me.lblMatchNumber.Location = New System.Drawing.Point(21, 165)
        Me.lblMatchNumber.Name = "lblMatchNumber"
        Me.lblMatchNumber.Size = New System.Drawing.Size(294, 32)
        Me.lblMatchNumber.TabIndex = 48
        Me.lblMatchNumber.Text = "Match #"
        Me.lblMatchNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMatchNumber.UseMnemonic = False
        '
        'lblPlayerNameVisitor
        '
        Me.lblPlayerNameVisitor.BackColor = System.Drawing.Color.Transparent
        Me.lblPlayerNameVisitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayerNameVisitor.ForeColor = System.Drawing.Color.White
        Me.lblPlayerNameVisitor.Location = New System.Drawing.Point(776, 4)
        Me.lblPlayerNameVisitor.Name = "lblPlayerNameVisitor"
        Me.lblPlayerNameVisitor.Size = New System.Drawing.Size(169, 38)
        Me.lblPlayerNameVisitor.TabIndex = 47
        Me.lblPlayerNameVisitor.Text = "Visitor Contenderg"
        Me.lblPlayerNameVisitor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPlayerNameVisitor.UseMnemonic = False
        '
        'lblPlayerNameHome
        '
        Me.lblPlayerNameHome.BackColor = System.Drawing.Color.Transparent
        Me.lblPlayerNameHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayerNameHome.ForeColor = System.Drawing.Color.White
        Me.lblPlayerNameHome.Location = New System.Drawing.Point(8, 4)
        Me.lblPlayerNameHome.Name = "lblPlayerNameHome"
        Me.lblPlayerNameHome.Size = New System.Drawing.Size(169, 38)
        Me.lblPlayerNameHome.TabIndex = 46
        Me.lblPlayerNameHome.Text = "Home Contender"
        Me.lblPlayerNameHome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPlayerNameHome.UseMnemonic = False
        '
        'btnScoreHomePlus1
        '
        Me.btnScoreHomePlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScoreHomePlus1.Location = New System.Drawing.Point(112, 46)
        Me.btnScoreHomePlus1.Name = "btnScoreHomePlus1"
        Me.btnScoreHomePlus1.Size = New System.Drawing.Size(65, 37)
        Me.btnScoreHomePlus1.TabIndex = 55
        Me.btnScoreHomePlus1.TabStop = False
        Me.btnScoreHomePlus1.Text = "+ 1"
        Me.btnScoreHomePlus1.UseVisualStyleBackColor = True
        '
        'btnScoreVisitorPlus1
        '
        Me.btnScoreVisitorPlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScoreVisitorPlus1.Location = New System.Drawing.Point(776, 46)
        Me.btnScoreVisitorPlus1.Name = "btnScoreVisitorPlus1"
        Me.btnScoreVisitorPlus1.Size = New System.Drawing.Size(65, 37)
        Me.btnScoreVisitorPlus1.TabIndex = 56
        Me.btnScoreVisitorPlus1.TabStop = False
        Me.btnScoreVisitorPlus1.Text = "+ 1"
        Me.btnScoreVisitorPlus1.UseVisualStyleBackColor = True
        '
        'btnPeriodPlus1
        '
        Me.btnPeriodPlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPeriodPlus1.Location = New System.Drawing.Point(474, 275)
        Me.btnPeriodPlus1.Name = "btnPeriodPlus1"
        Me.btnPeriodPlus1.Size = New System.Drawing.Size(65, 37)
        Me.btnPeriodPlus1.TabIndex = 57
        Me.btnPeriodPlus1.TabStop = False
        Me.btnPeriodPlus1.Text = "+ 1"
        Me.btnPeriodPlus1.UseVisualStyleBackColor = True
        '
        'btnPeriodMinus1
        '
        Me.btnPeriodMinus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPeriodMinus1.Location = New System.Drawing.Point(474, 318)
        Me.btnPeriodMinus1.Name = "btnPeriodMinus1"
        Me.btnPeriodMinus1.Size = New System.Drawing.Size(65, 37)
        Me.btnPeriodMinus1.TabIndex = 58
        Me.btnPeriodMinus1.TabStop = False
        Me.btnPeriodMinus1.Text = "- 1"
        Me.btnPeriodMinus1.UseVisualStyleBackColor = True
        '
        'btnPeriodClockReset
        '
        Me.btnPeriodClockReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPeriodClockReset.Location = New System.Drawing.Point(604, 60)
        Me.btnPeriodClockReset.Name = "btnPeriodClockReset"
        Me.btnPeriodClockReset.Size = New System.Drawing.Size(158, 43)
        Me.btnPeriodClockReset.TabIndex = 60
        Me.btnPeriodClockReset.TabStop = False
        Me.btnPeriodClockReset.Text = "Reset"
        Me.btnPeriodClockReset.UseVisualStyleBackColor = True
        '
        'btnPeriodClockStartStop
        '
        Me.btnPeriodClockStartStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPeriodClockStartStop.Location = New System.Drawing.Point(604, 11)
        Me.btnPeriodClockStartStop.Name = "btnPeriodClockStartStop"
        Me.btnPeriodClockStartStop.Size = New System.Drawing.Size(158, 43)
        Me.btnPeriodClockStartStop.TabIndex = 61
        Me.btnPeriodClockStartStop.TabStop = False
        Me.btnPeriodClockStartStop.Text = "Start/Stop"
        Me.btnPeriodClockStartStop.UseVisualStyleBackColor = True
        '
        'btnResetMatch
        '
        Me.btnResetMatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetMatch.Location = New System.Drawing.Point(542, 483)
        Me.btnResetMatch.Name = "btnResetMatch"
        Me.btnResetMatch.Size = New System.Drawing.Size(119, 43)
        Me.btnResetMatch.TabIndex = 62
        Me.btnResetMatch.TabStop = False
        Me.btnResetMatch.Text = "New Match"
        Me.btnResetMatch.UseVisualStyleBackColor = True
        '
        'btnTeamScoreHomeMinus1
        '
        Me.btnTeamScoreHomeMinus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTeamScoreHomeMinus1.Location = New System.Drawing.Point(219, 434)
        Me.btnTeamScoreHomeMinus1.Name = "btnTeamScoreHomeMinus1"
        Me.btnTeamScoreHomeMinus1.Size = New System.Drawing.Size(65, 37)
        Me.btnTeamScoreHomeMinus1.TabIndex = 64
        Me.btnTeamScoreHomeMinus1.TabStop = False
        Me.btnTeamScoreHomeMinus1.Text = "- 1"
        Me.btnTeamScoreHomeMinus1.UseVisualStyleBackColor = True
        '
        'btnTeamScoreHomePlus1
        '
        Me.btnTeamScoreHomePlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTeamScoreHomePlus1.Location = New System.Drawing.Point(219, 391)
        Me.btnTeamScoreHomePlus1.Name = "btnTeamScoreHomePlus1"
        Me.btnTeamScoreHomePlus1.Size = New System.Drawing.Size(65, 37)
        Me.btnTeamScoreHomePlus1.TabIndex = 63
        Me.btnTeamScoreHomePlus1.TabStop = False
        Me.btnTeamScoreHomePlus1.Text = "+ 1"
        Me.btnTeamScoreHomePlus1.UseVisualStyleBackColor = True
        '
        'btnTeamScoreVisitorMinus1
        '
        Me.btnTeamScoreVisitorMinus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTeamScoreVisitorMinus1.Location = New System.Drawing.Point(669, 434)
        Me.btnTeamScoreVisitorMinus1.Name = "btnTeamScoreVisitorMinus1"
        Me.btnTeamScoreVisitorMinus1.Size = New System.Drawing.Size(65, 37)
        Me.btnTeamScoreVisitorMinus1.TabIndex = 66
        Me.btnTeamScoreVisitorMinus1.TabStop = False
        Me.btnTeamScoreVisitorMinus1.Text = "- 1"
        Me.btnTeamScoreVisitorMinus1.UseVisualStyleBackColor = True
        '
        'btnTeamScoreVisitorPlus1
        '
        Me.btnTeamScoreVisitorPlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTeamScoreVisitorPlus1.Location = New System.Drawing.Point(669, 391)
        Me.btnTeamScoreVisitorPlus1.Name = "btnTeamScoreVisitorPlus1"
        Me.btnTeamScoreVisitorPlus1.Size = New System.Drawing.Size(65, 37)
        Me.btnTeamScoreVisitorPlus1.TabIndex = 65
        Me.btnTeamScoreVisitorPlus1.TabStop = False
        Me.btnTeamScoreVisitorPlus1.Text = "+ 1"
        Me.btnTeamScoreVisitorPlus1.UseVisualStyleBackColor = True
        '
        'tsPeriodTime
        '
        Me.tsPeriodTime.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsPeriodTime.BackColor = System.Drawing.Color.Transparent
        Me.tsPeriodTime.BoxWidthHours = CType(83, Long)
        Me.tsPeriodTime.BoxWidthMinutes = CType(83, Long)
        Me.tsPeriodTime.BoxWidthSeconds = CType(83, Long)
        Me.tsPeriodTime.ForeColor = System.Drawing.Color.White
        Me.tsPeriodTime.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPeriodTime.LabelWidth = CType(234, Long)
        Me.tsPeriodTime.Location = New System.Drawing.Point(265, 109)
        Me.tsPeriodTime.MaxHours = CType(0, Long)
        Me.tsPeriodTime.MaxMinutes = CType(99, Long)
        Me.tsPeriodTime.MaxSeconds = New Decimal(New Integer() {59, 0, 0, 0})
        Me.tsPeriodTime.Name = "tsPeriodTime"
        Me.tsPeriodTime.Size = New System.Drawing.Size(423, 40)
        Me.tsPeriodTime.TabIndex = 69
        Me.tsPeriodTime.TabStop = False
        Me.tsPeriodTime.Time = System.TimeSpan.Parse("00:00:00")
        Me.tsPeriodTime.TimeFont = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPeriodTime.TimeLabel = "Period Time:"
        '
        'btnPeriodTimeSet
        '
        Me.btnPeriodTimeSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPeriodTimeSet.Location = New System.Drawing.Point(694, 109)
        Me.btnPeriodTimeSet.Name = "btnPeriodTimeSet"
        Me.btnPeriodTimeSet.Size = New System.Drawing.Size(68, 41)
        Me.btnPeriodTimeSet.TabIndex = 70
        Me.btnPeriodTimeSet.TabStop = False
        Me.btnPeriodTimeSet.Text = "Set"
        Me.btnPeriodTimeSet.UseVisualStyleBackColor = True
        '
        'btnScoreHomeMinus1
        '
        Me.btnScoreHomeMinus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScoreHomeMinus1.Location = New System.Drawing.Point(112, 89)
        Me.btnScoreHomeMinus1.Name = "btnScoreHomeMinus1"
        Me.btnScoreHomeMinus1.Size = New System.Drawing.Size(65, 37)
        Me.btnScoreHomeMinus1.TabIndex = 74
        Me.btnScoreHomeMinus1.TabStop = False
        Me.btnScoreHomeMinus1.Text = "- 1"
        Me.btnScoreHomeMinus1.UseVisualStyleBackColor = True
        '
        'btnScoreVisitorMinus1
        '
        Me.btnScoreVisitorMinus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScoreVisitorMinus1.Location = New System.Drawing.Point(776, 89)
        Me.btnScoreVisitorMinus1.Name = "btnScoreVisitorMinus1"
        Me.btnScoreVisitorMinus1.Size = New System.Drawing.Size(65, 37)
        Me.btnScoreVisitorMinus1.TabIndex = 75
        Me.btnScoreVisitorMinus1.TabStop = False
        Me.btnScoreVisitorMinus1.Text = "- 1"
        Me.btnScoreVisitorMinus1.UseVisualStyleBackColor = True
        '
        'MyHighlight
        '
        Me.MyHighlight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MyHighlight.HideHighlight = False
        Me.MyHighlight.Location = New System.Drawing.Point(565, 275)
        Me.MyHighlight.Name = "MyHighlight"
        Me.MyHighlight.Size = New System.Drawing.Size(96, 30)
        Me.MyHighlight.TabIndex = 67
        Me.MyHighlight.TabStop = False
        Me.MyHighlight.Thickness = CType(0, Long)
        Me.MyHighlight.ThicknessProportion = 1.0!
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(667, 483)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(119, 43)
        Me.btnExit.TabIndex = 77
        Me.btnExit.TabStop = False
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'picScoreboard
        '
        Me.picScoreboard.Location = New System.Drawing.Point(305, 379)
        Me.picScoreboard.Name = "picScoreboard"
        Me.picScoreboard.Size = New System.Drawing.Size(345, 95)
        Me.picScoreboard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picScoreboard.TabIndex = 78
        Me.picScoreboard.TabStop = False
        '
        'btnGameClock
        '
        Me.btnGameClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGameClock.Location = New System.Drawing.Point(191, 11)
        Me.btnGameClock.Name = "btnGameClock"
        Me.btnGameClock.Size = New System.Drawing.Size(158, 43)
        Me.btnGameClock.TabIndex = 79
        Me.btnGameClock.TabStop = False
        Me.btnGameClock.Text = "Game / Clock"
        Me.btnGameClock.UseVisualStyleBackColor = True
        '
        'btnTimeOut
        '
        Me.btnTimeOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimeOut.Location = New System.Drawing.Point(191, 60)
        Me.btnTimeOut.Name = "btnTimeOut"
        Me.btnTimeOut.Size = New System.Drawing.Size(158, 43)
        Me.btnTimeOut.TabIndex = 80
        Me.btnTimeOut.TabStop = False
        Me.btnTimeOut.Text = "Timeout"
        Me.btnTimeOut.UseVisualStyleBackColor = True
        '
        'lblTimeout
        '
        Me.lblTimeout.AutoSize = True
        Me.lblTimeout.BackColor = System.Drawing.Color.Black
        Me.lblTimeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeout.ForeColor = System.Drawing.Color.Red
        Me.lblTimeout.Location = New System.Drawing.Point(191, 113)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.Size = New System.Drawing.Size(56, 33)
        Me.lblTimeout.TabIndex = 115
        Me.lblTimeout.Text = "TO"
        Me.lblTimeout.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTimeout.UseMnemonic = False
        Me.lblTimeout.Visible = False
        '
        'btnBuzzer
        '
        Me.btnBuzzer.BackColor = System.Drawing.Color.Transparent
        Me.btnBuzzer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuzzer.Location = New System.Drawing.Point(417, 483)
        Me.btnBuzzer.Name = "btnBuzzer"
        Me.btnBuzzer.Size = New System.Drawing.Size(119, 43)
        Me.btnBuzzer.TabIndex = 118
        Me.btnBuzzer.TabStop = False
        Me.btnBuzzer.Text = "Buzzer"
        Me.btnBuzzer.UseVisualStyleBackColor = True
        '
        'btnOptions
        '
        Me.btnOptions.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions.Location = New System.Drawing.Point(292, 483)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(119, 43)
        Me.btnOptions.TabIndex = 117
        Me.btnOptions.TabStop = False
        Me.btnOptions.Text = "Options"
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(167, 483)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(119, 43)
        Me.btnHelp.TabIndex = 116
        Me.btnHelp.TabStop = False
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'nudMatch
        '
        Me.nudMatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMatch.Location = New System.Drawing.Point(70, 289)
        Me.nudMatch.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudMatch.Name = "nudMatch"
        Me.nudMatch.Size = New System.Drawing.Size(124, 40)
        Me.nudMatch.TabIndex = 121
        Me.nudMatch.TabStop = False
        Me.nudMatch.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSetMatch
        '
        Me.btnSetMatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetMatch.Location = New System.Drawing.Point(198, 289)
        Me.btnSetMatch.Name = "btnSetMatch"
        Me.btnSetMatch.Size = New System.Drawing.Size(68, 41)
        Me.btnSetMatch.TabIndex = 122
        Me.btnSetMatch.TabStop = False
        Me.btnSetMatch.Text = "Set"
        Me.btnSetMatch.UseVisualStyleBackColor = True
        '
        'btnSetWeight
        '
        Me.btnSetWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetWeight.Location = New System.Drawing.Point(797, 289)
        Me.btnSetWeight.Name = "btnSetWeight"
        Me.btnSetWeight.Size = New System.Drawing.Size(68, 41)
        Me.btnSetWeight.TabIndex = 124
        Me.btnSetWeight.TabStop = False
        Me.btnSetWeight.Text = "Set"
        Me.btnSetWeight.UseVisualStyleBackColor = True
        '
        'nudWeight
        '
        Me.nudWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWeight.Location = New System.Drawing.Point(696, 289)
        Me.nudWeight.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudWeight.Name = "nudWeight"
        Me.nudWeight.Size = New System.Drawing.Size(98, 40)
        Me.nudWeight.TabIndex = 123
        Me.nudWeight.TabStop = False
        Me.nudWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ucScoreboardController
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Controls.Add(Me.btnSetWeight)
        Me.Controls.Add(Me.nudWeight)
        Me.Controls.Add(Me.btnSetMatch)
        Me.Controls.Add(Me.nudMatch)
        Me.Controls.Add(Me.btnBuzzer)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.lblTimeout)
        Me.Controls.Add(Me.btnTimeOut)
        Me.Controls.Add(Me.btnGameClock)
        Me.Controls.Add(Me.picScoreboard)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnScoreVisitorMinus1)
        Me.Controls.Add(Me.btnScoreHomeMinus1)
        Me.Controls.Add(Me.btnPeriodTimeSet)
        Me.Controls.Add(Me.tsPeriodTime)
        Me.Controls.Add(Me.MyHighlight)
        Me.Controls.Add(Me.btnTeamScoreVisitorMinus1)
        Me.Controls.Add(Me.btnTeamScoreVisitorPlus1)
        Me.Controls.Add(Me.btnTeamScoreHomeMinus1)
        Me.Controls.Add(Me.btnTeamScoreHomePlus1)
        Me.Controls.Add(Me.btnResetMatch)
        Me.Controls.Add(Me.btnPeriodClockStartStop)
        Me.Controls.Add(Me.btnPeriodClockReset)
        Me.Controls.Add(Me.btnPeriodMinus1)
        Me.Controls.Add(Me.btnPeriodPlus1)
        Me.Controls.Add(Me.btnScoreVisitorPlus1)
        Me.Controls.Add(Me.btnScoreHomePlus1)
        Me.Controls.Add(Me.lblCreatedBy)
        Me.Controls.Add(Me.lblTeamNameVisitor)
        Me.Controls.Add(Me.lednMatchNumber)
        Me.Controls.Add(Me.lednWeight)
        Me.Controls.Add(Me.lednTeamScoreVisitor)
        Me.Controls.Add(Me.lednTeamScoreHome)
        Me.Controls.Add(Me.lednPeriod)
        Me.Controls.Add(Me.lednPlayerScoreVisitor)
        Me.Controls.Add(Me.lednPlayerScoreHome)
        Me.Controls.Add(Me.ledtPeriodTime)
        Me.Controls.Add(Me.lblTeamNameHome)
        Me.Controls.Add(Me.lblWeight)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.lblMatchNumber)
        Me.Controls.Add(Me.lblPlayerNameVisitor)
        Me.Controls.Add(Me.lblPlayerNameHome)
        Me.Name = "ucScoreboardController"
        Me.Size = New System.Drawing.Size(952, 532)
        CType(Me.picScoreboard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCreatedBy As System.Windows.Forms.Label
    Friend WithEvents lblTeamNameVisitor As System.Windows.Forms.Label
    Friend WithEvents lednMatchNumber As GALRARIX.LED.LEDNumber
    Friend WithEvents lednWeight As GALRARIX.LED.LEDNumber
    Friend WithEvents lednTeamScoreVisitor As GALRARIX.LED.LEDNumber
    Friend WithEvents lednTeamScoreHome As GALRARIX.LED.LEDNumber
    Friend WithEvents lednPeriod As GALRARIX.LED.LEDNumber
    Friend WithEvents lednPlayerScoreVisitor As GALRARIX.LED.LEDNumber
    Friend WithEvents lednPlayerScoreHome As GALRARIX.LED.LEDNumber
    Friend WithEvents ledtPeriodTime As GALRARIX.LED.LEDTime
    Friend WithEvents lblTeamNameHome As System.Windows.Forms.Label
    Friend WithEvents lblWeight As System.Windows.Forms.Label
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblMatchNumber As System.Windows.Forms.Label
    Friend WithEvents lblPlayerNameVisitor As System.Windows.Forms.Label
    Friend WithEvents lblPlayerNameHome As System.Windows.Forms.Label
    Friend WithEvents btnScoreHomePlus1 As System.Windows.Forms.Button
    Friend WithEvents btnScoreVisitorPlus1 As System.Windows.Forms.Button
    Friend WithEvents btnPeriodPlus1 As System.Windows.Forms.Button
    Friend WithEvents btnPeriodMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnPeriodClockReset As System.Windows.Forms.Button
    Friend WithEvents btnPeriodClockStartStop As System.Windows.Forms.Button
    Friend WithEvents btnResetMatch As System.Windows.Forms.Button
    Friend WithEvents btnTeamScoreHomeMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnTeamScoreHomePlus1 As System.Windows.Forms.Button
    Friend WithEvents btnTeamScoreVisitorMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnTeamScoreVisitorPlus1 As System.Windows.Forms.Button
    Friend WithEvents tsPeriodTime As GALRARIX.Options.TimeSelect
    Friend WithEvents btnPeriodTimeSet As System.Windows.Forms.Button
    Friend WithEvents btnScoreHomeMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnScoreVisitorMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents picScoreboard As System.Windows.Forms.PictureBox
    Friend WithEvents btnGameClock As System.Windows.Forms.Button
    Friend WithEvents btnTimeOut As System.Windows.Forms.Button
    Friend WithEvents lblTimeout As System.Windows.Forms.Label
    Friend WithEvents btnBuzzer As System.Windows.Forms.Button
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents MyHighlight As GALRARIX.Common.Highlight
    Friend WithEvents nudMatch As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSetMatch As System.Windows.Forms.Button
    Friend WithEvents btnSetWeight As System.Windows.Forms.Button
    Friend WithEvents nudWeight As System.Windows.Forms.NumericUpDown

End Class
End Namespace
