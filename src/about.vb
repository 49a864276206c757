''' <summary>
''' On load, fills the label with the application's product name and full version number.
''' </summary>
Public Class about

    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString()
    End Sub
End Class
