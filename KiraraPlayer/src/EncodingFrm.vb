''' <summary>
''' Saves the source and output paths to an XML settings file in the temp folder and runs ffmpeg to
''' convert the source into the output. Load reads both paths back from that file. EncProcBool is
''' true from just before ffmpeg starts until its process exits.
''' </summary>
Public Class EncodingFrm
    Public EncProcBool As Boolean

    ' The last settings, kept in the temp folder under the name MainFrm.encset.
    Private Function EncsetPath() As String
        Return Path.Combine(Path.GetTempPath, MainFrm.encset)
    End Function

    Private Sub EncodingFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If File.Exists(EncsetPath) Then
            Dim encsetting As XElement = XElement.Load(EncsetPath)
            Me.SourceTextBox.Text = encsetting.<Source>.Value
            Me.OutputTextBox.Text = encsetting.<Output>.Value
        End If
    End Sub

    Private Sub EncodeButton_Click(sender As Object, e As EventArgs) Handles EncodeButton.Click
        Call <Encoding><Source><%= Me.SourceTextBox.Text %></Source><Output><%= Me.OutputTextBox.Text %></Output></Encoding>.Save(EncsetPath)
        Dim ffmpeg As New Process With {.EnableRaisingEvents = True, .StartInfo = New ProcessStartInfo("ffmpeg", "-y -i """ & Me.SourceTextBox.Text & """ """ & Me.OutputTextBox.Text & """")}
        AddHandler ffmpeg.Exited, Sub() EncProcBool = False
        ' The flag is set before Start, so a process that exits at once cannot clear it before it
        ' is set.
        EncProcBool = True
        ffmpeg.Start()
    End Sub
End Class
