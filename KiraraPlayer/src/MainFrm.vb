''' <summary>
''' Plays a chosen video through a DirectShow filter graph drawn into DMControl1, using the VMR-9 or
''' VMR-7 renderer as the VMR9 menu item is checked, and keeps the native frame size in VideoWidth
''' and VideoHeight. It also opens the encoding and about windows and, on minimizing, hides itself
''' and the encoding window to the tray. The application sets encset at startup, and the encoding
''' window reads it.
''' </summary>
Public Class MainFrm
    Public encset As String
    Public VideoWidth, VideoHeight As Integer
    Public VMRWindowlessControl9 As IVMRWindowlessControl9
    Public VMRWindowlessControl As IVMRWindowlessControl
    Private Graph As IGraphBuilder

    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        Using dialog As New OpenFileDialog
            If dialog.ShowDialog(Me) = DialogResult.OK Then OpenVideo(dialog.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Each open builds a new graph and clears both renderer fields, so only the renderer in use is
    ''' non-null. That renderer is added and given the clipping window before RenderFile, so the
    ''' file is rendered to it.
    ''' </summary>
    Friend Sub OpenVideo(file As String)
        VMRWindowlessControl9 = Nothing
        VMRWindowlessControl = Nothing
        Graph = New FilterGraph
        If Me.VMR9ToolStripMenuItem.Checked Then
            VMRWindowlessControl9 = New VideoMixingRenderer9
            Graph.AddFilter(VMRWindowlessControl9, "VMR-9")
            VMRWindowlessControl9.SetVideoClippingWindow(Me.DMControl1.Handle)
            Graph.RenderFile(file, Nothing)
            VMRWindowlessControl9.GetNativeVideoSize(VideoWidth, VideoHeight, 0, 0)
        Else
            VMRWindowlessControl = New VideoMixingRenderer
            Graph.AddFilter(VMRWindowlessControl, "VMR-7")
            VMRWindowlessControl.SetVideoClippingWindow(Me.DMControl1.Handle)
            Graph.RenderFile(file, Nothing)
            VMRWindowlessControl.GetNativeVideoSize(VideoWidth, VideoHeight, 0, 0)
        End If
        CType(Graph, IMediaControl).Run()
    End Sub

    Private Sub EncodingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EncodingToolStripMenuItem.Click
        EncodingFrm.Show()
    End Sub

    Private Sub ShortcutAboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShortcutAboutToolStripMenuItem.Click
        Using about As New AboutFrm
            about.ShowDialog(Me)
        End Using
    End Sub

    Private Sub MainFrm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Mono reports it minimized while it comes back from the tray.
        If Me.WindowState = FormWindowState.Minimized And Not Me.NotifyIcon.Visible Then
            Me.Hide()
            EncodingFrm.Hide()
            Me.NotifyIcon.Icon = Me.Icon
            Me.NotifyIcon.Visible = True
        End If
    End Sub
End Class
