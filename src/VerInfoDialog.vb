''' <summary>
''' On load, shows the application's product name and, after the word バージョン, its version string.
''' </summary>
Public Class VerInfoDialog

    Private Sub VerInfoDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Name_Label.Text = My.Application.Info.ProductName
        Version_Label.Text = "バージョン " & My.Application.Info.Version.ToString
    End Sub

End Class
