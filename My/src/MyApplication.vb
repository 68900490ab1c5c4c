' Handles application startup and relaunch events. On first start it gives MainFrm.encset a file
' name built from the process ID and a random two-digit number, then shows LogoFrm. When another
' instance is launched, it restores MainFrm from minimized or tray state and pulls it back onto
' its screen.
Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' For example, process ID 4120 and random value 57 give "412057.xml"; Next(10, 100)
            ' yields 10 to 99, so the suffix is always two digits.
            MainFrm.encset = Process.GetCurrentProcess.Id & New Random().Next(10, 100) & ".xml"
            LogoFrm.Show()
        End Sub


        Private Sub MyApplication_StartupNextInstance(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            With MainFrm
                If .WindowState = FormWindowState.Minimized Then
                    .WindowState = FormWindowState.Normal
                End If
                ' A visible tray icon marks the window as hidden to the tray, so the icon is
                ' hidden again once the form is shown.
                If .NotifyIcon.Visible Then
                    If EncodingFrm.EncProcBool Then
                        EncodingFrm.Show()
                    End If
                    .Show()
                    .NotifyIcon.Visible = False
                End If

                ' Each edge is clamped to the bounds of the form's display, left and top first, so
                ' a form wider or taller than the screen ends up aligned to the right or bottom
                ' edge.
                If .Location.X < Screen.GetBounds(MainFrm).Left Then
                    .Location = New Point(Screen.GetBounds(MainFrm).Left, .Location.Y)
                End If
                If .Location.Y < Screen.GetBounds(MainFrm).Top Then
                    .Location = New Point(.Location.X, Screen.GetBounds(MainFrm).Top)
                End If
                If .Location.X > Screen.GetBounds(MainFrm).Right - .Width Then
                    .Location = New Point(Screen.GetBounds(MainFrm).Right - .Width, .Location.Y)
                End If
                If .Location.Y > Screen.GetBounds(MainFrm).Bottom - .Height Then
                    .Location = New Point(.Location.X, Screen.GetBounds(MainFrm).Bottom - .Height)
                End If
            End With
        End Sub

    End Class

End Namespace
