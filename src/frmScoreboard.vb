' Sets up and runs the main scoreboard window. On load it configures the registration checks,
' declares every option with a default (keys, colors, labels, period lengths, sounds and digit
' style), and then loads stored values from the registry. After that it restores the window state,
' sets up the control and resets the match. Options are declared and loaded before anything reads
' them. When the window is shown it displays the splash dialog and starts a timer that repeats the
' registration check. It then focuses the control, which lets it receive keystrokes. The key
' handlers are Friend so the controller window can call them directly.
Namespace Wrestling_Scoreboard_Standard
Friend Class frmScoreboard
    Private m_oWindowState As GALRARIX.Common.WindowState  'save position of window when closing the program

    Private Const cWindowName As String = "Scoreboard"

    ''' <summary>
    ''' ApplyOptions points this player at the "Buzzer" sound file each time it runs.
    ''' </summary>
    Friend psBuzzer As New GALRARIX.Common.PlaySound
    Private m_InjuryShown As Boolean

    Private Sub frmScoreboard_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Not m_oWindowState Is Nothing Then m_oWindowState.Save()
    End Sub

    Private Sub frmScoreboard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        CloseScoreboard(e)
    End Sub

    ''' <summary>
    ''' Both forms' FormClosing handlers call this. A close caused by Application.Exit passes
    ''' through without asking. Any other close asks, with No as the default button. Yes exits the
    ''' whole application, and No cancels this close.
    ''' </summary>
    Friend Sub CloseScoreboard(ByRef e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.ApplicationExitCall Then
            If MsgBox("Would you like to close the scoreboard?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Application.Exit()
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The controller form calls this for every key except F11, so here F11 toggles only this
    ''' window. The buzzer key is looked up in the options on each press, so remapping it takes
    ''' effect without restarting. Select Case takes the first matching case, so the fixed F1, F2
    ''' and F11 cases are checked before the buzzer key.
    ''' </summary>
    Friend Sub frmScoreboard_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1 'show help
                ScoreboardControl.ShowHelp()
            Case Keys.F2 'show options
                ScoreboardControl.ShowOptions()
            Case Keys.F11 'flip fullscreen
                m_oWindowState.FlipFullScreen()
            Case SBOptions.key("Buzzer") 'start buzzer
                ScoreboardControl.BuzzerStart()
        End Select

        ' Ctrl+Alt+Shift+R runs the registration check at once instead of waiting for the timer.
        If e.Control AndAlso e.Alt AndAlso e.Shift AndAlso e.KeyCode = Keys.R Then
            ShowRegDuringRun()
        End If
    End Sub

    ''' <summary>
    ''' The buzzer sounds only while its key is held down: KeyDown starts it and this KeyUp stops
    ''' it.
    ''' </summary>
    Friend Sub frmScoreboard_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case SBOptions.key("Buzzer")  'stop buzzer
                ScoreboardControl.BuzzerStop()
        End Select
    End Sub

    Private Sub frmScoreboard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ScoreboardControl.RecordProps() 'save application properties in order to localize settings in registry to computer

        MyReg.Icon = Me.Icon 'pass icon to registration
        MyReg.AddLowerProgramCode(1021) 'non-registered mode
        MyReg.AddSiteLicenseProgramCode(1041, 1, 1021) 'site license
        MyReg.AddSiteLicenseProgramCode(1042, 1, 1022)
        MyReg.TrialUnlimited()
        MyReg.HideSerialReg = False
        MyReg.RegisterNowURL = "http://www.vendor.example/register"
        ' Application.Exit only queues the shutdown and returns. End stops the program at once, so
        ' the rest of this handler does not run after a Quit result.
        If MyReg.VerifyRegStartUp = GALRARIX.Registration.RegMain.VerifyRegReturn.Quit Then
            Application.Exit()
            End
        End If

        'define SB options
        DisallowedKeys(SBOptions)

        'define keys
        SBOptions.KeyAdd("StartStopClock", Keys.S)
        SBOptions.KeyAdd("ResetClock", Keys.R)
        SBOptions.KeyAdd("ResetMatch", Keys.M)
        SBOptions.KeyAdd("HomeScorePlus1", Keys.Q)
        SBOptions.KeyAdd("VisitorScorePlus1", Keys.W)
        SBOptions.KeyAdd("PeriodPlus1", Keys.P)
        ' Both key handlers look up "Buzzer" by name, so renaming this entry means changing them
        ' too.
        SBOptions.KeyAdd("Buzzer", Keys.B)
        SBOptions.KeyAdd("GameClockSwitch", Keys.C)
        SBOptions.KeyAdd("TimeOut", Keys.Pause)

        'define colors
        SBOptions.ColorAdd("FormBackground", Color.FromArgb(64, 64, 64))
        SBOptions.ColorAdd("NumberBackground", Color.Black)
        SBOptions.ColorAdd("MatchNumber", Color.Orange)
        SBOptions.ColorAdd("ScoresHome", Color.Green)
        SBOptions.ColorAdd("ScoresVisitor", Color.Red)
        SBOptions.ColorAdd("Text", Color.White)
        SBOptions.ColorAdd("PeriodTime", Color.Yellow)
        SBOptions.ColorAdd("SelectedElement", Color.Orange)

        'define integers and decimals
        SBOptions.TextAdd("SelectedThicknes", 0)

        'labels
        SBOptions.TextAdd("TeamNameHome", "Home Team")
        SBOptions.TextAdd("TeamNameVisitor", "Visitor Team")
        SBOptions.TextAdd("PlayerNameHome", "Home Contender")
        SBOptions.TextAdd("PlayerNameVisitor", "Visitor Contender")
        SBOptions.TextAdd("Match", "Match")
        SBOptions.TextAdd("Period", "Period")
        SBOptions.TextAdd("Weight", "Weight")

        'define miscellaneous
        SBOptions.TextAdd("SaveWindowState", 1)
        SBOptions.PictureAdd("ScoreboardPicture")

        'define periods and times
        SBOptions.TextAdd("ShowControlScreen", 1)
        SBOptions.TextAdd("ShowHelpAfterSplash", 1)
        ' Default period lengths are two minutes for periods 1–3, one minute for periods 4 and 7,
        ' and thirty seconds for periods 5, 6, 8 and 9.
        SBOptions.TimeAdd("PeriodLength1", TimeSpan.FromMinutes(2))
        SBOptions.TimeAdd("PeriodLength2", TimeSpan.FromMinutes(2))
        SBOptions.TimeAdd("PeriodLength3", TimeSpan.FromMinutes(2))
        SBOptions.TimeAdd("PeriodLength4", TimeSpan.FromMinutes(1))
        SBOptions.TimeAdd("PeriodLength5", TimeSpan.FromSeconds(30))
        SBOptions.TimeAdd("PeriodLength6", TimeSpan.FromSeconds(30))
        SBOptions.TimeAdd("PeriodLength7", TimeSpan.FromMinutes(1))
        SBOptions.TimeAdd("PeriodLength8", TimeSpan.FromSeconds(30))
        SBOptions.TimeAdd("PeriodLength9", TimeSpan.FromSeconds(30))
        SBOptions.TimeAdd("TimeOutLength", TimeSpan.FromSeconds(30))
        SBOptions.ClockDirectionAdd("PeriodDirection", GALRARIX.Timing.TimeKeeper.CountDirectionEnum.Down)
        'define buzzer as a sound
        SBOptions.SoundAdd("EndOfPeriod", My.Application.Info.DirectoryPath + "\Buzzer.wav")
        ' The "Buzzer" entry is the file loaded into psBuzzer. All sound files are expected next
        ' to the executable.
        SBOptions.SoundAdd("Buzzer", My.Application.Info.DirectoryPath + "\BuzzerLoop.wav")
        SBOptions.SoundAdd("EndOfTimeOut", My.Application.Info.DirectoryPath + "\Horn.wav")
        'define digit type
        SBOptions.DigitTypeAdd("DigitType", GALRARIX.LED.LEDTypeEnum.Segments)

        'load options from registry
        SBOptions.LoadFromRegistry("Wrestling Scoreboard Standard")

        'begin management of window state
        m_oWindowState = New GALRARIX.Common.WindowState("Wrestling Scoreboard Standard", cWindowName, Me)

        ' Load reports whether a saved state was restored. If not, or if saving is disabled,
        ' ShowControlScreen picks the start state. For example, "0" starts maximized, because the
        ' scoreboard runs alone, and any other value starts Normal.
        Dim bFlippedBack As Boolean = False
        If SaveWindowState() Then bFlippedBack = m_oWindowState.Load()
        If bFlippedBack = False Then
            If CDbl(SBOptions.text("ShowControlScreen")) = 0 Then
                WindowState = FormWindowState.Maximized
            Else
                WindowState = FormWindowState.Normal
            End If
        End If

        ' When program code 1022 requires an override, the control screen option is forced to 0.
        ' It is saved to the registry so later starts also keep it off.
        If MyReg.ProgramCodeRequiresOverride(1022) Then
            SBOptions.text("ShowControlScreen") = 0
            SBOptions.SaveToRegistry("Wrestling Scoreboard Standard")
        End If


        ' SetupControl must run before ApplyOptions pushes options into the control, and the match
        ' is reset after both.
        ScoreboardControl.SetupControl()
        ApplyOptions()
        ScoreboardControl.ResetMatch()
    End Sub

    ''' <summary>
    ''' Each key listed here is passed to the store's KeyDisallow. F1, F2 and F11, the fixed
    ''' shortcuts in the key handlers, are among them.
    ''' </summary>
    Private Sub DisallowedKeys(ByVal SBOptionStore As GALRARIX.Options.OptionStore)
        SBOptionStore.KeyDisallow(Keys.Escape)
        SBOptionStore.KeyDisallow(Keys.F1)
        SBOptionStore.KeyDisallow(Keys.F2)
        SBOptionStore.KeyDisallow(Keys.F10)
        SBOptionStore.KeyDisallow(Keys.F11)
        SBOptionStore.KeyDisallow(Keys.CapsLock)
        SBOptionStore.KeyDisallow(Keys.Tab)
        SBOptionStore.KeyDisallow(Keys.Menu)
        SBOptionStore.KeyDisallow(Keys.Oemplus)
        SBOptionStore.KeyDisallow(Keys.OemMinus)
        SBOptionStore.KeyDisallow(Keys.Enter)
        SBOptionStore.KeyDisallow(Keys.Subtract)
        SBOptionStore.KeyDisallow(Keys.Add)
        SBOptionStore.KeyDisallow(Keys.OemPeriod)
        SBOptionStore.KeyDisallow(Keys.Decimal)
        SBOptionStore.KeyDisallow(Keys.NumLock)
        SBOptionStore.KeyDisallow(Keys.Scroll)
        SBOptionStore.KeyDisallow(Keys.LWin)
        SBOptionStore.KeyDisallow(Keys.RWin)
        SBOptionStore.KeyDisallow(Keys.Apps)
        'disallow all numbers
        SBOptionStore.KeyDisallow(Keys.D0)
        SBOptionStore.KeyDisallow(Keys.D1)
        SBOptionStore.KeyDisallow(Keys.D2)
        SBOptionStore.KeyDisallow(Keys.D3)
        SBOptionStore.KeyDisallow(Keys.D4)
        SBOptionStore.KeyDisallow(Keys.D5)
        SBOptionStore.KeyDisallow(Keys.D6)
        SBOptionStore.KeyDisallow(Keys.D7)
        SBOptionStore.KeyDisallow(Keys.D8)
        SBOptionStore.KeyDisallow(Keys.D9)
        SBOptionStore.KeyDisallow(Keys.NumPad0)
        SBOptionStore.KeyDisallow(Keys.NumPad1)
        SBOptionStore.KeyDisallow(Keys.NumPad2)
        SBOptionStore.KeyDisallow(Keys.NumPad3)
        SBOptionStore.KeyDisallow(Keys.NumPad4)
        SBOptionStore.KeyDisallow(Keys.NumPad5)
        SBOptionStore.KeyDisallow(Keys.NumPad6)
        SBOptionStore.KeyDisallow(Keys.NumPad7)
        SBOptionStore.KeyDisallow(Keys.NumPad8)
        SBOptionStore.KeyDisallow(Keys.NumPad9)
        'disallow arrows
        SBOptionStore.KeyDisallow(Keys.Up)
        SBOptionStore.KeyDisallow(Keys.Down)
        SBOptionStore.KeyDisallow(Keys.Left)
        SBOptionStore.KeyDisallow(Keys.Right)
        SBOptionStore.KeyDisallow(Keys.Oem1)
        SBOptionStore.KeyDisallow(Keys.Space)
    End Sub

    ''' <summary>
    ''' ApplyOptions runs both before and after the modal splash dialog. The splash is owned by the
    ''' controller when that window is visible, so it appears over the controller.
    ''' </summary>
    Private Sub frmScoreboard_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ApplyOptions()

        'show splash screen
        If frmController.Visible Then
            frmController.Focus()
            frmSplash.ShowDialog(frmController)
        Else
            frmSplash.ShowDialog(Me)
        End If

        ApplyOptions()

        ' The registration timer starts only after the splash dialog has closed.
        tmrReg.Enabled = True

        'set focus to allow keypresses
        ScoreboardControl.Focus()
        ScoreboardControl.Focus()
        ' The scoreboard control and the controller's control are both focused so keystrokes reach
        ' the handlers in either window.
        frmController.ScoreboardController.Focus()

        If SBOptions.text("ShowHelpAfterSplash") Then
            ScoreboardControl.ShowHelp()
        End If

        ' Both windows are registered as unlicensed-notice containers only after they exist and
        ' have been shown.
        MyReg.UnlicensedNoticeContainers.Add(frmController)
        MyReg.UnlicensedNoticeContainers.Add(Me)

    End Sub

    ''' <summary>
    ''' This runs from Load and from Shown. It applies the options to the control, the buzzer sound
    ''' and the controller's visibility. Val("1") = 1 shows the controller, while "0" or any other
    ''' value hides it.
    ''' </summary>
    Friend Sub ApplyOptions()
        ScoreboardControl.ApplyOptions()  'tell contorl to apply the.

        psBuzzer.SoundLocation = SBOptions.sound("Buzzer")

        If Val(SBOptions.text("ShowControlScreen")) = 1 Then
            frmController.Show()
        Else
            frmController.Hide()
        End If

    End Sub

    Private Sub ScoreboardControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub tmrReg_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReg.Tick
        ShowRegDuringRun()
    End Sub

    ''' <summary>
    ''' The timer is switched off while the check runs and back on afterwards, so no tick fires in
    ''' the middle of a check. ShowControlScreen "1" selects program code 1022, and any other value
    ''' selects 1021. "Control Screen" is added to the segment list only when code 1022 requires an
    ''' override and the control screen is on.
    ''' </summary>
    Private Sub ShowRegDuringRun()
        tmrReg.Enabled = False
        Dim SegmentName As New Collection

        Dim ProgramCode As Long
        If SBOptions.text("ShowControlScreen") = "1" Then
            ProgramCode = 1022
        Else
            ProgramCode = 1021
        End If

        If MyReg.ProgramCodeRequiresOverride(1022) Then
            If Not SBOptions.text("ShowControlScreen") = "1" Then
            Else
                SegmentName.Add("Control Screen")
            End If
        End If

        MyReg.VerifyRegDuringRun(15, ProgramCode, SegmentName)
        tmrReg.Enabled = True
        
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tmrReg_Tick(sender, e)
    End Sub

    Private Sub frmScoreboard_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

    End Sub

    
End Class
End Namespace
