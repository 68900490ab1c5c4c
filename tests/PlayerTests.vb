' Raises the application's events as the framework does: a second start comes from another thread.
Friend Class TestApplication
    Inherits Global.My.MyApplication
    ReadOnly NoArgs As New ReadOnlyCollection(Of String)({})

    ''' <summary>
    ''' Raises Startup first, which names the settings file and shows LogoFrm, and only then creates
    ''' the main form, the same order the framework uses.
    ''' </summary>
    Function Start() As Form
        OnStartup(New StartupEventArgs(NoArgs))
        OnCreateMainForm()
        Return MainForm
    End Function

    ''' <summary>
    ''' The posted call runs on this thread once messages are pumped. WaitFor with a condition that
    ''' is always true pumps for its 0.3-second minimum, so the second-start handler has run before
    ''' this returns.
    ''' </summary>
    Sub StartAgain()
        Dim ui As New WindowsFormsSynchronizationContext
        Dim pipe As New Threading.Thread(Sub() ui.Post(Sub() OnStartupNextInstance(New StartupNextInstanceEventArgs(NoArgs, False)), Nothing))
        pipe.Start()
        pipe.Join()
        PlayerTests.WaitFor(Function() True)
    End Sub
End Class

Public Class PlayerTests
    ' Handles events until the condition holds, and a moment more.
    Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim start As Date = Now
        ' And binds tighter than Or, so the loop runs while the condition is unmet and under 20 s
        ' have passed, or while under 0.3 s have passed. A condition met at 0.1 s still waits
        ' until 0.3 s, and one never met stops at 20 s.
        While Not condition() And Now < start.AddSeconds(20) Or Now < start.AddSeconds(0.3)
            Application.DoEvents()
        End While
    End Sub

    Shared Function MakeAvi() As String
        ' GetTempFileName creates an empty file. The .avi path added to it is a separate file that
        ' ffmpeg writes, and ffmpeg must be on the PATH.
        Dim file As String = Path.GetTempFileName & ".avi"
        Process.Start("ffmpeg", "-v quiet -f lavfi -i testsrc=s=96x64:d=0.2 " & file).WaitForExit()
        Return file
    End Function

    <Fact> Sub StartShowsTheLogoAndMainFrm()
        Assert.Same(MainFrm, New TestApplication().Start())
        ' [1-9]\d accepts exactly 10 to 99, the range of Next(10, 100).
        Assert.Matches("^" & Process.GetCurrentProcess.Id & "[1-9]\d\.xml$", MainFrm.encset)
        Assert.True(LogoFrm.Visible)
    End Sub

    Shared Function ShowAbout(korean As Boolean, english As Boolean) As String
        MainFrm.KoreanToolStripMenuItem.Checked = korean
        MainFrm.EnglishToolStripMenuItem.Checked = english
        Using about As New KiraraPlayer.AboutFrm
            about.Show()
            ' Join turns the Boolean into True or False and the font size into 9 or 8.25.
            Return Join({about.Text, about.TabPage1.Text, about.KorTextBox.Visible, about.AboutFrmPanel.Font.Size, about.CopyrightLabel.Text})
        End Using
    End Function

    <Fact> Sub AboutTakesTheCheckedLanguage()
        Dim copyright As String = " 9 Copyright © 2026 KiraraPlayer developers"
        Dim english As String = "Shortcut/About Shortcut False" & copyright, korean As String = "단축키/프로그램 정보 단축키 True" & copyright
        ' With neither language checked, the text is English with an 8.25 font. English alone
        ' gives a 9 font. When both are checked, Korean wins.
        Assert.Equal({english.Replace(" 9 ", " 8.25 "), korean, english, korean}, {ShowAbout(False, False), ShowAbout(True, False), ShowAbout(False, True), ShowAbout(True, True)})
    End Sub

    <Fact> Sub OpenReadsTheVideoSizeThroughEitherRenderer()
        For Each vmr9 As Boolean In {True, False}
            MainFrm.VMR9ToolStripMenuItem.Checked = vmr9
            MainFrm.OpenVideo(MakeAvi())
            ' After each open, only the renderer field for the checked mode is non-null.
            Assert.Equal({96, 64, vmr9, Not vmr9}, {MainFrm.VideoWidth, MainFrm.VideoHeight, MainFrm.VMRWindowlessControl9 IsNot Nothing, MainFrm.VMRWindowlessControl IsNot Nothing})
        Next
        ' An empty temp file is not RIFF, so RenderFile fails and the fresh renderer reports 0 by
        ' 0.
        MainFrm.OpenVideo(Path.GetTempFileName)
        Assert.Equal({0, 0}, {MainFrm.VideoWidth, MainFrm.VideoHeight})
    End Sub

    ' Mono's X11 driver never sends these.
    Shared Function SendToPanel(msg As Integer) As Integer
        Dim m As Message = Message.Create(MainFrm.DMControl1.Handle, msg, IntPtr.Zero, IntPtr.Zero)
        ' Delivering straight to WindowTarget bypasses the message loop, so the panel's handler
        ' runs synchronously and its result is read back.
        MainFrm.DMControl1.WindowTarget.OnMessage(m)
        Return m.Result
    End Function

    <Fact> Sub PanelKeepsAVideoUnerasedAndTellsOneRenderer()
        MainFrm.VideoWidth = 96
        MainFrm.VideoHeight = 64
        ' With a video size set, the panel is expected to answer 0. After an empty file drops the
        ' size to 0 by 0, it is expected to answer 1.
        Assert.Equal(0, SendToPanel(WM_ERASEBKGND))
        MainFrm.OpenVideo(Path.GetTempFileName)
        Assert.Equal(1, SendToPanel(WM_ERASEBKGND))
        Dim vmr9 As New DirectShowLib.VideoMixingRenderer9, vmr7 As New DirectShowLib.VideoMixingRenderer
        MainFrm.VMRWindowlessControl9 = vmr9
        MainFrm.VMRWindowlessControl = vmr7
        SendToPanel(WM_DISPLAYCHANGE)
        MainFrm.VMRWindowlessControl9 = Nothing
        SendToPanel(WM_DISPLAYCHANGE)
        ' The first display change has both renderers set and must reach only vmr9. The second,
        ' after vmr9 is cleared, reaches vmr7, so each counts exactly one.
        Assert.Equal({1, 1}, {vmr9.DisplayChanges, vmr7.DisplayChanges})
    End Sub

    Shared Sub Minimize()
        MainFrm.Show()
        MainFrm.WindowState = FormWindowState.Minimized
        ' The tray icon appears only once MainFrm's Resize handler has run for the minimized
        ' state.
        WaitFor(Function() MainFrm.NotifyIcon.Visible)
    End Sub

    <Fact> Sub MinimizingHidesToTheTray()
        EncodingFrm.Show()
        Minimize()
        Assert.Equal({False, False, True}, {MainFrm.Visible, EncodingFrm.Visible, MainFrm.NotifyIcon.Visible})
    End Sub

    <Fact> Sub StartingAgainBringsTheWindowBack()
        Dim app As New TestApplication
        For Each encoding As Boolean In {False, True}
            EncodingFrm.EncProcBool = encoding
            Minimize()
            app.StartAgain()
            ' Minimize hid the encoding window, so it is visible again only when the flag was set.
            Assert.Equal({FormWindowState.Normal, True, False, encoding}, {MainFrm.WindowState, MainFrm.Visible, MainFrm.NotifyIcon.Visible, EncodingFrm.Visible})
        Next
        Dim screen As Rectangle = Windows.Forms.Screen.GetBounds(MainFrm)
        ' The first point is 9 pixels above and left of the screen's top-left corner, and the
        ' second is the bottom-right corner, which puts the window fully off the screen. The check
        ' holds only if the window fits on the screen.
        For Each corner As Point In {screen.Location - New Size(9, 9), New Point(screen.Right, screen.Bottom)}
            MainFrm.Location = corner
            app.StartAgain()
            Assert.True(screen.Contains(MainFrm.Bounds))
        Next
    End Sub

    Shared Sub Encode(source As String, output As String)
        EncodingFrm.Show()
        EncodingFrm.SourceTextBox.Text = source
        EncodingFrm.OutputTextBox.Text = output
        EncodingFrm.EncodeButton.PerformClick()
        Assert.True(EncodingFrm.EncProcBool)
        ' Waits up to 20 s for the Exited handler to clear the flag. It is cleared whether ffmpeg
        ' succeeds or fails.
        WaitFor(Function() Not EncodingFrm.EncProcBool)
        Assert.False(EncodingFrm.EncProcBool)
    End Sub

    <Fact> Sub EncodeRunsFfmpegWhileTheFlagIsSet()
        ' A fresh name keeps this test from reading settings saved by another one.
        MainFrm.encset = Path.GetRandomFileName
        Dim output As String = Path.GetTempFileName
        Encode(MakeAvi(), output & ".avi")
        ' An empty source makes ffmpeg fail, so no .mkv is written, yet the flag still drops.
        Encode("", output & ".mkv")
        Assert.Equal({True, False}, {File.Exists(output & ".avi"), File.Exists(output & ".mkv")})
    End Sub

    <Fact> Sub TheEncodingWindowShowsTheLastSettingsAgain()
        MainFrm.encset = Path.GetRandomFileName
        Encode("none.avi", "out.avi")
        ' Closing disposes the default instance, so Show creates a new form whose Load reads the
        ' saved file. The settings were saved even though ffmpeg failed on the missing source.
        EncodingFrm.Close()
        EncodingFrm.Show()
        Assert.Equal("none.avi out.avi", EncodingFrm.SourceTextBox.Text & " " & EncodingFrm.OutputTextBox.Text)
    End Sub
End Class
