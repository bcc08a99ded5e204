' Provides the operator's control panel for the wrestling scoreboard. Almost every handler
' forwards to the ScoreboardControl on the default frmScoreboard instance, which holds the scores,
' period, clocks and buzzer; this control keeps only layout state. Keys pressed on most child
' controls go through one KeyDown handler and on to the scoreboard, except that Left and Right are
' held back while a text or time field has focus. Load records the layout proportions and sets up
' auto-sized label groups, and each later resize re-stretches the controls and refreshes those
' fonts. Entering a display element highlights it, while entering a button or nudMatch or
' nudWeight clears the highlight.
Namespace Wrestling_Scoreboard_Standard
Friend Class ucScoreboardController

    ''' <summary>
    ''' Stays Nothing until Load runs, and SizeChanged checks this so it does no resizing before the
    ''' proportions have been recorded.
    ''' </summary>
    Dim m_oStretch As GALRARIX.Stretch.Stretch
    ''' <summary>
    ''' Created with the control and wrapped around each StretchProps call in SizeChanged.
    ''' </summary>
    Dim m_oCover As New GALRARIX.Common.RedrawCover(Me)
    ''' <summary>
    ''' These four are all assigned together in Load, after m_oStretch, so SizeChanged checks only
    ''' the first before it refreshes all four.
    ''' </summary>
    Dim tasMatchNumberWeight As GALRARIX.Common.TextAutoSize
    Dim tasPeriod As GALRARIX.Common.TextAutoSize
    Dim tasPlayerNames As GALRARIX.Common.TextAutoSize
    Dim tasTeamNames As GALRARIX.Common.TextAutoSize


#Region "Events"
    Private Sub btnScoreHomePlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScoreHomePlus1.Click

        My.Forms.frmScoreboard.ScoreboardControl.ScorePlayerHomePlus1()

    End Sub

    Private Sub btnScoreVisitorPlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScoreVisitorPlus1.Click

        My.Forms.frmScoreboard.ScoreboardControl.ScorePlayerVisitorPlus1()

    End Sub

    Private Sub btnPeriodPlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPeriodPlus1.Click

        My.Forms.frmScoreboard.ScoreboardControl.PeriodPlus1()

    End Sub

    Private Sub btnPeriodMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPeriodMinus1.Click

        My.Forms.frmScoreboard.ScoreboardControl.PeriodMinus1()

    End Sub

    Private Sub btnPeriodClockReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPeriodClockReset.Click

        My.Forms.frmScoreboard.ScoreboardControl.PeriodClockReset()

    End Sub

    Private Sub btnPeriodClockStartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPeriodClockStartStop.Click

        My.Forms.frmScoreboard.ScoreboardControl.PeriodClockStartStop()

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        My.Forms.frmScoreboard.ScoreboardControl.ShowHelp()

    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click

        My.Forms.frmScoreboard.ScoreboardControl.ShowOptions()

    End Sub

    Private Sub btnResetMatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetMatch.Click

        My.Forms.frmScoreboard.ScoreboardControl.ResetMatch()

    End Sub

    Private Sub btnTeamScorePlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTeamScoreHomePlus1.Click

        ' Value is text, so it is parsed, stepped by one and written back as a string; a
        ' cleared Value is Nothing, which CDbl reads as 0; the handler keeps the result within its range.
        My.Forms.frmScoreboard.ScoreboardControl.hTeamScoreH.Value = CStr(CDbl(My.Forms.frmScoreboard.ScoreboardControl.hTeamScoreH.Value) + 1)

    End Sub

    Private Sub btnTeamScoreMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTeamScoreHomeMinus1.Click

        ' Same parse-and-step as the plus button, in the other direction: a Value of "3" becomes
        ' 3.0, then 2, and is written back as "2".
        My.Forms.frmScoreboard.ScoreboardControl.hTeamScoreH.Value = CStr(CDbl(My.Forms.frmScoreboard.ScoreboardControl.hTeamScoreH.Value) - 1)

    End Sub

    Private Sub btnTeamScoreVisitorPlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTeamScoreVisitorPlus1.Click

        My.Forms.frmScoreboard.ScoreboardControl.hTeamScoreV.Value = CStr(CDbl(My.Forms.frmScoreboard.ScoreboardControl.hTeamScoreV.Value) + 1)

    End Sub

    Private Sub btnTeamScoreVisitorMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTeamScoreVisitorMinus1.Click

        My.Forms.frmScoreboard.ScoreboardControl.hTeamScoreV.Value = CStr(CDbl(My.Forms.frmScoreboard.ScoreboardControl.hTeamScoreV.Value) - 1)

    End Sub

    ''' <summary>
    ''' Many controls share this handler, so a shortcut key reaches the scoreboard whichever of them
    ''' has focus. The sender is passed on unchanged.
    ''' </summary>
    Friend Sub ucScoreboardController_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, lednMatchNumber.KeyDown, lednWeight.KeyDown, lednTeamScoreVisitor.KeyDown, lednTeamScoreHome.KeyDown, lednPeriod.KeyDown, lednPlayerScoreVisitor.KeyDown, lednPlayerScoreHome.KeyDown, ledtPeriodTime.KeyDown, tsPeriodTime.KeyDown, btnScoreHomePlus1.KeyDown, btnScoreVisitorPlus1.KeyDown, btnPeriodPlus1.KeyDown, btnPeriodMinus1.KeyDown, btnPeriodClockReset.KeyDown, btnPeriodClockStartStop.KeyDown, btnResetMatch.KeyDown, btnTeamScoreHomeMinus1.KeyDown, btnTeamScoreHomePlus1.KeyDown, btnTeamScoreVisitorMinus1.KeyDown, btnTeamScoreVisitorPlus1.KeyDown, btnPeriodTimeSet.KeyDown, btnScoreHomeMinus1.KeyDown, btnScoreVisitorMinus1.KeyDown, btnExit.KeyDown, btnGameClock.KeyDown, btnTimeOut.KeyDown, btnBuzzer.KeyDown, btnOptions.KeyDown, btnHelp.KeyDown, btnSetMatch.KeyDown, btnSetWeight.KeyDown

        ' Only Left and Right are filtered here. Up, Down and every other key are always
        ' forwarded.
        Select Case e.KeyCode

            Case Keys.Left, Keys.Right
                ' Returning before the forward leaves the key with the focused text or time field
                ' for its own editing, and the scoreboard never sees it.
                If Me.ActiveControlIsInputField Then Return

        End Select

        ' The scoreboard's own key handler decides what the key does, so shortcuts behave the same
        ' on this panel and on the scoreboard.
        My.Forms.frmScoreboard.ScoreboardControl.ucScoreboard_KeyDown(sender, e)


    End Sub
#End Region


#Region "Private Helper Methods"
    ''' <summary>
    ''' Returns True only when ActiveControl is a TextBox or a TimeSelect. For any other control, or
    ''' for Nothing, it returns False.
    ''' </summary>
    Private Function ActiveControlIsInputField() As Boolean

        Dim currentControl As Object = Me.ActiveControl

        If TypeOf currentControl Is TextBox Then
            Return True
        ElseIf TypeOf currentControl Is GALRARIX.Options.TimeSelect Then
            Return True
        Else
            Return False
        End If

    End Function
#End Region


    ''' <summary>
    ''' Order matters: RecordProps must capture the designed layout before any resize. The label
    ''' groups passed to TextAutoSize are the ones that SizeChanged refreshes later.
    ''' </summary>
    Private Sub ucScoreboardController_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'for resizing signage
        'record proportional positions of elements
        m_oStretch = New GALRARIX.Stretch.Stretch(Me, Nothing)
        ' Captures each child's proportional position at its current size; later StretchProps
        ' calls scale from these records.
        m_oStretch.RecordProps()

        'set up text auto shrink
        'Group text box: width
        Me.tasMatchNumberWeight = New GALRARIX.Common.TextAutoSize(False, Me.lblMatchNumber, Me.lblWeight)

        'Only 1 text box
        Me.tasPeriod = New GALRARIX.Common.TextAutoSize(False, Me.lblPeriod)

        'Group text box: width
        Me.tasPlayerNames = New GALRARIX.Common.TextAutoSize(False, Me.lblPlayerNameHome, Me.lblPlayerNameVisitor)

        'Group text box: width
        Me.tasTeamNames = New GALRARIX.Common.TextAutoSize(False, Me.lblTeamNameHome, Me.lblTeamNameVisitor)


    End Sub

    Private Sub lednPlayerScoreVisitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lednPlayerScoreVisitor.Load
    End Sub

    ''' <summary>
    ''' SizeChanged can fire before Load, so each step here is guarded by a Nothing check on the
    ''' objects that Load creates.
    ''' </summary>
    Private Sub ucScoreboardController_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged


        If Not IsNothing(m_oStretch) Then
            ' Cover is raised before the children are moved and dropped afterwards, with
            ' StretchProps running in between.
            m_oCover.Cover()
            m_oStretch.StretchProps(Nothing)
            m_oCover.Uncover()

            ' Runs after StretchProps, so it works against the children at their stretched
            ' positions and sizes.
            Me.MyHighlight.SelectedElement(Nothing, False)

            'refresh text: auto resize
            If Not IsNothing(tasMatchNumberWeight) Then
                ' Fonts are refreshed after the stretch, so they are fitted to the labels' new
                ' sizes.
                tasMatchNumberWeight.RefreshFont()
                tasPeriod.RefreshFont()
                tasPlayerNames.RefreshFont()
                tasTeamNames.RefreshFont()
            End If
        End If


    End Sub

    ''' <summary>
    ''' The typed time in tsPeriodTime goes to the scoreboard only when Set is pressed, so editing
    ''' the field alone changes nothing on the board.
    ''' </summary>
    Private Sub btnPeriodTimeSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPeriodTimeSet.Click

        My.Forms.frmScoreboard.ScoreboardControl.hPeriodTime.Time = Me.tsPeriodTime.Time

    End Sub

    Private Sub btnScoreHomeMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScoreHomeMinus1.Click

        ' Same parse-and-step as the team scores; the handler keeps a score of 0 at 0.
        My.Forms.frmScoreboard.ScoreboardControl.hPlayerScoreH.Value = CStr(CDbl(My.Forms.frmScoreboard.ScoreboardControl.hPlayerScoreH.Value) - 1)

    End Sub

    Private Sub btnScoreVisitorMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScoreVisitorMinus1.Click

        ' Uses the same parse-and-step as the other score buttons: "5" becomes "4".
        My.Forms.frmScoreboard.ScoreboardControl.hPlayerScoreV.Value = CStr(CDbl(My.Forms.frmScoreboard.ScoreboardControl.hPlayerScoreV.Value) - 1)

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Closes the scoreboard form itself, not just this panel.
        My.Forms.frmScoreboard.Close()
    End Sub

    'controls highlight boxes and cursor arrow keys
    Private Sub HighlightNothing_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    nudMatch.Enter, nudWeight.Enter, _
    btnScoreHomePlus1.Enter, btnScoreVisitorPlus1.Enter, btnPeriodPlus1.Enter, btnPeriodMinus1.Enter, _
         btnPeriodClockReset.Enter, btnPeriodClockStartStop.Enter, btnResetMatch.Enter, btnTeamScoreHomeMinus1.Enter, _
         btnTeamScoreHomePlus1.Enter, btnTeamScoreVisitorMinus1.Enter, btnTeamScoreVisitorPlus1.Enter, tsPeriodTime.Enter, btnPeriodTimeSet.Enter, _
         btnScoreHomeMinus1.Enter, btnScoreVisitorMinus1.Enter, btnExit.Enter, btnGameClock.Enter, btnTimeOut.Enter, btnBuzzer.Enter, btnOptions.Enter, btnHelp.Enter, btnSetMatch.Enter, btnSetWeight.Enter

        ' Focus on a button or on nudMatch or nudWeight means no display element is being edited,
        ' so the highlight is cleared.
        Me.MyHighlight.SelectNothing()

    End Sub

    Private Sub HighlightElement_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lednMatchNumber.Enter, lednWeight.Enter, lednTeamScoreVisitor.Enter, lednTeamScoreHome.Enter, _
    lednPeriod.Enter, lednPlayerScoreVisitor.Enter, lednPlayerScoreHome.Enter, ledtPeriodTime.Enter

        ' Only the display elements listed above use this handler, so the cast to Control always
        ' applies to one of them. False is passed as the second argument.
        Me.MyHighlight.SelectedElement(CType(sender, Control), False)

    End Sub

    ''' <summary>
    ''' Buttons normally treat arrow keys as focus navigation and never raise KeyDown for them.
    ''' Marking the keys as input keys lets them reach the shared KeyDown handler.
    ''' </summary>
    Private Sub ArrowKeys_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown, btnSetMatch.PreviewKeyDown, btnSetWeight.PreviewKeyDown, btnScoreHomePlus1.PreviewKeyDown, btnScoreVisitorPlus1.PreviewKeyDown, btnPeriodPlus1.PreviewKeyDown, btnPeriodMinus1.PreviewKeyDown, btnPeriodClockReset.PreviewKeyDown, btnPeriodClockStartStop.PreviewKeyDown, btnResetMatch.PreviewKeyDown, btnTeamScoreHomeMinus1.PreviewKeyDown, btnTeamScoreHomePlus1.PreviewKeyDown, btnTeamScoreVisitorMinus1.PreviewKeyDown, btnTeamScoreVisitorPlus1.PreviewKeyDown, btnPeriodTimeSet.PreviewKeyDown, btnScoreHomeMinus1.PreviewKeyDown, btnScoreVisitorMinus1.PreviewKeyDown, btnExit.PreviewKeyDown, btnGameClock.PreviewKeyDown, btnTimeOut.PreviewKeyDown, btnBuzzer.PreviewKeyDown, btnOptions.PreviewKeyDown, btnHelp.PreviewKeyDown
        ' All four arrows are marked here, though the KeyDown handler only filters Left and Right.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.IsInputKey = True
        End If
    End Sub

    Private Sub btnGameClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGameClock.Click

        My.Forms.frmScoreboard.ScoreboardControl.GameClockSwitch()

    End Sub

    Private Sub btnTimeOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeOut.Click

        My.Forms.frmScoreboard.ScoreboardControl.TimeOutPressed()

    End Sub

    ''' <summary>
    ''' The buzzer is tied to MouseDown and MouseUp rather than Click, so it sounds for as long as
    ''' the button is held.
    ''' </summary>
    Private Sub btnBuzzer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBuzzer.MouseDown
        My.Forms.frmScoreboard.ScoreboardControl.BuzzerStart()
    End Sub
    Private Sub btnBuzzer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBuzzer.MouseUp
        My.Forms.frmScoreboard.ScoreboardControl.BuzzerStop()
    End Sub


    Private Sub btnSetMatch_Click(sender As System.Object, e As System.EventArgs) Handles btnSetMatch.Click

        ' The scoreboard's Value is text, so the number from nudMatch is converted with CStr
        ' before it is assigned; nothing reaches the board until Set is pressed.
        My.Forms.frmScoreboard.ScoreboardControl.hMatchNumber.Value = CStr(Me.nudMatch.Value)

    End Sub

    Private Sub btnSetWeight_Click(sender As System.Object, e As System.EventArgs) Handles btnSetWeight.Click

        ' Same conversion as the match number: the value from nudWeight is assigned only when
        ' btnSetWeight is clicked.
        My.Forms.frmScoreboard.ScoreboardControl.hWeight.Value = CStr(Me.nudWeight.Value)

    End Sub

End Class
End Namespace
