Public Class EncodingFrm
    Public EncProcBool As Boolean

    ' The last settings, kept in the temp folder under the name MainFrm.encset.
    Private ReadOnly Property EncsetPath As String
        Get
            Return Path.Combine(Path.GetTempPath, MainFrm.encset)
        End Get
    End Property

    Private Sub EncodingFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If File.Exists(EncsetPath) Then
            Dim encsetting As XElement = XElement.Load(EncsetPath)
            Me.SourceTextBox.Text = encsetting.<Source>.Value
            Me.OutputTextBox.Text = encsetting.<Output>.Value
        End If
    End Sub

    Private Sub EncodeButton_Click(sender As Object, e As EventArgs) Handles EncodeButton.Click
        Dim encsetting As XElement = <Encoding><Source><%= Me.SourceTextBox.Text %></Source><Output><%= Me.OutputTextBox.Text %></Output></Encoding>
        encsetting.Save(EncsetPath)
        Dim ffmpeg As New Process
        ffmpeg.StartInfo = New ProcessStartInfo("ffmpeg", "-y -i """ & Me.SourceTextBox.Text & """ """ & Me.OutputTextBox.Text & """")
        ffmpeg.StartInfo.UseShellExecute = False
        ffmpeg.EnableRaisingEvents = True
        AddHandler ffmpeg.Exited, Sub() EncProcBool = False
        EncProcBool = True
        ffmpeg.Start()
    End Sub
End Class
