Public Class AboutFrm

    Private Sub AboutFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Korean wins if both items are checked; if neither is, title, font and text box
        ' visibility keep their resource values.
        If MainFrm.KoreanToolStripMenuItem.Checked = True Then
            Me.Text = "단축키/프로그램 정보"
            Me.AboutFrmPanel.Font = New Font("굴림", 9)
            Me.TabPage1.Text = "단축키"
            Me.TabPage2.Text = "프로그램 정보"
            Me.KorTextBox.Visible = True
            Me.EngTextBox.Visible = False
        ElseIf MainFrm.EnglishToolStripMenuItem.Checked = True Then
            Me.Text = "Shortcut/About"
            Me.AboutFrmPanel.Font = New Font("Tahoma", 9)
            Me.TabPage1.Text = "Shortcut"
            Me.TabPage2.Text = "About"
            Me.KorTextBox.Visible = False
            Me.EngTextBox.Visible = True
        End If
        Me.TextBox1.SelectionStart = 0
        Me.CopyrightLabel.Text = My.Application.Info.Copyright
    End Sub
End Class
