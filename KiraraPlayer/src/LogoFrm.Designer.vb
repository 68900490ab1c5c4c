<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogoFrm
    Inherits Form

    ' The logo's art is missing: the window is a blank placeholder.
    Private Sub InitializeComponent()
        Me.Timer1 = New Timer With {.Interval = 2000, .Enabled = True}
        Me.BackColor = Color.White
        Me.ClientSize = New Size(320, 160)
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.TopMost = True
    End Sub
    Friend WithEvents Timer1 As Timer
End Class
