''' <summary>
''' Closes the dialog on Timer1's tick, so it dismisses itself when the timer fires.
''' </summary>
Public Class TMessegeDialog

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub

End Class
