''' <summary>
''' ユーザー登録（パスワード入力）。登録できた時だけ RegResult が True になる。
''' </summary>
Public Class frmPwd

    Private Sub frmPwd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'キャンセル・閉じるボタンでは未登録のまま
        RegResult = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim User_NM As String = ""
        Dim User_ID As String = ""
        Dim F3X, F3Y, F4X, F4Y, cnt, Last2D As Long

        'ユーザー名から求めたパスワードと比較
        Crypt(txtUser.Text, User_NM, User_ID, F3X, F3Y, F4X, F4Y, cnt, Last2D)
        ' `Or` tests both sides, so an empty password is refused even when Crypt yields an empty
        ' User_NM; the form stays open for another try.
        If txtPwd.Text = "" Or txtPwd.Text <> User_NM Then
            MsgBox("パスワードが違います。", MsgBoxStyle.Exclamation, "epmConsolePortable")
            Exit Sub
        End If

        '起動時の確認（PwdCheck）用にスクロール位置として記録
        User_NM = ""
        ' User_NM is cleared so Crypt2 fills it fresh; its first four characters go to RegX1 and
        ' the rest to RegY1, under the same key as the user name.
        Crypt2(txtUser.Text, User_NM, User_ID, F3X, F3Y, F4X, F4Y, cnt, Last2D)
        RegAccess.SetReg("SOFTWARE\EcoPrintManagement\InspectProgramSetting", RegUserName, txtUser.Text)
        RegAccess.SetReg("SOFTWARE\EcoPrintManagement\InspectProgramSetting", RegX1, Mid(User_NM, 1, 4))
        RegAccess.SetReg("SOFTWARE\EcoPrintManagement\InspectProgramSetting", RegY1, Mid(User_NM, 5))
        ' RegResult turns True only here, after all three registry writes; Load and Cancel leave
        ' it False.
        RegResult = True
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        RegResult = False
        Close()
    End Sub
End Class
