Namespace Wrestling_Scoreboard_Standard
''' <summary>
''' The options dialog: one editor for each option frmScoreboard_Load registers. It shows the
''' values of SBOptions each time it opens; OK writes them back and saves them to the registry,
''' Cancel leaves them as they were.
''' </summary>
Friend Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SaveToRegistry stores under HKCU Software\VB and VBA Program Settings\ followed by this
    ''' name. The text therefore decides which registry key OK writes to, and a different text would
    ''' save the options under a different key.
    ''' </summary>
    Private Const cProgramName As String = "Wrestling Scoreboard Standard"

    ''' <summary>
    ''' There is one editor for each option name, with one dictionary for each kind of option. The
    ''' key is the exact, case-sensitive option name in SBOptions. It is used both to read the value
    ''' when the dialog opens and to write it on OK, so it must be a name the store already has.
    ''' </summary>
    Private ReadOnly m_oKeys As New Dictionary(Of String, GALRARIX.Options.KeySelect)
    Private ReadOnly m_oColors As New Dictionary(Of String, GALRARIX.Options.ColorSelect)
    Private ReadOnly m_oTexts As New Dictionary(Of String, GALRARIX.Options.TextSelect)
    Private ReadOnly m_oTimes As New Dictionary(Of String, GALRARIX.Options.TimeSelect)
    Private ReadOnly m_oSounds As New Dictionary(Of String, GALRARIX.Options.SoundSelect)
    ''' <summary>Text options holding 1 (on) or 0 (off).</summary>
    Private ReadOnly m_oSwitches As New Dictionary(Of String, CheckBox)
    ''' <summary>
    ''' Each of these four editors edits one fixed option: PeriodDirection, DigitType,
    ''' ScoreboardPicture and SelectedThicknes. They go through no dictionary, so each name is
    ''' written out in both frmOptions_VisibleChanged and btnOk_Click and must be spelled exactly
    ''' alike in both.
    ''' </summary>
    Private ReadOnly cdsPeriodDirection As New GALRARIX.Options.ClockDirectionSelect
    Private ReadOnly dtsDigitType As New GALRARIX.Options.DigitTypeSelect
    Private ReadOnly psScoreboardPicture As New GALRARIX.Options.PictureSelect
    Private ReadOnly nsSelectedThickness As New GALRARIX.Options.NumberSelect
    ''' <summary>
    ''' A button with DialogResult set closes a modal dialog with that result when clicked.
    ''' WithEvents lets btnOk_Click write and save the options on the same click.
    ''' </summary>
    Private WithEvents btnOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
    ''' <summary>
    ''' Cancel has no handler, so nothing is written. The next opening reloads every editor from the
    ''' store, which drops the abandoned edits.
    ''' </summary>
    Private ReadOnly btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "Options - Wrestling Scoreboard Standard"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(560, 480)
        ' Enter presses OK and Esc presses Cancel, so both keys take the same paths as the
        ' buttons.
        Me.AcceptButton = btnOk
        Me.CancelButton = btnCancel

        ' The tab control is added to the form before the bottom button strip. WinForms docks the
        ' later-added control first, so the strip takes the bottom edge and the tabs fill what is
        ' left.
        Dim tcOptions As New TabControl With {.Dock = DockStyle.Fill}

        ' Each Add call below puts an editor on the page and records it under the option name
        ' given. These strings are the only link between a page entry and its stored value.
        Dim pnlKeys As FlowLayoutPanel = AddPage(tcOptions, "Keys")
        AddKey(pnlKeys, "StartStopClock", "Start/stop clock")
        AddKey(pnlKeys, "ResetClock", "Reset clock")
        AddKey(pnlKeys, "ResetMatch", "Reset match")
        AddKey(pnlKeys, "HomeScorePlus1", "Home score +1")
        AddKey(pnlKeys, "VisitorScorePlus1", "Visitor score +1")
        AddKey(pnlKeys, "PeriodPlus1", "Period +1")
        AddKey(pnlKeys, "Buzzer", "Buzzer")
        AddKey(pnlKeys, "GameClockSwitch", "Time of day")
        AddKey(pnlKeys, "TimeOut", "Timeout")

        Dim pnlColors As FlowLayoutPanel = AddPage(tcOptions, "Colors")
        AddColor(pnlColors, "FormBackground", "Background")
        AddColor(pnlColors, "NumberBackground", "Number background")
        AddColor(pnlColors, "MatchNumber", "Match and weight")
        AddColor(pnlColors, "ScoresHome", "Home scores")
        AddColor(pnlColors, "ScoresVisitor", "Visitor scores")
        AddColor(pnlColors, "Text", "Text")
        AddColor(pnlColors, "PeriodTime", "Period and clock")
        AddColor(pnlColors, "SelectedElement", "Selected element")

        Dim pnlLabels As FlowLayoutPanel = AddPage(tcOptions, "Labels")
        AddText(pnlLabels, "TeamNameHome", "Home team")
        AddText(pnlLabels, "TeamNameVisitor", "Visitor team")
        AddText(pnlLabels, "PlayerNameHome", "Home wrestler")
        AddText(pnlLabels, "PlayerNameVisitor", "Visitor wrestler")
        AddText(pnlLabels, "Match", "Match")
        AddText(pnlLabels, "Period", "Period")
        AddText(pnlLabels, "Weight", "Weight")

        Dim pnlPeriods As FlowLayoutPanel = AddPage(tcOptions, "Periods")
        ' This builds the names PeriodLength1 to PeriodLength9. For example, Period = 3 gives the
        ' name PeriodLength3 and the label "Period 3"; only Period = 9 gets the suffix " and
        ' above".
        For Period As Integer = 1 To 9
            AddTime(pnlPeriods, "PeriodLength" & Period, "Period " & Period & If(Period = 9, " and above", ""))
        Next
        AddTime(pnlPeriods, "TimeOutLength", "Timeout")
        cdsPeriodDirection.ClockDirectionLabel = "Period clock"
        pnlPeriods.Controls.Add(cdsPeriodDirection)

        Dim pnlDisplay As FlowLayoutPanel = AddPage(tcOptions, "Display")
        dtsDigitType.DigitTypeLabel = "Digits"
        ' Only these three digit styles are offered, whatever else LEDTypeEnum holds.
        dtsDigitType.AllowedDigitTypes = New GALRARIX.LED.LEDTypeEnum() {GALRARIX.LED.LEDTypeEnum.Segments, GALRARIX.LED.LEDTypeEnum.SegmentsThicker, GALRARIX.LED.LEDTypeEnum.Dots59}
        pnlDisplay.Controls.Add(dtsDigitType)
        pnlDisplay.Controls.Add(New Label With {.Text = "Selected element thickness", .AutoSize = True})
        ' Thickness runs from 0 to 3 and is kept in the store as text: it is written with CStr on
        ' OK and read back with Val.
        nsSelectedThickness.Minimum = 0
        nsSelectedThickness.Maximum = 3
        nsSelectedThickness.Height = 24
        pnlDisplay.Controls.Add(nsSelectedThickness)
        ' Switches are text options holding 1 or 0. They are read with Val, so any non-zero number
        ' counts as on.
        AddSwitch(pnlDisplay, "ShowControlScreen", "Show the control screen")
        AddSwitch(pnlDisplay, "SaveWindowState", "Save window size and position")
        AddSwitch(pnlDisplay, "ShowHelpAfterSplash", "Show help at start")
        psScoreboardPicture.PictureLabel = "Scoreboard picture"
        pnlDisplay.Controls.Add(psScoreboardPicture)

        Dim pnlSounds As FlowLayoutPanel = AddPage(tcOptions, "Sounds")
        AddSound(pnlSounds, "EndOfPeriod", "End of period")
        AddSound(pnlSounds, "Buzzer", "Buzzer")
        AddSound(pnlSounds, "EndOfTimeOut", "End of timeout")

        ' A RightToLeft flow puts the first-added control at the right edge, so Cancel sits
        ' rightmost with OK to its left.
        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
        pnlButtons.Controls.Add(btnCancel)
        pnlButtons.Controls.Add(btnOk)

        Me.Controls.Add(tcOptions)
        Me.Controls.Add(pnlButtons)
    End Sub

    ''' <summary>
    ''' Each page holds one top-down column that does not wrap. AutoScroll gives the page a scroll
    ''' bar when its editors are taller than the page.
    ''' </summary>
    Private Function AddPage(ByVal tcOptions As TabControl, ByVal Title As String) As FlowLayoutPanel
        Dim tpPage As New TabPage(Title)
        Dim pnlPage As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
        tpPage.Controls.Add(pnlPage)
        tcOptions.TabPages.Add(tpPage)
        Return pnlPage
    End Function

    ''' <summary>
    ''' Besides recording the editor, this hooks its KeyCodeChanging event so that each proposed key
    ''' is checked against the store's disallowed keys.
    ''' </summary>
    Private Sub AddKey(ByVal pnlPage As FlowLayoutPanel, ByVal Name As String, ByVal Label As String)
        Dim ksKey As New GALRARIX.Options.KeySelect With {.KeyLabel = Label, .KeyName = Name, .LabelWidth = 160}
        ' Assignment replaces an earlier editor under the same name. A name added twice leaves the
        ' first editor on the page, but that editor is never read or written.
        m_oKeys(Name) = ksKey
        AddHandler ksKey.KeyCodeChanging, AddressOf KeySelect_KeyCodeChanging
        pnlPage.Controls.Add(ksKey)
    End Sub

    ''' <summary>A key the store disallows is refused; the box keeps waiting for another.</summary>
    Private Sub KeySelect_KeyCodeChanging(ByVal sender As GALRARIX.Options.KeySelect, ByVal NewKeyCode As Keys, ByRef Cancel As Boolean)
        ' Cancel becomes True only for keys in the store's disallowed set; any other key is
        ' accepted.
        Cancel = SBOptions.KeyDisallowed(NewKeyCode)
    End Sub

    Private Sub AddColor(ByVal pnlPage As FlowLayoutPanel, ByVal Name As String, ByVal Label As String)
        Dim csColor As New GALRARIX.Options.ColorSelect With {.ColorLabel = Label, .Width = 200}
        m_oColors(Name) = csColor
        pnlPage.Controls.Add(csColor)
    End Sub

    Private Sub AddText(ByVal pnlPage As FlowLayoutPanel, ByVal Name As String, ByVal Label As String)
        Dim tsText As New GALRARIX.Options.TextSelect With {.TextLabel = Label, .LabelWidth = 140, .BoxWidth = 200}
        m_oTexts(Name) = tsText
        pnlPage.Controls.Add(tsText)
    End Sub

    Private Sub AddTime(ByVal pnlPage As FlowLayoutPanel, ByVal Name As String, ByVal Label As String)
        ' This sets the editor's limits to no hours and at most 99 minutes 59 seconds.
        Dim tsTime As New GALRARIX.Options.TimeSelect With {.TimeLabel = Label, .LabelWidth = 140, .MaxHours = 0, .MaxMinutes = 99, .MaxSeconds = 59}
        m_oTimes(Name) = tsTime
        pnlPage.Controls.Add(tsTime)
    End Sub

    Private Sub AddSound(ByVal pnlPage As FlowLayoutPanel, ByVal Name As String, ByVal Label As String)
        Dim ssSound As New GALRARIX.Options.SoundSelect With {.SoundLabel = Label}
        m_oSounds(Name) = ssSound
        pnlPage.Controls.Add(ssSound)
    End Sub

    Private Sub AddSwitch(ByVal pnlPage As FlowLayoutPanel, ByVal Name As String, ByVal Label As String)
        Dim chkSwitch As New CheckBox With {.Text = Label, .AutoSize = True}
        m_oSwitches(Name) = chkSwitch
        pnlPage.Controls.Add(chkSwitch)
    End Sub

    ''' <summary>Every opening starts from the options as they stand.</summary>
    Private Sub frmOptions_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires when the dialog hides after OK or Cancel. Only the change to
        ' visible reloads, so each opening starts from the store's current values.
        If Not Me.Visible Then Exit Sub

        For Each Entry As KeyValuePair(Of String, GALRARIX.Options.KeySelect) In m_oKeys
            ' Each read indexes the store directly. An option name recorded here but never added
            ' to SBOptions therefore throws KeyNotFoundException when the dialog opens.
            Entry.Value.KeyCode = SBOptions.Key(Entry.Key)
        Next
        For Each Entry As KeyValuePair(Of String, GALRARIX.Options.ColorSelect) In m_oColors
            Entry.Value.SelectedColor = SBOptions.Color(Entry.Key)
        Next
        For Each Entry As KeyValuePair(Of String, GALRARIX.Options.TextSelect) In m_oTexts
            Entry.Value.Text = SBOptions.Text(Entry.Key)
        Next
        For Each Entry As KeyValuePair(Of String, GALRARIX.Options.TimeSelect) In m_oTimes
            Entry.Value.Time = SBOptions.Time(Entry.Key)
        Next
        For Each Entry As KeyValuePair(Of String, GALRARIX.Options.SoundSelect) In m_oSounds
            Entry.Value.Sound = SBOptions.Sound(Entry.Key)
        Next
        For Each Entry As KeyValuePair(Of String, CheckBox) In m_oSwitches
            ' Val reads the leading number and gives 0 for non-numeric text. So "1" and "2" tick
            ' the box, while "0" and "abc" leave it clear.
            Entry.Value.Checked = (Val(SBOptions.Text(Entry.Key)) <> 0)
        Next
        cdsPeriodDirection.ClockDirectionSetting = SBOptions.ClockDirection("PeriodDirection")
        dtsDigitType.DigitTypeSetting = SBOptions.DigitType("DigitType")
        psScoreboardPicture.Picture = SBOptions.Picture("ScoreboardPicture")
        ' Val turns the stored text into a number for the editor; text that is not a number gives
        ' 0.
        nsSelectedThickness.Value = Val(SBOptions.Text("SelectedThicknes"))
    End Sub

    ''' <summary>
    ''' The store has setters for text only; the other kinds take their new value through their
    ''' Add method, which sets the named option.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The order of these loops does not matter, because each kind has its own dictionary in
        ' the store. Nothing reaches the registry until SaveToRegistry at the end.
        For Each Entry As KeyValuePair(Of String, GALRARIX.Options.KeySelect) In m_oKeys
            SBOptions.KeyAdd(Entry.Key, Entry.Value.KeyCode)
        Next
        For Each Entry As KeyValuePair(Of String, GALRARIX.Options.ColorSelect) In m_oColors
            SBOptions.ColorAdd(Entry.Key, Entry.Value.SelectedColor)
        Next
        For Each Entry As KeyValuePair(Of String, GALRARIX.Options.TextSelect) In m_oTexts
            SBOptions.Text(Entry.Key) = Entry.Value.Text
        Next
        For Each Entry As KeyValuePair(Of String, GALRARIX.Options.TimeSelect) In m_oTimes
            SBOptions.TimeAdd(Entry.Key, Entry.Value.Time)
        Next
        For Each Entry As KeyValuePair(Of String, GALRARIX.Options.SoundSelect) In m_oSounds
            SBOptions.SoundAdd(Entry.Key, Entry.Value.Sound)
        Next
        For Each Entry As KeyValuePair(Of String, CheckBox) In m_oSwitches
            ' This writes exactly "1" or "0", which both SaveWindowState in modMain and the
            ' opening code above read with Val.
            SBOptions.Text(Entry.Key) = If(Entry.Value.Checked, "1", "0")
        Next
        SBOptions.ClockDirectionAdd("PeriodDirection", cdsPeriodDirection.ClockDirectionSetting)
        SBOptions.DigitTypeAdd("DigitType", dtsDigitType.DigitTypeSetting)
        SBOptions.PictureAdd("ScoreboardPicture", psScoreboardPicture.Picture)
        ' CStr turns the editor's value into text (for example, 2 becomes "2"), which Val reads
        ' back at the next opening.
        SBOptions.Text("SelectedThicknes") = CStr(nsSelectedThickness.Value)

        ' SaveToRegistry writes every option the store holds, not only those on this dialog, and
        ' creates the registry key on the first save.
        SBOptions.SaveToRegistry(cProgramName)
    End Sub
End Class
End Namespace
