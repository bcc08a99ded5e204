Imports System.Diagnostics
Imports GALRARIX.LED
Imports GALRARIX.Timing

Namespace GALRARIX.Handlers
    ''' <summary>
    ''' A clock counting down to zero or up to CountUpToTime, shown on one or more LEDTimes. While
    ''' running it advances with real time; UpdateDisplay reads the time, raises TimeTicked when it
    ''' changed and, when Enabled, writes it on the LEDs. When stopped, Enabled and AllowUserEntry,
    ''' digits typed on an LED shift in from the right (1, 12, 1:23, 12:34), Up/Down change it by a
    ''' second and Delete/Backspace set it to zero.
    ''' </summary>
    Public Class TimeHandler
        Public Event TimeTicked(ByVal NewTime As TimeSpan)
        Public Event RunningChanged(ByVal NewRunning As Boolean)

        Private m_oMaxTime As TimeSpan
        Private m_bLeadingZero As Boolean
        Private m_iParts As Integer
        ''' <summary>The time when the clock last started or was set; Time adds the time run since.</summary>
        Private m_oBaseTime As TimeSpan
        Private m_oRunWatch As New Stopwatch
        Private m_oLastTicked As TimeSpan
        Private m_bEnabled As Boolean = True
        Private m_bAllowUserEntry As Boolean = True
        Private m_oCountUpToTime As TimeSpan
        Private m_lCountDirection As TimeKeeper.CountDirectionEnum = TimeKeeper.CountDirectionEnum.Down
        Private m_iDecimalsUnderMinute As Integer
        Private m_sEntry As String = ""
        Private m_oLEDs As New List(Of LEDTime)

        ''' <param name="MaxTime">The largest time the LEDs can show; typed entry and counting stay below it.</param>
        ''' <param name="LeadingZero">Minutes (or hours) below ten are shown with a leading zero.</param>
        ''' <param name="Parts">The parts of the LEDs: 2 shows minutes:seconds, 3 hours:minutes:seconds.</param>
        Public Sub New(ByVal MaxTime As TimeSpan, ByVal LeadingZero As Boolean, ByVal Parts As Integer)
            m_oMaxTime = MaxTime
            m_bLeadingZero = LeadingZero
            m_iParts = Parts
        End Sub

        Public Property Time() As TimeSpan
            Get
                Dim oRun As TimeSpan = m_oRunWatch.Elapsed
                Dim oTime As TimeSpan
                If m_lCountDirection = TimeKeeper.CountDirectionEnum.Down Then
                    oTime = m_oBaseTime - oRun
                    If oTime < TimeSpan.Zero Then oTime = TimeSpan.Zero
                Else
                    oTime = m_oBaseTime + oRun
                    If m_oBaseTime <= m_oCountUpToTime AndAlso oTime > m_oCountUpToTime Then oTime = m_oCountUpToTime
                End If
                If oTime > m_oMaxTime Then oTime = m_oMaxTime
                Return oTime
            End Get
            Set(ByVal NewTime As TimeSpan)
                m_oBaseTime = NewTime
                m_oLastTicked = NewTime
                If m_oRunWatch.IsRunning Then m_oRunWatch.Restart() Else m_oRunWatch.Reset()
                If m_bEnabled Then WriteLEDs()
            End Set
        End Property

        Public Property Running() As Boolean
            Get
                Return m_oRunWatch.IsRunning
            End Get
            Set(ByVal NewRunning As Boolean)
                If NewRunning = m_oRunWatch.IsRunning Then Exit Property
                ' The time run so far becomes the base, so the clock goes on from where it stands.
                m_oBaseTime = Time
                m_oRunWatch.Reset()
                If NewRunning Then m_oRunWatch.Start()
                RaiseEvent RunningChanged(NewRunning)
            End Set
        End Property

        ''' <summary>A disabled handler leaves its LEDs alone and takes no keys.</summary>
        Public Property Enabled() As Boolean
            Get
                Return m_bEnabled
            End Get
            Set(ByVal NewEnabled As Boolean)
                m_bEnabled = NewEnabled
                If m_bEnabled Then WriteLEDs()
            End Set
        End Property

        Public Property AllowUserEntry() As Boolean
            Get
                Return m_bAllowUserEntry
            End Get
            Set(ByVal NewAllowUserEntry As Boolean)
                m_bAllowUserEntry = NewAllowUserEntry
            End Set
        End Property

        ''' <summary>Counting up, the clock stops advancing here.</summary>
        Public Property CountUpToTime() As TimeSpan
            Get
                Return m_oCountUpToTime
            End Get
            Set(ByVal NewCountUpToTime As TimeSpan)
                m_oCountUpToTime = NewCountUpToTime
            End Set
        End Property

        Public Property CountDirection() As TimeKeeper.CountDirectionEnum
            Get
                Return m_lCountDirection
            End Get
            Set(ByVal NewCountDirection As TimeKeeper.CountDirectionEnum)
                ' The time run so far becomes the base, so the clock turns round where it stands.
                m_oBaseTime = Time
                If m_oRunWatch.IsRunning Then m_oRunWatch.Restart()
                m_lCountDirection = NewCountDirection
            End Set
        End Property

        ''' <summary>Decimals of a second shown under one minute (then as "59.9").</summary>
        Public Property DecimalsUnderMinute() As Integer
            Get
                Return m_iDecimalsUnderMinute
            End Get
            Set(ByVal NewDecimalsUnderMinute As Integer)
                m_iDecimalsUnderMinute = NewDecimalsUnderMinute
                If m_bEnabled Then WriteLEDs()
            End Set
        End Property

        ''' <summary>The LED shows the time from now on and takes keyboard entry.</summary>
        Public Sub AddLEDTime(ByVal LED As LEDTime)
            m_oLEDs.Add(LED)
            AddHandler LED.KeyDown, AddressOf LED_KeyDown
            AddHandler LED.Enter, AddressOf LED_Enter
            If m_bEnabled Then LED.Text = FormatTime(Time)
        End Sub

        ''' <summary>Reads the time, reports it by TimeTicked if it changed and shows it when Enabled.</summary>
        Public Sub UpdateDisplay()
            Dim oTime As TimeSpan = Time
            If oTime <> m_oLastTicked Then
                m_oLastTicked = oTime
                RaiseEvent TimeTicked(oTime)
            End If
            If m_bEnabled Then WriteLEDs()
        End Sub

        Private Sub WriteLEDs()
            Dim sText As String = FormatTime(Time)
            For Each oLED As LEDTime In m_oLEDs
                oLED.Text = sText
            Next
        End Sub

        Friend Function FormatTime(ByVal TheTime As TimeSpan) As String
            If TheTime < TimeSpan.FromMinutes(1) AndAlso m_iDecimalsUnderMinute > 0 Then
                Dim lScale As Long = CLng(10 ^ m_iDecimalsUnderMinute)
                Dim lFraction As Long = (TheTime.Ticks Mod TimeSpan.TicksPerSecond) * lScale \ TimeSpan.TicksPerSecond
                Return CStr(TheTime.Seconds) & "." & CStr(lFraction).PadLeft(m_iDecimalsUnderMinute, "0"c)
            End If
            Dim sFirst As String = If(m_iParts >= 3, CStr(Math.Floor(TheTime.TotalHours)) & ":" & TheTime.Minutes.ToString("00"), CStr(Math.Floor(TheTime.TotalMinutes)))
            If m_bLeadingZero AndAlso sFirst.Split(":"c)(0).Length < 2 Then sFirst = "0" & sFirst
            Return sFirst & ":" & TheTime.Seconds.ToString("00")
        End Function

        Private Sub LED_Enter(ByVal sender As Object, ByVal e As EventArgs)
            m_sEntry = ""
        End Sub

        Private Sub LED_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If Not m_bEnabled OrElse Not m_bAllowUserEntry OrElse Running Then Exit Sub
            Dim iDigit As Integer = GALRARIX.NumberComponents.NumberHandler.DigitOfKey(e.KeyCode)
            If iDigit >= 0 Then
                ' Digits fill the seconds first, then the minutes; past MaxTime the entry starts again.
                Dim sEntry As String = m_sEntry & CStr(iDigit)
                If EntryTime(sEntry) > m_oMaxTime Then sEntry = CStr(iDigit)
                m_sEntry = sEntry
                Time = EntryTime(sEntry)
                Exit Sub
            End If

            m_sEntry = ""
            Select Case e.KeyCode
                Case Keys.Up
                    If Time + TimeSpan.FromSeconds(1) <= m_oMaxTime Then Time = Time + TimeSpan.FromSeconds(1)
                Case Keys.Down
                    If Time >= TimeSpan.FromSeconds(1) Then Time = Time - TimeSpan.FromSeconds(1)
                Case Keys.Delete, Keys.Back
                    Time = TimeSpan.Zero
            End Select
        End Sub

        ''' <summary>
        ''' The typed digits read from the right, two digits for each part, the first part taking the
        ''' rest: 1234 is 12:34 with two parts.
        ''' </summary>
        Private Function EntryTime(ByVal Entry As String) As TimeSpan
            Dim oTime As TimeSpan = TimeSpan.Zero
            Dim lUnit As Long = TimeSpan.TicksPerSecond
            For iPart As Integer = 1 To Math.Max(m_iParts, 1)
                If Entry.Length = 0 Then Exit For
                Dim iTake As Integer = If(iPart = m_iParts, Entry.Length, Math.Min(2, Entry.Length))
                oTime += New TimeSpan(CLng(Entry.Substring(Entry.Length - iTake)) * lUnit)
                Entry = Entry.Substring(0, Entry.Length - iTake)
                lUnit *= 60
            Next
            Return oTime
        End Function
    End Class
End Namespace
