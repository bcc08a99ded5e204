Namespace Wrestling_Scoreboard_Standard
''' <summary>
''' Shown over the screens at start. It closes on a click or a key, or by itself after a short
''' time. Its Icon is the program's icon, which the help window uses too.
''' </summary>
Friend Class frmSplash
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' At 4000 ms, the splash closes itself four seconds after it first appears, since the timer
    ''' starts only in the Shown handler.
    ''' </summary>
    Private WithEvents tmrClose As New System.Windows.Forms.Timer With {.Interval = 4000}

    Public Sub New()
        ' This takes the icon from frmScoreboard's resources, where it is stored under the form's
        ' own $this.Icon entry.
        Me.Icon = CType(New System.ComponentModel.ComponentResourceManager(GetType(frmScoreboard)).GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Text = "Wrestling Scoreboard Standard"
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(420, 180)
        Me.BackColor = Color.FromArgb(64, 64, 64)
        ' KeyPreview lets the form's KeyDown see key presses first, so any key closes the splash
        ' through Splash_Click.
        Me.KeyPreview = True

        Dim lblTitle As New Label With {.Text = "Wrestling Scoreboard Standard", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .ForeColor = Color.Yellow, .Font = New Font("Microsoft Sans Serif", 18, FontStyle.Bold)}
        Dim lblClick As New Label With {.Text = "Click to continue", .Dock = DockStyle.Bottom, .Height = 30, .TextAlign = ContentAlignment.MiddleCenter, .ForeColor = Color.White}
        ' The two labels cover the whole form, so their clicks are wired to the same handler as
        ' the form's own Click.
        AddHandler lblTitle.Click, AddressOf Splash_Click
        AddHandler lblClick.Click, AddressOf Splash_Click
        Me.Controls.Add(lblTitle)
        Me.Controls.Add(lblClick)
    End Sub

    Private Sub frmSplash_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        tmrClose.Start()
    End Sub

    Private Sub Splash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, Me.KeyDown
        Me.Close()
    End Sub

    Private Sub tmrClose_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrClose.Tick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stopping the timer keeps a pending Tick from calling Close again once the form has closed.
    ''' </summary>
    Private Sub frmSplash_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        tmrClose.Stop()
    End Sub
End Class
End Namespace
