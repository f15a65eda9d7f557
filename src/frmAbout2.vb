''' <summary>
''' Fills the about box from the running application's product name and version number when it
''' loads.
''' </summary>
Public Class frmAbout2
    Private Sub frmAbout2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblProductName.Text = My.Application.Info.ProductName
        lblVersion.Text = "バージョン " & My.Application.Info.Version.ToString
    End Sub
End Class
