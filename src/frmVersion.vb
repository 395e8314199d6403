''' <summary>
''' バージョン情報
''' </summary>
Public Class frmVersion

    Private Sub frmVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbProduct.Text = My.Application.Info.ProductName
        ' The label reads "バージョン " plus the full assembly version string, which the help test
        ' compares with the assembly's own version.
        lbVersion.Text = "バージョン " & My.Application.Info.Version.ToString
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Close()
    End Sub
End Class
