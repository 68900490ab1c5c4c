<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EncodingFrm
    Inherits Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SourceLabel = New Label
        Me.SourceTextBox = New TextBox
        Me.OutputLabel = New Label
        Me.OutputTextBox = New TextBox
        Me.EncodeButton = New Button
        Me.SourceLabel.SetBounds(12, 15, 60, 20)
        Me.SourceLabel.Text = "Source"
        Me.SourceTextBox.SetBounds(80, 12, 300, 20)
        Me.OutputLabel.SetBounds(12, 45, 60, 20)
        Me.OutputLabel.Text = "Output"
        Me.OutputTextBox.SetBounds(80, 42, 300, 20)
        Me.EncodeButton.SetBounds(305, 75, 75, 25)
        Me.EncodeButton.Text = "Encode"
        Me.ClientSize = New Size(392, 112)
        Me.Controls.AddRange(New Control() {Me.SourceLabel, Me.SourceTextBox, Me.OutputLabel, Me.OutputTextBox, Me.EncodeButton})
        Me.Text = "Encoding"
    End Sub
    Friend WithEvents SourceLabel, OutputLabel As Label
    Friend WithEvents SourceTextBox, OutputTextBox As TextBox
    Friend WithEvents EncodeButton As Button
End Class
