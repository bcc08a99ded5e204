Imports GALRARIX.Timing
Imports Wrestling_Scoreboard_Standard

''' <summary>
''' The clock and match rules of the VB program, through its own scoreboard control: the one the
''' default frmScoreboard holds, as the program uses it. Every test starts from fresh default forms
''' and a fresh option store where period N lasts N * 10 seconds; the clock starts at period 1's
''' length, as after the program's start.
''' </summary>
<Collection("VB program")>
Public Class ScoreboardRulesTests
    ''' <summary>
    ''' The scoreboard control inside the program's default frmScoreboard, reached through that form
    ''' so it is the same instance the program drives.
    ''' </summary>
    Private ReadOnly m_oBoard As ucScoreboard

    ''' <summary>
    ''' Replaces the program's global option store and both default forms before each test, so
    ''' nothing carries over between tests. The Collection attribute keeps tests in that collection
    ''' from running in parallel over this shared state.
    ''' </summary>
    Public Sub New()
        SBOptions = New GALRARIX.Options.OptionStore
        ' Period N lasts N * 10 s, so period 1 is 10 s and period 9 is 90 s.
        For Period As Integer = 1 To 9
            SBOptions.TimeAdd("PeriodLength" & Period, TimeSpan.FromSeconds(10 * Period))
        Next
        SBOptions.TimeAdd("TimeOutLength", TimeSpan.FromSeconds(30))
        SBOptions.ClockDirectionAdd("PeriodDirection", TimeKeeper.CountDirectionEnum.Down)
        ' Setting a default form to Nothing discards it, so the next access creates a fresh one.
        My.MyProject.Forms.frmScoreboard = Nothing
        My.MyProject.Forms.frmController = Nothing
        m_oBoard = My.MyProject.Forms.frmScoreboard.ScoreboardControl
        ' Puts the clock at period 1's 10 s.
        m_oBoard.PeriodClockReset()
    End Sub

    ''' <summary>
    ''' Keeps the option and the handler in step, and sets the counting-up end to the length of the
    ''' current period.
    ''' </summary>
    Private Sub SetDirection(ByVal Direction As TimeKeeper.CountDirectionEnum)
        SBOptions.ClockDirectionAdd("PeriodDirection", Direction)
        m_oBoard.hPeriodTime.CountDirection = Direction
        m_oBoard.hPeriodTime.CountUpToTime = m_oBoard.GetCurrentPeriodLength()
    End Sub

    <Theory>
    <InlineData(2, TimeKeeper.CountDirectionEnum.Down, 20)>
    <InlineData(9, TimeKeeper.CountDirectionEnum.Down, 90)>
    <InlineData(2, TimeKeeper.CountDirectionEnum.Up, 0)>
    Public Sub ResetLoadsThePeriodLengthCountingDownAndZeroCountingUp(ByVal Period As Integer, ByVal Direction As TimeKeeper.CountDirectionEnum, ByVal ExpectedSeconds As Integer)
        m_oBoard.hPeriod.Value = CStr(Period)
        SetDirection(Direction)
        ' Moves the clock off its reset value, so the assertion shows that reset changed it.
        m_oBoard.hPeriodTime.Time = TimeSpan.FromSeconds(5)

        ' Counting down, period 2 loads 20 s and period 9 loads 90 s. Counting up, the clock goes
        ' to zero.
        m_oBoard.PeriodClockReset()

        Assert.Equal(TimeSpan.FromSeconds(ExpectedSeconds), m_oBoard.hPeriodTime.Time)
    End Sub

    <Fact>
    Public Sub ResetIsRefusedWhileTheTimeOfDayShows()
        ' Switches the display to the time of day, where reset is refused and the 5 s stays.
        m_oBoard.GameClockSwitch()
        m_oBoard.hPeriodTime.Time = TimeSpan.FromSeconds(5)

        m_oBoard.PeriodClockReset()

        Assert.Equal(TimeSpan.FromSeconds(5), m_oBoard.hPeriodTime.Time)
    End Sub

    <Theory>
    <InlineData(TimeKeeper.CountDirectionEnum.Down, 0, False)>
    <InlineData(TimeKeeper.CountDirectionEnum.Down, 5, True)>
    <InlineData(TimeKeeper.CountDirectionEnum.Up, 10, False)>
    <InlineData(TimeKeeper.CountDirectionEnum.Up, 5, True)>
    Public Sub StartIsRefusedAtTheEndOfThePeriod(ByVal Direction As TimeKeeper.CountDirectionEnum, ByVal StartSeconds As Integer, ByVal Started As Boolean)
        SetDirection(Direction)
        m_oBoard.hPeriodTime.Time = TimeSpan.FromSeconds(StartSeconds)

        ' PeriodClockSetRunning returns whether the clock started. Start is refused at 0 counting
        ' down and at 10 s (period 1's end) counting up, and allowed from 5 s either way.
        Assert.Equal(Started, m_oBoard.PeriodClockSetRunning(True))
        Assert.Equal(Started, m_oBoard.hPeriodTime.Running)
    End Sub

    <Fact>
    Public Sub CountingUpTheEndFollowsThePeriod()
        SetDirection(TimeKeeper.CountDirectionEnum.Up)
        ' The counting-up end was set for period 1 (10 s). Moving to period 2 must move it to 20
        ' s, so starting at 10 s is allowed.
        m_oBoard.PeriodPlus1()
        m_oBoard.hPeriodTime.Time = TimeSpan.FromSeconds(10)

        Assert.True(m_oBoard.PeriodClockSetRunning(True))
    End Sub

    ''' <summary>
    ''' The clock stops when a tick crosses the end of the period (0.3 s long here), and runs on
    ''' while it has not reached it.
    ''' </summary>
    <Theory>
    <InlineData(TimeKeeper.CountDirectionEnum.Down, 300, False)>
    <InlineData(TimeKeeper.CountDirectionEnum.Up, 0, False)>
    <InlineData(TimeKeeper.CountDirectionEnum.Down, 2000, True)>
    Public Sub TheClockStopsWhenATickCrossesTheEndOfThePeriod(ByVal Direction As TimeKeeper.CountDirectionEnum, ByVal StartMilliseconds As Integer, ByVal StillRunning As Boolean)
        ' Period 1 is shortened to 300 ms, and SetDirection then takes that as the counting-up
        ' end.
        SBOptions.TimeAdd("PeriodLength1", TimeSpan.FromMilliseconds(300))
        SetDirection(Direction)
        m_oBoard.hPeriodTime.Time = TimeSpan.FromMilliseconds(StartMilliseconds)
        m_oBoard.hPeriodTime.Running = True

        ' The first UpdateDisplay comes about 100 ms in, before the end, and the second about 500
        ' ms in, after it. Counting down from 300 ms or up from 0, the second call crosses the end
        ' and the clock stops. Counting down from 2000 ms, about 1500 ms remain, so the clock
        ' keeps running.
        Threading.Thread.Sleep(100)
        m_oBoard.hPeriodTime.UpdateDisplay()
        Threading.Thread.Sleep(400)
        m_oBoard.hPeriodTime.UpdateDisplay()

        Assert.Equal(StillRunning, m_oBoard.hPeriodTime.Running)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub TimeoutOnAndOffRestoresTheShownClock(ByVal TimeOfDayShown As Boolean)
        ' Either shows the time of day or runs the period clock, then remembers the mode to come
        ' back to.
        If TimeOfDayShown Then m_oBoard.GameClockSwitch() Else m_oBoard.PeriodClockSetRunning(True)
        Dim Before As ucScoreboard.ShowModeEnum = m_oBoard.ShowMode

        ' The first press starts a timeout: the period clock is stopped and disabled and the 30 s
        ' timeout runs. The range allows for time already elapsed.
        m_oBoard.TimeOutPressed()
        Assert.Equal(ucScoreboard.ShowModeEnum.Timeout, m_oBoard.ShowMode)
        Assert.False(m_oBoard.hPeriodTime.Running)
        Assert.False(m_oBoard.hPeriodTime.Enabled)
        Assert.True(m_oBoard.hTimeOutTime.Running)
        Assert.InRange(m_oBoard.hTimeOutTime.Time, TimeSpan.FromSeconds(29), TimeSpan.FromSeconds(30))

        ' The second press ends the timeout and restores the earlier mode. The period clock is
        ' enabled again only if it was the one shown.
        m_oBoard.TimeOutPressed()
        Assert.Equal(Before, m_oBoard.ShowMode)
        Assert.False(m_oBoard.hTimeOutTime.Running)
        Assert.Equal(Not TimeOfDayShown, m_oBoard.hPeriodTime.Enabled)
    End Sub

    ''' <summary>
    ''' Switching to time of day works only from a stopped clock outside a timeout. A running clock
    ''' keeps Period, and a timeout keeps Timeout.
    ''' </summary>
    <Theory>
    <InlineData(False, False, ucScoreboard.ShowModeEnum.CurrentTime)>
    <InlineData(True, False, ucScoreboard.ShowModeEnum.Period)>
    <InlineData(False, True, ucScoreboard.ShowModeEnum.Timeout)>
    Public Sub GameClockSwitchIsRefusedWhileTheClockRunsOrInATimeout(ByVal ClockRunning As Boolean, ByVal InTimeout As Boolean, ByVal Expected As Integer)
        If ClockRunning Then m_oBoard.PeriodClockSetRunning(True)
        If InTimeout Then m_oBoard.TimeOutPressed()

        m_oBoard.GameClockSwitch()

        Assert.Equal(CType(Expected, ucScoreboard.ShowModeEnum), m_oBoard.ShowMode)
        ' The period clock handler is enabled exactly when Period is the mode shown.
        Assert.Equal(m_oBoard.ShowMode = ucScoreboard.ShowModeEnum.Period, m_oBoard.hPeriodTime.Enabled)
    End Sub

    <Fact>
    Public Sub ResetMatchEndsTheTimeoutAndResetsWrestlerScoresPeriodAndClockOnly()
        m_oBoard.hPlayerScoreH.Value = "5"
        m_oBoard.hPlayerScoreV.Value = "3"
        m_oBoard.hTeamScoreH.Value = "12"
        m_oBoard.hMatchNumber.Value = "7"
        m_oBoard.hPeriod.Value = "3"
        m_oBoard.hPeriodTime.Time = TimeSpan.FromSeconds(4)
        ' The match is left showing time of day and in a timeout, so ResetMatch has to undo both.
        m_oBoard.GameClockSwitch()
        m_oBoard.TimeOutPressed()

        m_oBoard.ResetMatch()

        ' Expected afterwards: Period mode, with the clock and the controller's start/stop button
        ' enabled and the timeout stopped. Wrestler scores are 0 and the period is 1 with its 10
        ' s, while team score and match number keep their values.
        Assert.Equal(ucScoreboard.ShowModeEnum.Period, m_oBoard.ShowMode)
        Assert.True(m_oBoard.hPeriodTime.Enabled)
        Assert.True(My.MyProject.Forms.frmController.ScoreboardController.btnPeriodClockStartStop.Enabled)
        Assert.False(m_oBoard.hTimeOutTime.Running)
        Assert.Equal("0", m_oBoard.hPlayerScoreH.Value)
        Assert.Equal("0", m_oBoard.hPlayerScoreV.Value)
        Assert.Equal("1", m_oBoard.hPeriod.Value)
        Assert.Equal(TimeSpan.FromSeconds(10), m_oBoard.hPeriodTime.Time)
        Assert.Equal("12", m_oBoard.hTeamScoreH.Value)
        Assert.Equal("7", m_oBoard.hMatchNumber.Value)
    End Sub
End Class
