''' <summary>
''' Panel whose window procedure drops background-erase messages while MainFrm reports a nonzero
''' video width and height. On display-mode changes it notifies MainFrm's VMR9 windowless control,
''' or failing that the other one, before passing the message on. Other messages go straight to the
''' base handler.
''' </summary>
Public Class DMControl
    Inherits Panel

    Friend Const WM_ERASEBKGND As Integer = 20
    Friend Const WM_DISPLAYCHANGE As Integer = 126

    Protected Overrides Sub WndProc(ByRef m As Message)
        Select Case m.Msg
            Case WM_ERASEBKGND
                If (MainFrm.VideoWidth <> 0) And (MainFrm.VideoHeight <> 0) Then
                    Return
                End If

            Case WM_DISPLAYCHANGE
                If MainFrm.VMRWindowlessControl9 IsNot Nothing Then
                    MainFrm.VMRWindowlessControl9.DisplayModeChanged()
                ElseIf MainFrm.VMRWindowlessControl IsNot Nothing Then
                    MainFrm.VMRWindowlessControl.DisplayModeChanged()
                End If

        End Select

        MyBase.WndProc(m)
    End Sub
End Class
