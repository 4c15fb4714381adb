''' <summary>
''' Shows the product's name and version.
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblProductName.Text = My.Application.Info.ProductName
        lblVersion.Text = "バージョン " & My.Application.Info.Version.ToString
    End Sub
End Class
