''' <summary>
''' 印刷プレビュー：メニューが作った PrintData をそのまま表示する
''' </summary>
Public Class PreView

    Private Sub PreView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPreView.Text = PrintData
        ' This puts the caret at the start of the text.
        txtPreView.SelectionStart = 0
    End Sub
End Class
