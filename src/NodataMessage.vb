Public Class NodataMessage
    Private Sub ButtonOKNodata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOKNodata.Click
        'Drop down by clicking OK

        'Main form
        Mainform.Show()
        ' Load disables the main window, and re-enabling it here keeps it from staying unusable
        ' after this form closes.
        Mainform.Enabled = True

        'Close this message form
        Me.Close()


    End Sub

    Private Sub NodataMessage_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing by the title bar or Alt+F4 gives the main window back too.
        Mainform.Enabled = True
    End Sub


    Private Sub NodataMessage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.CenterToScreen()
        Me.ResizeRedraw = True

        'Forbid working on mainform
        Mainform.Enabled = False

    End Sub

   
End Class
