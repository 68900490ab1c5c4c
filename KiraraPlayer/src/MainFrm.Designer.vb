<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainFrm
    Inherits Form

    Private Sub InitializeComponent()
        Me.OpenToolStripMenuItem = New ToolStripMenuItem("Open") With {.ShortcutKeys = Keys.Control Or Keys.O}
        Me.EncodingToolStripMenuItem = New ToolStripMenuItem("Encoding") With {.ShortcutKeys = Keys.Control Or Keys.E}
        Me.VMR9ToolStripMenuItem = New ToolStripMenuItem("VMR-9") With {.Checked = True, .CheckOnClick = True}
        Me.KoreanToolStripMenuItem = New ToolStripMenuItem("한국어") With {.CheckOnClick = True}
        Me.EnglishToolStripMenuItem = New ToolStripMenuItem("English") With {.CheckOnClick = True}
        Me.ShortcutAboutToolStripMenuItem = New ToolStripMenuItem("Shortcut/About") With {.ShortcutKeys = Keys.F1}
        Me.MenuStrip1 = New MenuStrip
        Me.MenuStrip1.Items.AddRange({New ToolStripMenuItem("File", Nothing, Me.OpenToolStripMenuItem, Me.EncodingToolStripMenuItem), New ToolStripMenuItem("Option", Nothing, Me.VMR9ToolStripMenuItem, Me.KoreanToolStripMenuItem, Me.EnglishToolStripMenuItem), New ToolStripMenuItem("Help", Nothing, Me.ShortcutAboutToolStripMenuItem)})
        Me.DMControl1 = New DMControl With {.Dock = DockStyle.Fill}
        Me.NotifyIcon = New NotifyIcon
        Me.ClientSize = New Size(640, 480)
        Me.Controls.Add(Me.DMControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Text = "KiraraPlayer"
    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents OpenToolStripMenuItem, EncodingToolStripMenuItem, VMR9ToolStripMenuItem, KoreanToolStripMenuItem, EnglishToolStripMenuItem, ShortcutAboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DMControl1 As DMControl
    Public WithEvents NotifyIcon As NotifyIcon
End Class
