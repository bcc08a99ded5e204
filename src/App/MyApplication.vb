Namespace My
    ' The start-up form is frmScoreboard; it shows its own splash (frmSplash), so no SplashScreen
    ' is set here.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Wrestling_Scoreboard_Standard.frmScoreboard
            ' Under Mono a docked screen control takes its font-scaled size only at the next
            ' layout; laying both windows out now lets their Load record the proportions that
            ' later stretching starts from.
            Me.MainForm.PerformLayout()
            Global.Wrestling_Scoreboard_Standard.frmController.PerformLayout()
        End Sub
    End Class
End Namespace
