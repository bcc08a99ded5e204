' Drives a wrestling scoreboard control whose number and time handlers own each value and push it
' to paired LEDs, one on this control and one on the controller screen. ShowMode decides what the
' shared period-time LEDs show: the period clock, the time of day or a timeout countdown.
' tmrClocks_Tick repaints whichever source the mode selects. The Can… checks gate clock actions by
' mode, and UpdateControlScreenInterface mirrors them onto the controller buttons. SetupControl
' must run to attach the LEDs, and RecordProps must run before resizing stretches anything;
' ApplyOptions copies SBOptions onto both screens.
Imports GALRARIX.Timing
Imports GALRARIX.Handlers
Imports GALRARIX.LED
Imports GALRARIX.Common.CommonFunctions
Imports GALRARIX.Common
Imports GALRARIX.Options

Namespace Wrestling_Scoreboard_Standard
Partial Class ucScoreboard
    'Reference to object to handle cover.
    Private m_oCover As GALRARIX.Common.RedrawCover = New GALRARIX.Common.RedrawCover(Me)
    ''' <summary>
    ''' Stays Nothing until RecordProps runs, and ucScoreboard_SizeChanged skips all stretching and
    ''' font refreshing while it is Nothing.
    ''' </summary>
    Dim m_oStretch As GALRARIX.Stretch.Stretch

    Friend Help As New HelpFile(frmSplash.Icon, "Wrestling Scoreboard Standard", System.Windows.Forms.Application.StartupPath & "\Wrestling Scoreboard Standard.rtf")

    ''' <summary>
    ''' Each handler feeds two LEDs, attached in SetupControl, so a value change shows on this
    ''' control and on the controller screen at once.
    ''' </summary>
    Friend WithEvents hPlayerScoreH As New GALRARIX.Handlers.NumberHandler(0, 99, False, True, False)
    Friend WithEvents hPlayerScoreV As New GALRARIX.Handlers.NumberHandler(0, 99, False, True, False)

    Friend WithEvents hTeamScoreH As New GALRARIX.Handlers.NumberHandler(0, 199, False, True, False)
    Friend WithEvents hTeamScoreV As New GALRARIX.Handlers.NumberHandler(0, 199, False, True, False)

    Friend WithEvents hMatchNumber As New GALRARIX.Handlers.NumberHandler(0, 9999, False, True, False)
    Friend WithEvents hWeight As New GALRARIX.Handlers.NumberHandler(0, 999, False, True, False)
    Friend WithEvents hPeriod As New GALRARIX.Handlers.NumberHandler(1, 9, False, True, False)

    ''' <summary>
    ''' Both time handlers are attached to the same period-time LEDs in SetupControl, so only the
    ''' one matching the current mode is enabled and repainted by tmrClocks_Tick.
    ''' </summary>
    Friend WithEvents hPeriodTime As New GALRARIX.Handlers.TimeHandler(New TimeSpan(0, 99, 59), False, 2)
    Friend WithEvents hTimeOutTime As New GALRARIX.Handlers.TimeHandler(New TimeSpan(0, 99, 59), False, 2)

    ''' <summary>
    ''' Sound locations are set in ApplyOptions; each sound is played once when its clock reaches
    ''' its end in the matching TimeTicked handler.
    ''' </summary>
    Dim psEndOfPeriodBuzzer As New PlaySound
    Dim psEndOfTimeOutHorn As New PlaySound

    ''' <summary>
    ''' Created in ucScoreboard_Load and refreshed on resize; they are Nothing before Load, which is
    ''' why the resize handler checks for that.
    ''' </summary>
    Dim tasMatchNumberWeight As TextAutoSize
    Dim tasPeriod As TextAutoSize
    Dim tasPlayerNames As TextAutoSize
    Dim tasTeamNames As TextAutoSize

    Friend Enum ShowModeEnum
        Period
        CurrentTime
        Timeout
    End Enum

    Friend ShowMode As ShowModeEnum = ShowModeEnum.Period
    ''' <summary>
    ''' Holds the mode that was active when a timeout began, Period or CurrentTime, so
    ''' TimeOutPressed can return to it when the timeout ends.
    ''' </summary>
    Private ShowModeSave As ShowModeEnum

    ''' <summary>
    ''' Gives the same answer as CanStartStopPeriodClock: resetting is allowed only while the period
    ''' clock is the one on display.
    ''' </summary>
    Private Function CanResetPeriodClock() As Boolean
        Return ShowMode = ShowModeEnum.Period
    End Function

    Friend Sub PeriodClockStartStop()
        PeriodClockSetRunning(Not hPeriodTime.Running)
    End Sub

    ''' <summary>
    ''' The count-up limit always takes the current period's length, so it follows every period
    ''' change. A reset is refused during a timeout or the time-of-day display. Counting down reloads
    ''' the current period's length, and counting up returns to zero.
    ''' </summary>
    Friend Sub PeriodClockReset()
        hPeriodTime.CountUpToTime = GetCurrentPeriodLength()
        If Not CanResetPeriodClock() Then Exit Sub

        If SBOptions.ClockDirection("PeriodDirection") = TimeKeeper.CountDirectionEnum.Down Then
            ' For example, counting down in period 2 reloads the clock with PeriodLength2 from the
            ' options.
            hPeriodTime.Time = GetCurrentPeriodLength()
        Else
            hPeriodTime.Time = TimeSpan.Zero
        End If
    End Sub

    Friend Function GetCurrentPeriodLength() As TimeSpan
        ' Periods 1 to 8 each have their own length, and any period above 8 uses the ninth. A
        ' value that matches no case leaves the Select, and the function then returns the default
        ' TimeSpan, which is zero.
        Select Case hPeriod.Value
            Case 1
                Return SBOptions.Time("PeriodLength1")
            Case 2
                Return SBOptions.Time("PeriodLength2")
            Case 3
                Return SBOptions.Time("PeriodLength3")
            Case 4
                Return SBOptions.Time("PeriodLength4")
            Case 5
                Return SBOptions.Time("PeriodLength5")
            Case 6
                Return SBOptions.Time("PeriodLength6")
            Case 7
                Return SBOptions.Time("PeriodLength7")
            Case 8
                Return SBOptions.Time("PeriodLength8")
            Case Is > 8
                Return SBOptions.Time("PeriodLength9")
        End Select
    End Function

    Friend Sub ScorePlayerHomePlus1()
        ' The change goes through the handler, so both screens' LEDs show the new score.
        hPlayerScoreH.Value = hPlayerScoreH.Value + 1
    End Sub

    Friend Sub ScorePlayerVisitorPlus1()
        hPlayerScoreV.Value = hPlayerScoreV.Value + 1
    End Sub

    ''' <summary>
    ''' Ends any running timeout first through the toggle, so the timeout clock stops and the label
    ''' is hidden. If the saved mode was the time of day, Period mode is then forced. Team scores,
    ''' match number and weight are left as they are.
    ''' </summary>
    Friend Sub ResetMatch()
        If frmScoreboard.ScoreboardControl.ShowMode = ucScoreboard.ShowModeEnum.Timeout Then
            TimeOutPressed()
        End If

        If ShowMode <> ucScoreboard.ShowModeEnum.Period Then
            ShowMode = ucScoreboard.ShowModeEnum.Period
            hPeriodTime.Enabled = True
            UpdateControlScreenInterface()
        End If

        hPlayerScoreH.Value = 0
        hPlayerScoreV.Value = 0
        hPeriod.Value = 1
        ' Runs after the period is set, so the clock loads the first period's length or returns to
        ' zero.
        PeriodClockReset()
    End Sub

    Friend Sub PeriodPlus1()
        hPeriod.Value = hPeriod.Value + 1
        ' Resetting after the period changes makes the clock and its count-up limit follow the new
        ' period's length.
        PeriodClockReset()
    End Sub

    Friend Sub PeriodMinus1()
        hPeriod.Value = hPeriod.Value - 1
        PeriodClockReset()
    End Sub


    Private Sub ledtPeriodTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ledtPeriodTime.Click

    End Sub

    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        ' Scales the shapes in ShapeContainer1 by the same factor before the base class scales the
        ' ordinary child controls.
        ScaleShapes(Me.ShapeContainer1, Me.AutoScaleFactor, specified)
        MyBase.ScaleControl(factor, specified)
    End Sub

    ''' <summary>
    ''' Key codes come from the options, so users can change them. Select Case takes the first
    ''' matching case, so if two actions share a key, only the one listed first runs. The handler is
    ''' attached to every LED, the inner shape and the control itself, so the keys work whichever of
    ''' them has focus.
    ''' </summary>
    Friend Sub ucScoreboard_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lednPlayerScoreHome.KeyDown, lednTeamScoreHome.KeyDown, lednPlayerScoreVisitor.KeyDown, lednTeamScoreVisitor.KeyDown, lednMatchNumber.KeyDown, lednWeight.KeyDown, lednPeriod.KeyDown, ledtPeriodTime.KeyDown, shpInner.KeyDown, Me.KeyDown
        Select Case e.KeyCode
            Case SBOptions("StartStopClock") : PeriodClockStartStop()
            Case SBOptions("ResetClock") : PeriodClockReset()
            Case SBOptions("ResetMatch") : ResetMatch()
            Case SBOptions("PeriodPlus1") : PeriodPlus1()
            Case SBOptions("HomeScorePlus1") : ScorePlayerHomePlus1()
            Case SBOptions("VisitorScorePlus1") : ScorePlayerVisitorPlus1()
            Case SBOptions("GameClockSwitch") : GameClockSwitch()
            Case SBOptions("TimeOut") : TimeOutPressed()
        End Select
    End Sub

    ''' <summary>
    ''' The previous tick's value, so the end of a timeout is detected only when the time crosses
    ''' from above zero to zero and not again on later ticks at zero.
    ''' </summary>
    Private hTimeOutTimeSavePrevious As TimeSpan

    Private Sub hTimeOutTime_TimeTicked(ByVal NewTime As System.TimeSpan) Handles hTimeOutTime.TimeTicked
        If hTimeOutTimeSavePrevious > TimeSpan.Zero Then
            ' Ending the timeout calls TimeOutPressed, which toggles back to the saved mode
            ' because ShowMode is still Timeout here.
            If NewTime <= TimeSpan.Zero AndAlso ShowMode = ShowModeEnum.Timeout Then
                hTimeOutTime.Running = False
                psEndOfTimeOutHorn.PlayOnce()
                TimeOutPressed()
            End If
        End If
        hTimeOutTimeSavePrevious = NewTime
    End Sub

    ''' <summary>
    ''' Only the period clock is affected. Outside Period mode nothing changes, so entering a
    ''' timeout from the time-of-day display leaves the stopped period clock alone.
    ''' </summary>
    Friend Sub AllClocksSetRunning(ByVal NewRunning As Boolean)
        If Not CanStartStopPeriodClock() Then Exit Sub
        If Not PeriodClockSetRunning(NewRunning) Then Exit Sub
    End Sub

    ''' <summary>
    ''' Returns False when the request is refused. That happens outside Period mode, or when
    ''' starting a clock that has already expired: at zero when counting down, or at CountUpToTime
    ''' when counting up. Stopping is always allowed in Period mode. PeriodClockStartStop ignores
    ''' the result.
    ''' </summary>
    Friend Function PeriodClockSetRunning(ByVal NewRunning As Boolean) As Boolean
        If Not CanStartStopPeriodClock() Then Return False

        If NewRunning Then
            If SBOptions.ClockDirection("PeriodDirection") = TimeKeeper.CountDirectionEnum.Down Then
                If hPeriodTime.Time = TimeSpan.Zero Then
                    Return False
                End If
            Else
                If hPeriodTime.Time = hPeriodTime.CountUpToTime Then
                    Return False
                End If
            End If
        End If

        hPeriodTime.Running = NewRunning
        Return True
    End Function

    ''' <summary>
    ''' Toggles the timeout. Entering stops the period clock, disables its handler, loads the
    ''' timeout length and starts the countdown. Leaving restores the saved mode and re-enables the
    ''' period handler only if that mode is Period. For example, a timeout started from the
    ''' time-of-day display returns to it with the period handler still disabled.
    ''' </summary>
    Friend Sub TimeOutPressed()
        If ShowMode <> ShowModeEnum.Timeout Then
            AllClocksSetRunning(False)

            hPeriodTime.Enabled = False
            hTimeOutTime.Time = SBOptions.Time("TimeOutLength")
            hTimeOutTime.Enabled = True
            hTimeOutTime.Running = True
            ' The current mode must be saved before ShowMode is overwritten, or the mode to return
            ' to would be lost.
            ShowModeSave = ShowMode
            ShowMode = ShowModeEnum.Timeout
        Else
            hTimeOutTime.Enabled = False
            hTimeOutTime.Running = False
            ShowMode = ShowModeSave
            hPeriodTime.Enabled = (ShowMode = ShowModeEnum.Period)
        End If

        lblTimeout.Visible = (ShowMode = ShowModeEnum.Timeout)
        frmController.ScoreboardController.lblTimeout.Visible = lblTimeout.Visible
        UpdateControlScreenInterface()
    End Sub

    ''' <summary>
    ''' Called after every mode change and whenever the period clock starts or stops, because
    ''' CanSwitchGameClock depends on whether that clock is running.
    ''' </summary>
    Private Sub UpdateControlScreenInterface()
        frmController.ScoreboardController.btnPeriodClockStartStop.Enabled = CanStartStopPeriodClock()
        frmController.ScoreboardController.btnPeriodClockReset.Enabled = CanResetPeriodClock()
        frmController.ScoreboardController.tsPeriodTime.Enabled = CanStartStopPeriodClock()
        frmController.ScoreboardController.btnPeriodTimeSet.Enabled = CanStartStopPeriodClock()

        frmController.ScoreboardController.btnGameClock.Enabled = CanSwitchGameClock()



    End Sub
    Private Function CanSwitchGameClock() As Boolean
        ' Switching to the time of day is allowed only when the period clock is stopped and no
        ' timeout is showing.
        Return (Not hPeriodTime.Running) And (ShowMode <> ShowModeEnum.Timeout)
    End Function
    ''' <summary>
    ''' Toggles between the period clock and the time of day. The period handler is disabled while
    ''' the time of day shows, because tmrClocks_Tick then writes the LED text directly.
    ''' </summary>
    Friend Sub GameClockSwitch()
        If CanSwitchGameClock() Then
            If ShowMode = ShowModeEnum.Period Then
                ShowMode = ShowModeEnum.CurrentTime
            ElseIf ShowMode = ShowModeEnum.CurrentTime Then
                ShowMode = ShowModeEnum.Period
            End If

            hPeriodTime.Enabled = (ShowMode = ShowModeEnum.Period)
            UpdateControlScreenInterface()

        End If
    End Sub
    Friend Sub SetupControl()
        hPeriodTime.AddLEDTime(ledtPeriodTime)
        hPeriodTime.AddLEDTime(frmController.ScoreboardController.ledtPeriodTime)
        ' ApplyOptions later sets this again by count direction: 1 when counting down, 0 when
        ' counting up.
        hPeriodTime.DecimalsUnderMinute = 1

        hPlayerScoreH.AddLEDNumber(lednPlayerScoreHome)
        hPlayerScoreH.AddLEDNumber(frmController.ScoreboardController.lednPlayerScoreHome)
        hPlayerScoreV.AddLEDNumber(lednPlayerScoreVisitor)
        hPlayerScoreV.AddLEDNumber(frmController.ScoreboardController.lednPlayerScoreVisitor)

        hTeamScoreH.AddLEDNumber(lednTeamScoreHome)
        hTeamScoreH.AddLEDNumber(frmController.ScoreboardController.lednTeamScoreHome)
        hTeamScoreV.AddLEDNumber(lednTeamScoreVisitor)
        hTeamScoreV.AddLEDNumber(frmController.ScoreboardController.lednTeamScoreVisitor)
        hMatchNumber.AddLEDNumber(lednMatchNumber)
        hMatchNumber.AddLEDNumber(frmController.ScoreboardController.lednMatchNumber)
        hWeight.AddLEDNumber(lednWeight)
        hWeight.AddLEDNumber(frmController.ScoreboardController.lednWeight)
        hPeriod.AddLEDNumber(lednPeriod)
        hPeriod.AddLEDNumber(frmController.ScoreboardController.lednPeriod)

        ' The timeout handler starts disabled and refuses user entry, so its time is set only by
        ' TimeOutPressed while it shares the period-time LEDs.
        hTimeOutTime.Enabled = False
        hTimeOutTime.AllowUserEntry = False
        hTimeOutTime.AddLEDTime(ledtPeriodTime)
        hTimeOutTime.AddLEDTime(frmController.ScoreboardController.ledtPeriodTime)
    End Sub

    Private Sub ucScoreboard_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged


        If Not IsNothing(m_oStretch) Then
            'Stretch all the controls.

            m_oCover.Cover()
            m_oStretch.StretchProps()
            m_oCover.Uncover()
            ' Options are reapplied after stretching, so the settings from ApplyOptions are
            ' applied again to both screens at the new size.
            frmScoreboard.ApplyOptions()
            ' Only the first helper is checked because ucScoreboard_Load creates all four
            ' together.
            If Not IsNothing(tasMatchNumberWeight) Then
                tasMatchNumberWeight.RefreshFont()
                tasPeriod.RefreshFont()
                tasPlayerNames.RefreshFont()
                tasTeamNames.RefreshFont()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Nearly every setting is applied twice, once to this control and once to its copy on the
    ''' controller screen, so the two stay alike.
    ''' </summary>
    Friend Sub ApplyOptions()
        Me.BackColor = SBOptions.Color("FormBackground")
        frmController.ScoreboardController.BackColor = SBOptions.Color("FormBackground")

        CommonFunctions.SetProperty(Me, GetType(LEDNumber), "BackColor", SBOptions.Color("NumberBackground"))
        CommonFunctions.SetProperty(frmController, GetType(LEDNumber), "BackColor", SBOptions.Color("NumberBackground"))

        ledtPeriodTime.ForeColor = SBOptions.Color("PeriodTime")
        frmController.ScoreboardController.ledtPeriodTime.ForeColor = SBOptions.Color("PeriodTime")
        ledtPeriodTime.BackColor = SBOptions.Color("NumberBackground")
        frmController.ScoreboardController.ledtPeriodTime.BackColor = SBOptions.Color("NumberBackground")

        ledtPeriodTime.SeparatorColor = SBOptions.Color("Text")
        frmController.ScoreboardController.ledtPeriodTime.SeparatorColor = SBOptions.Color("Text")

        CommonFunctions.SetProperty(Me, GetType(Label), "ForeColor", SBOptions.Color("Text"))
        CommonFunctions.SetProperty(frmController.ScoreboardController, GetType(Label), "ForeColor", SBOptions.Color("Text"))
        shpInner.BorderColor = SBOptions.Color("Text")
        lednPlayerScoreHome.ForeColor = SBOptions.Color("ScoresHome")
        frmController.ScoreboardController.lednPlayerScoreHome.ForeColor = SBOptions.Color("ScoresHome")
        lednPlayerScoreVisitor.ForeColor = SBOptions.Color("ScoresVisitor")
        frmController.ScoreboardController.lednPlayerScoreVisitor.ForeColor = SBOptions.Color("ScoresVisitor")
        lednTeamScoreHome.ForeColor = SBOptions.Color("ScoresHome")
        frmController.ScoreboardController.lednTeamScoreHome.ForeColor = SBOptions.Color("ScoresHome")
        lednTeamScoreVisitor.ForeColor = SBOptions.Color("ScoresVisitor")
        frmController.ScoreboardController.lednTeamScoreVisitor.ForeColor = SBOptions.Color("ScoresVisitor")
        lednPeriod.ForeColor = SBOptions.Color("PeriodTime")
        frmController.ScoreboardController.lednPeriod.ForeColor = SBOptions.Color("PeriodTime")

        lednMatchNumber.ForeColor = SBOptions.Color("MatchNumber")
        frmController.ScoreboardController.lednMatchNumber.ForeColor = SBOptions.Color("MatchNumber")
        lednWeight.ForeColor = SBOptions.Color("MatchNumber")
        frmController.ScoreboardController.lednWeight.ForeColor = SBOptions.Color("MatchNumber")


        MyHighlight.BackColor = SBOptions.Color("SelectedElement")
        frmController.ScoreboardController.MyHighlight.BackColor = SBOptions.Color("SelectedElement")

        ' Val returns 0 for text without leading digits, so a missing or non-numeric setting gives
        ' a thickness of 0.
        MyHighlight.Thickness = Val(SBOptions.Text("SelectedThicknes"))
        frmController.ScoreboardController.MyHighlight.Thickness = Val(SBOptions.Text("SelectedThicknes"))

        ' The highlight is hidden here when the control screen is shown, and SelectedElement is
        ' then called to redraw it with the new settings.
        MyHighlight.HideHighlight = (Val(SBOptions.Text("ShowControlScreen")) = 1)
        Me.MyHighlight.SelectedElement()

        frmController.ScoreboardController.MyHighlight.HideHighlight = (Val(SBOptions.Text("ShowControlScreen")) = 1)
        frmController.ScoreboardController.MyHighlight.SelectedElement()

        frmController.ScoreboardController.tsPeriodTime.ForeColor = SBOptions.Color("Text")


        lblTimeout.BackColor = SBOptions.Color("NumberBackground")
        frmController.ScoreboardController.lblTimeout.BackColor = SBOptions.Color("NumberBackground")

        lblTimeout.ForeColor = SBOptions.Color("PeriodTime")
        frmController.ScoreboardController.lblTimeout.ForeColor = SBOptions.Color("PeriodTime")

        lblPlayerNameHome.Text = SBOptions.Text("PlayerNameHome")
        frmController.ScoreboardController.lblPlayerNameHome.Text = SBOptions.Text("PlayerNameHome")

        lblPlayerNameVisitor.Text = SBOptions.Text("PlayerNameVisitor")
        frmController.ScoreboardController.lblPlayerNameVisitor.Text = SBOptions.Text("PlayerNameVisitor")

        lblTeamNameHome.Text = SBOptions.Text("TeamNameHome")
        frmController.ScoreboardController.lblTeamNameHome.Text = SBOptions.Text("TeamNameHome")

        lblTeamNameVisitor.Text = SBOptions.Text("TeamNameVisitor")
        frmController.ScoreboardController.lblTeamNameVisitor.Text = SBOptions.Text("TeamNameVisitor")

        picScoreboard.ImageLocation = SBOptions.Picture("ScoreboardPicture")
        frmController.ScoreboardController.picScoreboard.ImageLocation = SBOptions.Picture("ScoreboardPicture")

        psEndOfPeriodBuzzer.SoundLocation = SBOptions.Sound("EndOfPeriod")
        psEndOfTimeOutHorn.SoundLocation = SBOptions.Sound("EndOfTimeOut")

        CommonFunctions.SetDigitType(Me, SBOptions.DigitType("DigitType"))
        CommonFunctions.SetDigitType(frmController.ScoreboardController, SBOptions.DigitType("DigitType"))

        ' The timeout clock's count-up limit is always the configured timeout length.
        hTimeOutTime.CountUpToTime = SBOptions.Time("TimeOutLength")

        hPeriodTime.CountDirection = SBOptions.ClockDirection("PeriodDirection")
        hPeriodTime.CountUpToTime = GetCurrentPeriodLength()
        ' Tenths under a minute are shown only when counting down, where the last seconds matter.
        If SBOptions.ClockDirection("PeriodDirection") = TimeKeeper.CountDirectionEnum.Down Then
            hPeriodTime.DecimalsUnderMinute = 1
        Else
            hPeriodTime.DecimalsUnderMinute = 0
        End If


        frmController.ScoreboardController.lblMatchNumber.Text = SBOptions.Text("Match")
        frmController.ScoreboardController.lblPeriod.Text = SBOptions.Text("Period")
        frmController.ScoreboardController.lblWeight.Text = SBOptions.Text("Weight")

        lblMatchNumber.Text = SBOptions.Text("Match")
        lblPeriod.Text = SBOptions.Text("Period")
        lblWeight.Text = SBOptions.Text("Weight")

        ' A value of 1 shows the controller form and any other value hides it. ShowOptions and
        ' ShowHelp then choose their owner window by that visibility.
        If Val(SBOptions.Text("ShowControlScreen")) = 1 Then
            frmController.Show()
        Else
            frmController.Hide()
        End If


    End Sub

    Friend Sub BuzzerStart()
        ' The IsLooping check keeps repeated calls from restarting the loop.
        If Not frmScoreboard.psBuzzer.IsLooping Then
            frmScoreboard.psBuzzer.PlayLooping()
        End If
    End Sub

    Friend Sub BuzzerStop()
        frmScoreboard.psBuzzer.StopPlaying()
    End Sub

    ''' <summary>
    ''' Brings an already open options form to the front instead of opening it again. Otherwise it
    ''' opens modally, owned by the controller if that is visible and by the parent form if not.
    ''' Options are reapplied only when the dialog closes with OK.
    ''' </summary>
    Friend Sub ShowOptions()
        If frmOptions.Visible Then
            frmOptions.Activate()
        Else
            If Not frmController.Visible Then
                If frmOptions.ShowDialog(Me.ParentForm) = Windows.Forms.DialogResult.OK Then
                    frmScoreboard.ApplyOptions()
                End If
            Else
                If frmOptions.ShowDialog(frmController) = Windows.Forms.DialogResult.OK Then
                    frmScoreboard.ApplyOptions()
                End If
            End If
        End If
    End Sub

    Friend Sub ShowHelp()
        If frmController.Visible Then
            Help.Show(frmController)
        Else
            Help.Show(Me.ParentForm())
        End If
    End Sub


    ''' <summary>
    ''' Keeps the controller's game-clock button in step with whether the period clock is running.
    ''' </summary>
    Private Sub hPeriodTime_RunningChanged(ByVal NewRunning As Boolean) Handles hPeriodTime.RunningChanged
        UpdateControlScreenInterface()
    End Sub

    Private hPeriodTimeSavePrevious As TimeSpan
    ''' <summary>
    ''' Detects the end of a period only when the time crosses the limit between two ticks, so the
    ''' buzzer sounds once. For example, counting up with a length of 2:00, a previous tick of
    ''' 1:59.9 and a new tick of 2:00 stops the clock and plays the buzzer; on the next tick the
    ''' previous value is 2:00, so nothing repeats.
    ''' </summary>
    Private Sub hPeriodTime_TimeTicked(ByVal NewTime As System.TimeSpan) Handles hPeriodTime.TimeTicked
        If SBOptions.ClockDirection("PeriodDirection") = TimeKeeper.CountDirectionEnum.Down Then
            If hPeriodTimeSavePrevious > TimeSpan.Zero Then
                If NewTime = TimeSpan.Zero Then
                    hPeriodTime.Running = False
                    psEndOfPeriodBuzzer.PlayOnce()
                End If
            End If
        Else
            If hPeriodTimeSavePrevious < GetCurrentPeriodLength() Then
                If NewTime >= GetCurrentPeriodLength() Then
                    hPeriodTime.Running = False
                    psEndOfPeriodBuzzer.PlayOnce()
                End If
            End If
        End If
        hPeriodTimeSavePrevious = NewTime
    End Sub

    ''' <summary>
    ''' Starting, stopping, setting and resetting the period clock are all allowed only in Period
    ''' mode, so the clock cannot be changed during a timeout or the time-of-day display.
    ''' </summary>
    Private Function CanStartStopPeriodClock() As Boolean
        Return ShowMode = ShowModeEnum.Period
    End Function

    ''' <summary>
    ''' Each tick repaints only the source the mode selects. The time of day is formatted once and
    ''' copied to the controller's LED, so both screens show the same text.
    ''' </summary>
    Private Sub tmrClocks_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClocks.Tick
        If ShowMode = ShowModeEnum.Period Then
            hPeriodTime.UpdateDisplay()
        ElseIf ShowMode = ShowModeEnum.CurrentTime Then
            ledtPeriodTime.Text = CommonFunctions.GetCurrentTimeForLed()
            frmController.ScoreboardController.ledtPeriodTime.Text = ledtPeriodTime.Text
        Else
            hTimeOutTime.UpdateDisplay()
        End If

    End Sub

    ''' <summary>
    ''' Any period change, whether from keys, the controller or PeriodPlus1 and PeriodMinus1, resets
    ''' the clock to the new period's length.
    ''' </summary>
    Private Sub hPeriod_ValueChanged(ByVal NewValue As String, ByVal Reason As GALRARIX.Handlers.NumberHandler.ValueChangedReason) Handles hPeriod.ValueChanged
        PeriodClockReset()
    End Sub

    Private Sub HighlightNothing_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shpInner.Enter
        MyHighlight.SelectNothing()
    End Sub

    ''' <summary>
    ''' Entering any LED moves the highlight to it, while entering the inner shape clears the
    ''' highlight.
    ''' </summary>
    Private Sub HighlightElement_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        lednPlayerScoreHome.Enter, lednTeamScoreHome.Enter, lednPlayerScoreVisitor.Enter, _
        lednTeamScoreVisitor.Enter, lednMatchNumber.Enter, lednWeight.Enter, lednPeriod.Enter, _
        ledtPeriodTime.Enter


        MyHighlight.SelectedElement(sender)
    End Sub

    Private Sub ArrowKeys_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown, shpInner.PreviewKeyDown
        ' Marking arrow keys as input keys lets them reach KeyDown handling instead of moving
        ' focus between controls.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.IsInputKey = True
        End If
    End Sub

    Private Sub hWeight_ValueChanged(ByVal NewValue As String, ByVal Reason As GALRARIX.Handlers.NumberHandler.ValueChangedReason) Handles hWeight.ValueChanged
        ' An empty value is not copied to the controller's numeric box.
        If hWeight.Value <> "" Then
            frmController.ScoreboardController.nudWeight.Value = hWeight.Value
        End If
    End Sub

    Private Sub hMatchNumber_ValueChanged(ByVal NewValue As String, ByVal Reason As GALRARIX.Handlers.NumberHandler.ValueChangedReason) Handles hMatchNumber.ValueChanged
        If hMatchNumber.Value <> "" Then
            frmController.ScoreboardController.nudMatch.Value = hMatchNumber.Value
        End If
    End Sub

    Private Sub ucScoreboard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each helper groups labels whose fonts are refreshed together on resize.
        tasMatchNumberWeight = New TextAutoSize(False, Me.lblMatchNumber, Me.lblWeight)
        tasPeriod = New TextAutoSize(False, Me.lblPeriod)
        tasPlayerNames = New TextAutoSize(False, Me.lblPlayerNameHome, Me.lblPlayerNameVisitor)
        tasTeamNames = New TextAutoSize(False, Me.lblTeamNameHome, Me.lblTeamNameVisitor)
    End Sub
    ''' <summary>
    ''' Records the current layout as the baseline for stretching. Until this runs, resizing the
    ''' control stretches nothing.
    ''' </summary>
    Public Sub RecordProps()
        m_oStretch = New GALRARIX.Stretch.Stretch(Me)
        m_oStretch.RecordProps()
    End Sub
End Class
End Namespace
