' Raises the application's events as the framework does.
Friend Class TestApplication
    Inherits Global.My.MyApplication
    Shared ReadOnly NoArgs As New ReadOnlyCollection(Of String)({})

    Function Start() As Form
        OnStartup(New StartupEventArgs(NoArgs))
        OnCreateMainForm()
        Return MainForm
    End Function

    ' The framework hears of a second start on another thread and posts it to this one.
    Sub StartAgain()
        Dim ui As New WindowsFormsSynchronizationContext
        Dim pipe As New Threading.Thread(Sub() ui.Post(Sub() OnStartupNextInstance(New StartupNextInstanceEventArgs(NoArgs, False)), Nothing))
        pipe.Start()
        pipe.Join()
        PlayerTests.WaitFor(Function() True)
    End Sub
End Class

Public Class PlayerTests
    ' Handles the window's events until the condition holds, and for a moment more.
    Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim start As Date = Now
        While Not condition() And Now < start.AddSeconds(20) Or Now < start.AddSeconds(0.3)
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Shared Function MakeAvi() As String
        Dim file As String = Path.GetTempFileName & ".avi"
        Process.Start("ffmpeg", "-v quiet -f lavfi -i testsrc=s=96x64:d=0.2 " & file).WaitForExit()
        Return file
    End Function

    <Fact> Sub StartShowsTheLogoAndMainFrm()
        Assert.Same(MainFrm, New TestApplication().Start())
        Assert.Matches("^" & Process.GetCurrentProcess.Id & "[1-9]\d\.xml$", MainFrm.encset)
        Assert.True(LogoFrm.Visible)
    End Sub

    Shared Function ShowAbout(korean As Boolean, english As Boolean) As String
        MainFrm.KoreanToolStripMenuItem.Checked = korean
        MainFrm.EnglishToolStripMenuItem.Checked = english
        Dim seen As String = Nothing, closer As New Timer With {.Enabled = True}
        AddHandler closer.Tick, Sub()
                                    closer.Dispose()
                                    Dim about As KiraraPlayer.AboutFrm = Application.OpenForms("AboutFrm")
                                    seen = Join({about.Text, about.TabPage1.Text, about.TabPage2.Text, about.KorTextBox.Visible, about.AboutFrmPanel.Font.Size, about.CopyrightLabel.Text})
                                    about.Close()
                                End Sub
        MainFrm.ShortcutAboutToolStripMenuItem.PerformClick()
        Return seen
    End Function

    <Fact> Sub AboutFollowsTheLanguageCheckedWhenItOpens()
        ' The program's entry assembly, App, gives My.Application.Info; the test host gives none.
        GetType(ApplicationBase).GetField("m_AssemblyInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(KiraraPlayer.My.Application, New AssemblyInfo(GetType(TestApplication).BaseType.Assembly))
        Dim english As String = "Shortcut/About Shortcut About False 9 Copyright © 2026 KiraraPlayer developers"
        Dim korean As String = "단축키/프로그램 정보 단축키 프로그램 정보 True 9 Copyright © 2026 KiraraPlayer developers"
        Assert.Equal(english.Replace(" 9 ", " 8.25 "), ShowAbout(False, False))
        Assert.Equal(korean, ShowAbout(True, False))
        Assert.Equal(english, ShowAbout(False, True))
        Assert.Equal(korean, ShowAbout(True, True))
    End Sub

    <Fact> Sub OpenReadsTheVideoSizeThroughEitherRenderer()
        Dim avi As String = MakeAvi()
        For Each vmr9 As Boolean In {True, False}
            MainFrm.VMR9ToolStripMenuItem.Checked = vmr9
            MainFrm.OpenVideo(avi)
            Assert.Equal({96, 64, vmr9, Not vmr9}, {MainFrm.VideoWidth, MainFrm.VideoHeight, MainFrm.VMRWindowlessControl9 IsNot Nothing, MainFrm.VMRWindowlessControl IsNot Nothing})
        Next
        MainFrm.OpenVideo(Path.GetTempFileName)
        Assert.Equal({0, 0}, {MainFrm.VideoWidth, MainFrm.VideoHeight})
    End Sub

    ' Mono's X11 driver never sends these messages to a control.
    Shared Function SendToPanel(msg As Integer) As Integer
        Dim args As Object() = {Message.Create(MainFrm.DMControl1.Handle, msg, IntPtr.Zero, IntPtr.Zero)}
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(MainFrm.DMControl1, args)
        Return args(0).Result.ToInt32
    End Function

    <Fact> Sub PanelKeepsAVideoUnerasedAndTellsOneRendererOfADisplayChange()
        MainFrm.OpenVideo(MakeAvi())
        Assert.Equal(0, SendToPanel(20))
        MainFrm.OpenVideo(Path.GetTempFileName)
        Assert.Equal(1, SendToPanel(20))
        Dim vmr9 As New DirectShowLib.VideoMixingRenderer9, vmr7 As New DirectShowLib.VideoMixingRenderer
        MainFrm.VMRWindowlessControl9 = vmr9
        MainFrm.VMRWindowlessControl = vmr7
        SendToPanel(126)
        MainFrm.VMRWindowlessControl9 = Nothing
        SendToPanel(126)
        Assert.Equal({1, 1}, {vmr9.DisplayChanges, vmr7.DisplayChanges})
    End Sub

    ' Minimizes the window through the window manager, as its button does.
    Shared Sub Minimize()
        MainFrm.Text = Path.GetRandomFileName
        MainFrm.Show()
        WaitFor(Function() True)
        Process.Start("xdotool", "search --name " & MainFrm.Text & " windowminimize").WaitForExit()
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
            Assert.Equal({FormWindowState.Normal, True, False, encoding}, {MainFrm.WindowState, MainFrm.Visible, MainFrm.NotifyIcon.Visible, EncodingFrm.Visible})
        Next
        Dim bounds As Rectangle = Screen.GetBounds(MainFrm)
        MainFrm.Location = bounds.Location - New Size(50, 50)
        app.StartAgain()
        Assert.Equal(bounds.Location, MainFrm.Location)
        MainFrm.Location = New Point(bounds.Right, bounds.Bottom)
        app.StartAgain()
        Assert.Equal(New Point(bounds.Right, bounds.Bottom) - MainFrm.Size, MainFrm.Location)
    End Sub

    Shared Sub Encode(source As String, output As String)
        EncodingFrm.Show()
        EncodingFrm.SourceTextBox.Text = source
        EncodingFrm.OutputTextBox.Text = output
        EncodingFrm.EncodeButton.PerformClick()
        Assert.True(EncodingFrm.EncProcBool)
        WaitFor(Function() Not EncodingFrm.EncProcBool)
        Assert.False(EncodingFrm.EncProcBool)
    End Sub

    <Fact> Sub EncodeRunsFfmpegWhileTheFlagIsSet()
        MainFrm.encset = Path.GetRandomFileName
        Dim output As String = Path.GetTempFileName
        Encode(MakeAvi(), output & ".avi")
        Encode("", output & ".mkv")
        Assert.Equal({True, False}, {File.Exists(output & ".avi"), File.Exists(output & ".mkv")})
    End Sub

    <Fact> Sub TheEncodingWindowShowsTheLastSettingsAgain()
        MainFrm.encset = Path.GetRandomFileName
        Encode("none.avi", "out.avi")
        EncodingFrm.Close()
        EncodingFrm.Show()
        Assert.Equal("none.avi out.avi", EncodingFrm.SourceTextBox.Text & " " & EncodingFrm.OutputTextBox.Text)
    End Sub
End Class
