Namespace Wrestling_Scoreboard_Standard
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmController
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmController))
        Me.ScoreboardController = New Wrestling_Scoreboard_Standard.ucScoreboardController
        Me.SuspendLayout()
        '
        'ScoreboardController
        '
        Me.ScoreboardController.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ScoreboardController.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScoreboardController.Location = New System.Drawing.Point(0, 0)
        Me.ScoreboardController.Name = "ScoreboardController"
        Me.ScoreboardController.Size = New System.Drawing.Size(952, 532)
        Me.ScoreboardController.TabIndex = 1
        '
        'frmController
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 532)
        Me.Controls.Add(Me.ScoreboardController)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmController"
        Me.Text = "Control Screen - Wrestling Scoreboard Standard"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ScoreboardController As Wrestling_Scoreboard_Standard.ucScoreboardController

End Class
End Namespace
