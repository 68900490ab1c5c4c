''' <summary>
''' Closes itself on the first tick of Timer1.
''' </summary>
Public Class LogoFrm

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub
End Class
