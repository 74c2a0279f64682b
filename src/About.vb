''' <summary>
''' Fills the product-name and version labels from the application's assembly info on load, and
''' closes the window when OK is clicked.
''' </summary>
Public Class About
    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub ButtonOKAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOKAbout.Click
        Me.Close()
    End Sub
End Class
