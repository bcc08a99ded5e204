Namespace Wrestling_Scoreboard_Standard
''' <summary>
''' The program's globals: its options (stored under the v2 registry key that the v3 upgrade
''' reads) and its licence object.
''' </summary>
Friend Module modMain
    Friend SBOptions As New GALRARIX.Options.OptionStore

    Friend MyReg As New GALRARIX.Registration.RegMain("Wrestling Scoreboard Standard")

    ''' <summary>
    ''' Window size and position are saved and restored when the SaveWindowState text is any
    ''' non-zero number.
    ''' </summary>
    Friend Function SaveWindowState() As Boolean
        Return Val(SBOptions.Text("SaveWindowState")) <> 0
    End Function
End Module
End Namespace
