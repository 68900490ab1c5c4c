<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogoFrm
    Inherits Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Timer1 = New Timer
        Me.Timer1.Interval = 2000
        Me.Timer1.Enabled = True
        ' The logo's art is missing: the window is a blank placeholder.
        Me.ClientSize = New Size(320, 160)
        Me.FormBorderStyle = FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.TopMost = True
    End Sub
    Friend WithEvents Timer1 As Timer
End Class
