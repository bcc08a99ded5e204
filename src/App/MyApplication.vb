Namespace My
    ' The start-up form is frmScoreboard; it shows its own splash (frmSplash), so no SplashScreen
    ' is set here.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Wrestling_Scoreboard_Standard.frmScoreboard
        End Sub
    End Class
End Namespace
