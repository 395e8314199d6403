''' <summary>
''' データベースパスの指定。OK の時だけ DBPathORG に入力値が入り、それ以外は空になる。
''' </summary>
Public Class frmDBPath

    ''' <summary>
    ''' Load moves DBPathORG into the text box and then clears it, so closing by Cancel or the
    ''' window's close button leaves DBPathORG empty.
    ''' </summary>
    Private Sub frmDBPath_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPath.Text = DBPathORG
        DBPathORG = ""
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DBPathORG = txtPath.Text
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub
End Class
