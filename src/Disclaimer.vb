''' <summary>
''' Closes the disclaimer window when its OK button is clicked.
''' </summary>
Public Class Disclaimer
    Private Sub ButtonOKDisclaimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOKDisclaimer.Click
        Me.Close()
    End Sub
End Class
