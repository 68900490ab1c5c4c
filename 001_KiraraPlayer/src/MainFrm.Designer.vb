<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainFrm
    Inherits Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New MenuStrip
        Me.FileToolStripMenuItem = New ToolStripMenuItem("File")
        Me.OpenToolStripMenuItem = New ToolStripMenuItem("Open")
        Me.EncodingToolStripMenuItem = New ToolStripMenuItem("Encoding")
        Me.OptionToolStripMenuItem = New ToolStripMenuItem("Option")
        Me.VMR9ToolStripMenuItem = New ToolStripMenuItem("VMR-9")
        Me.KoreanToolStripMenuItem = New ToolStripMenuItem("한국어")
        Me.EnglishToolStripMenuItem = New ToolStripMenuItem("English")
        Me.HelpToolStripMenuItem = New ToolStripMenuItem("Help")
        Me.ShortcutAboutToolStripMenuItem = New ToolStripMenuItem("Shortcut/About")
        Me.DMControl1 = New DMControl
        Me.OpenFileDialog1 = New OpenFileDialog
        Me.NotifyIcon = New NotifyIcon
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.OpenToolStripMenuItem, Me.EncodingToolStripMenuItem})
        Me.OpenToolStripMenuItem.ShortcutKeys = Keys.Control Or Keys.O
        Me.EncodingToolStripMenuItem.ShortcutKeys = Keys.Control Or Keys.E
        Me.OptionToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.VMR9ToolStripMenuItem, Me.KoreanToolStripMenuItem, Me.EnglishToolStripMenuItem})
        Me.VMR9ToolStripMenuItem.Checked = True
        Me.VMR9ToolStripMenuItem.CheckOnClick = True
        Me.KoreanToolStripMenuItem.CheckOnClick = True
        Me.EnglishToolStripMenuItem.CheckOnClick = True
        ' Mono matches a key without modifiers only if it is set before the item is added.
        Me.ShortcutAboutToolStripMenuItem.ShortcutKeys = Keys.F1
        Me.HelpToolStripMenuItem.DropDownItems.Add(Me.ShortcutAboutToolStripMenuItem)
        Me.DMControl1.Dock = DockStyle.Fill
        Me.ClientSize = New Size(640, 480)
        Me.Controls.Add(Me.DMControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Text = "KiraraPlayer"
    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem, OpenToolStripMenuItem, EncodingToolStripMenuItem, OptionToolStripMenuItem, VMR9ToolStripMenuItem, KoreanToolStripMenuItem, EnglishToolStripMenuItem, HelpToolStripMenuItem, ShortcutAboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DMControl1 As DMControl
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Public WithEvents NotifyIcon As NotifyIcon
End Class
