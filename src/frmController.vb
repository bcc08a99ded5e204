' Runs a second, controller window that shares keyboard handling and closing with the scoreboard
' form. It saves its position under its own window name. The position is restored on load only
' when window-state saving is enabled, and it is saved when the form closes. Every key except F11
' is forwarded to the scoreboard's key handlers, so the shortcuts work from either window. Closing
' this window goes through the scoreboard's confirmation prompt.
Namespace Wrestling_Scoreboard_Standard
Friend Class frmController
    Private m_oWindowState As GALRARIX.Common.WindowState  'save position of window when closing the program

    Private Const cWindowName As String = "Control"

    Private Sub frmController_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Not m_oWindowState Is Nothing Then m_oWindowState.Save()
    End Sub


    Private Sub frmController_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A "No" answer sets e.Cancel, which keeps this window open. A "Yes" answer exits the
        ' whole application, which closes this window again with ApplicationExitCall and no second
        ' prompt.
        frmScoreboard.CloseScoreboard(e)
        ' Mono's Application.Exit closes this form without raising FormClosed, so the state is saved here.
        If e.CloseReason = CloseReason.ApplicationExitCall AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then frmController_FormClosed(sender, Nothing)
    End Sub

    Private Sub frmController_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F11 'flip fullscreen
                m_oWindowState.FlipFullScreen()
                ' F11 is handled here rather than forwarded, so it toggles this window and clears
                ' the highlighted element. It does not toggle the scoreboard window.
                ScoreboardController.MyHighlight.SelectedElement(Nothing, False)
            Case Else
                Wrestling_Scoreboard_Standard.frmScoreboard.frmScoreboard_KeyDown(sender, e)
        End Select
    End Sub

    Private Sub frmController_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Wrestling_Scoreboard_Standard.frmScoreboard.frmScoreboard_KeyUp(sender, e)
    End Sub

    Private Sub frmController_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_oWindowState = New GALRARIX.Common.WindowState("Wrestling Scoreboard Standard", cWindowName, Me)

        If SaveWindowState() Then m_oWindowState.Load()

    End Sub
End Class
End Namespace
