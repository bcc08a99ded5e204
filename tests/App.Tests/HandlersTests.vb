Imports System.Threading
Imports GALRARIX.Handlers
Imports GALRARIX.LED
Imports GALRARIX.Timing

''' <summary>
''' Tests for the number and time handlers, run through real LED controls so that each test checks
''' both the handler's value and the text it puts on the control.
''' </summary>
Public Class HandlersTests
    ''' <summary>
    ''' Exposes the protected OnKeyDown so a test can feed key presses to the control in the given
    ''' order, as a keyboard would.
    ''' </summary>
    Private Class KeyLEDNumber
        Inherits LEDNumber
        Public Sub Press(ParamArray TheKeys() As Keys)
            For Each k As Keys In TheKeys
                OnKeyDown(New KeyEventArgs(k))
            Next
        End Sub
    End Class

    ''' <summary>
    ''' The time-display counterpart of KeyLEDNumber, with the same key feeding.
    ''' </summary>
    Private Class KeyLEDTime
        Inherits LEDTime
        Public Sub Press(ParamArray TheKeys() As Keys)
            For Each k As Keys In TheKeys
                OnKeyDown(New KeyEventArgs(k))
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Builds a handler bound to a key-driven LED whose MaxValue matches the handler's maximum. The
    ''' LED comes back through the ByRef argument because the return value is the handler.
    ''' </summary>
    Private Shared Function NumberOn(ByVal MinValue As Long, ByVal MaxValue As Long, ByVal NegativeAllowed As Boolean, ByVal EmptyAllowed As Boolean, ByRef LED As KeyLEDNumber) As NumberHandler
        Dim h As New NumberHandler(MinValue, MaxValue, NegativeAllowed, EmptyAllowed, False)
        LED = New KeyLEDNumber With {.MaxValue = MaxValue}
        h.AddLEDNumber(LED)
        Return h
    End Function

    ''' <summary>
    ''' Typing appends digits until the next one would leave the range, then starts again from that
    ''' digit. With 0 to 199, "1995" goes 1, 19, 199, and then 1995 is over 199, so only "5" stays.
    ''' A lone 0 under a minimum of 1 comes out as "1".
    ''' </summary>
    <Theory>
    <InlineData(0, 99, "12", "12")>
    <InlineData(0, 99, "123", "3")>
    <InlineData(1, 9, "0", "1")>
    <InlineData(1, 9, "05", "5")>
    <InlineData(0, 199, "1995", "5")>
    Public Sub TypedDigitsStayWithinLimits(ByVal MinValue As Long, ByVal MaxValue As Long, ByVal Typed As String, ByVal Expected As String)
        Dim oLED As KeyLEDNumber = Nothing
        Dim h = NumberOn(MinValue, MaxValue, False, True, oLED)
        For Each c As Char In Typed
            ' Keys.D0 to Keys.D9 are consecutive, so adding the digit's offset from "0" picks its
            ' key.
            oLED.Press(Keys.D0 + (AscW(c) - AscW("0"c)))
        Next
        Assert.Equal(Expected, h.Value)
        Assert.Equal(Expected, oLED.Text)
    End Sub

    <Fact>
    Public Sub UpDownAndTheProgramStayWithinTheLimits()
        Dim oLED As KeyLEDNumber = Nothing
        Dim h = NumberOn(1, 9, False, True, oLED)
        ' Down at the minimum stays at 1. After typing 8, two Ups reach the maximum 9 and stop
        ' there.
        oLED.Press(Keys.Down)
        Assert.Equal("1", h.Value)
        oLED.Press(Keys.D8, Keys.Up, Keys.Up)
        Assert.Equal("9", h.Value)
        ' Value is a string, so + and - here compute on the number it holds. 9 + 1 = 10 clamps to
        ' 9, and 9 - 11 = -2 clamps to the minimum 1.
        h.Value = h.Value + 1
        Assert.Equal("9", h.Value)
        h.Value = h.Value - 11
        Assert.Equal("1", oLED.Text)
        oLED.Press(Keys.Delete)
        Assert.Equal("", oLED.Text)
        ' After Delete the field is empty, and adding one to it gives 1.
        h.Value = h.Value + 1
        Assert.Equal("1", h.Value)
        oLED.Press(Keys.Back)
        ' 1 - 1 = 0 is under the minimum, so the text stays "1".
        h.Value = CStr(CDbl(h.Value) - 1)
        Assert.Equal("1", oLED.Text)
    End Sub

    <Theory>
    <InlineData(True, Nothing)>
    <InlineData(False, "0")>
    Public Sub ClearEmptiesOrSetsMinimum(ByVal EmptyAllowed As Boolean, ByVal Expected As String)
        Dim oLED As KeyLEDNumber = Nothing
        Dim h = NumberOn(0, 99, False, EmptyAllowed, oLED)
        ' With empty allowed, Delete leaves Nothing. Otherwise the value falls back to the minimum
        ' 0.
        oLED.Press(Keys.D7, Keys.Delete)
        Assert.Equal(Expected, h.Value)
    End Sub

    <Theory>
    <InlineData(True, "-7")>
    <InlineData(False, "7")>
    Public Sub MinusNegatesOnlyWhenAllowed(ByVal NegativeAllowed As Boolean, ByVal Expected As String)
        Dim oLED As KeyLEDNumber = Nothing
        Dim h = NumberOn(0, 99, NegativeAllowed, True, oLED)
        ' OemMinus turns 7 into -7 only when negatives are allowed. Otherwise the key has no
        ' effect.
        oLED.Press(Keys.D7, Keys.OemMinus)
        Assert.Equal(Expected, h.Value)
    End Sub

    <Fact>
    Public Sub ValueChangedOnlyOnRealChangeWithReason()
        Dim oLED As KeyLEDNumber = Nothing
        Dim h = NumberOn(0, 99, False, True, oLED)
        Dim oReasons As New List(Of NumberHandler.ValueChangedReason)
        ' Records the reason of each ValueChanged event; the lambda's first argument is the new
        ' value.
        AddHandler h.ValueChanged, Sub(v, r) oReasons.Add(r)
        h.Value = 0
        h.Value = 5
        oLED.Press(Keys.D5, Keys.D6)
        ' Exactly two events are expected. Setting 0 raises none and setting 5 raises Code. Of the
        ' two key presses, one leaves the value unchanged, so only one UserEntry is recorded.
        Assert.Equal({NumberHandler.ValueChangedReason.Code, NumberHandler.ValueChangedReason.UserEntry}, oReasons.ToArray())
    End Sub

    ''' <summary>
    ''' Under a minute with one decimal, 59.95 s shows as "59.9", cut rather than rounded. With no
    ''' decimals the same time shows "0:59". The cases of a minute or more show m:ss.
    ''' </summary>
    <Theory>
    <InlineData(65000, 1, "1:05")>
    <InlineData(59950, 1, "59.9")>
    <InlineData(59950, 0, "0:59")>
    <InlineData(5999000, 0, "99:59")>
    Public Sub TimeIsShownAsMinutesSecondsOrTenths(ByVal Milliseconds As Integer, ByVal Decimals As Integer, ByVal Expected As String)
        ' This TimeSpan constructor takes hours, minutes and seconds, so the limit is 99 minutes
        ' 59 seconds.
        Dim h As New TimeHandler(New TimeSpan(0, 99, 59), False, 2)
        Dim oLED As New LEDTime
        h.AddLEDTime(oLED)
        h.DecimalsUnderMinute = Decimals
        h.Time = TimeSpan.FromMilliseconds(Milliseconds)
        Assert.Equal(Expected, oLED.Text)
    End Sub

    <Fact>
    Public Sub TypedTimeShiftsInAndRespectsEntryRules()
        Dim h As New TimeHandler(New TimeSpan(0, 99, 59), False, 2)
        Dim oLED As New KeyLEDTime
        h.AddLEDTime(oLED)
        ' Digits shift in from the right, so 1, 2, 3 make 1:23. Then 4 would make 12:34 and 5
        ' would make 123:45, which is over 99:59, so entry restarts at 0:05.
        oLED.Press(Keys.D1, Keys.D2, Keys.D3)
        Assert.Equal(New TimeSpan(0, 1, 23), h.Time)
        oLED.Press(Keys.D4, Keys.D5)
        Assert.Equal(New TimeSpan(0, 0, 5), h.Time)
        ' Delete after Up clears the time to zero.
        oLED.Press(Keys.Up, Keys.Delete)
        Assert.Equal(TimeSpan.Zero, h.Time)
        ' With user entry off, typed digits are ignored.
        h.AllowUserEntry = False
        oLED.Press(Keys.D9)
        Assert.Equal(TimeSpan.Zero, h.Time)
    End Sub

    <Fact>
    Public Sub RunningClockTicksToItsEndAndStopsThere()
        Dim h As New TimeHandler(New TimeSpan(0, 99, 59), False, 2)
        Dim oTicked As New List(Of TimeSpan)
        Dim oRunning As New List(Of Boolean)
        AddHandler h.TimeTicked, Sub(t) oTicked.Add(t)
        AddHandler h.RunningChanged, Sub(r) oRunning.Add(r)
        ' Counting down from 50 ms, after 120 ms the UpdateDisplay call reports a last tick of
        ' zero, so the count holds at zero rather than going below it.
        h.Time = TimeSpan.FromMilliseconds(50)
        h.Running = True
        Thread.Sleep(120)
        h.UpdateDisplay()
        Assert.Equal(TimeSpan.Zero, oTicked.Last())

        ' Counting up with an end of 50 ms, the time climbs and holds at 50 ms.
        h.CountDirection = TimeKeeper.CountDirectionEnum.Up
        h.CountUpToTime = TimeSpan.FromMilliseconds(50)
        Thread.Sleep(120)
        Assert.Equal(TimeSpan.FromMilliseconds(50), h.Time)
        h.Running = False
        ' Only the explicit start and stop raised RunningChanged; reaching either end raised none.
        Assert.Equal({True, False}, oRunning.ToArray())
    End Sub

    <Fact>
    Public Sub DisabledHandlerLeavesTheSharedLEDAlone()
        Dim hPeriod As New TimeHandler(New TimeSpan(0, 99, 59), False, 2)
        Dim hTimeout As New TimeHandler(New TimeSpan(0, 99, 59), False, 2)
        Dim oLED As New KeyLEDTime
        ' Both handlers share one LED, and the timeout handler is disabled before it is attached.
        hPeriod.AddLEDTime(oLED)
        hTimeout.Enabled = False
        hTimeout.AddLEDTime(oLED)
        hPeriod.Time = New TimeSpan(0, 2, 0)
        hTimeout.Time = New TimeSpan(0, 1, 0)
        ' The typed 7 replaced the period handler's 2:00 with 0:07, while the disabled handler
        ' kept its 1:00.
        oLED.Press(Keys.D7)
        Assert.Equal("0:07", oLED.Text)
        Assert.Equal(New TimeSpan(0, 1, 0), hTimeout.Time)
    End Sub
End Class
