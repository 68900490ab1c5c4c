<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EncodingFrm
    Inherits Form

    Private Sub InitializeComponent()
        Me.SourceTextBox = New TextBox
        Me.SourceTextBox.SetBounds(80, 12, 300, 20)
        Me.OutputTextBox = New TextBox
        Me.OutputTextBox.SetBounds(80, 42, 300, 20)
        Me.EncodeButton = New Button With {.Text = "Encode"}
        Me.EncodeButton.SetBounds(305, 75, 75, 25)
        Me.ClientSize = New Size(392, 112)
        Me.Controls.AddRange({Me.SourceTextBox, Me.OutputTextBox, Me.EncodeButton, New Label With {.Text = "Source", .Location = New Point(12, 15)}, New Label With {.Text = "Output", .Location = New Point(12, 45)}})
        Me.Text = "Encoding"
    End Sub
    Friend WithEvents SourceTextBox, OutputTextBox As TextBox
    Friend WithEvents EncodeButton As Button
End Class
