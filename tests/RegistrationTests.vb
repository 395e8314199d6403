''' <summary>
''' The trial and registration check: frmPwd as RegCheck and PwdSet show it. No test enters a
''' valid password.
''' </summary>
Public Class RegistrationTests

    <Fact>
    Public Sub WrongAndEmptyPasswordsAreRefusedAndNothingIsStored()
        NewUser()
        Dim stillOpen As New List(Of Boolean)
        ' The answer queues its work with BeginInvoke so it runs once frmPwd is showing; each
        ' refused OK raises a message box that the next Click("OK") answer closes.
        Dim tryPasswords As Action(Of Form) = Sub(frm) frm.BeginInvoke(New MethodInvoker(
            Sub()
                Dim p As frmPwd = DirectCast(frm, frmPwd)
                p.txtUser.Text = "someone"
                p.txtPwd.Text = "12345"
                p.btnOK.PerformClick()
                ' Visible is still True after each refused OK, showing that the form did not
                ' close.
                stillOpen.Add(p.Visible)
                p.txtPwd.Text = ""
                p.btnOK.PerformClick()
                stillOpen.Add(p.Visible)
                p.btnCancel.PerformClick()
            End Sub))
        Dim result As Boolean = True
        ' result starts True, so the assertion proves that PwdSet returned False after Cancel.
        Dim seen As List(Of String) = Answering(Sub() result = Registration.PwdSet(), tryPasswords, Click("OK"), Click("OK"))

        Assert.False(result)
        Assert.Equal({True, True}, stillOpen)
        Assert.Equal({"frmPwd|ユーザー登録", "MessageBoxForm|epmConsolePortable|パスワードが違います。", "MessageBoxForm|epmConsolePortable|パスワードが違います。"}, seen)
        ' The refused attempts wrote none of the three values read back here.
        Assert.Equal({"", "", ""}, {RegAccess.GetReg(RegKey, "UserName"), RegAccess.GetReg(RegKey, "ScrollTop"), RegAccess.GetReg(RegKey, "ScrollLeft")})
    End Sub

    <Fact>
    Public Sub TrialEndsThirtyDaysAfterTheInstallDate()
        NewUser()
        Dim installed As Date = Now.AddDays(-31)
        ' Each part of the install date is stored subtracted from a constant, in the form RegCheck
        ' reads back; 31 days back puts the install date past the trial.
        RegAccess.SetReg(RegKey, "IY", (35868 - installed.Year).ToString)
        RegAccess.SetReg(RegKey, "IM", (23291 - installed.Month).ToString)
        RegAccess.SetReg(RegKey, "ID", (10011 - installed.Day).ToString)
        Dim result As Boolean = True
        ' The first answer cancels the dialog shown first, and the second closes the expiry
        ' message, which is seen(1).
        Dim seen As List(Of String) = Answering(Sub() result = Registration.RegCheck(True), Click("キャンセル"), Click("OK"))

        Assert.False(result)
        Assert.Contains("試用期間が切れています。", seen(1))
    End Sub

    <Fact>
    Public Sub BrokenStoredPasswordIsAskedForAgain()
        NewUser()
        ' A stored user name with scroll values that do not fit it makes RegCheck report a broken
        ' password and then open frmPwd; cancelling still gives True.
        RegAccess.SetReg(RegKey, "UserName", "someone")
        RegAccess.SetReg(RegKey, "ScrollTop", "1234")
        RegAccess.SetReg(RegKey, "ScrollLeft", "5")
        Dim result As Boolean = False
        Dim seen As List(Of String) = Answering(Sub() result = Registration.RegCheck(True), Click("OK"), Click("キャンセル"))

        Assert.True(result)
        Assert.Contains("パスワードが壊れています。", seen(0))
        Assert.Equal("frmPwd|ユーザー登録", seen(1))
    End Sub

End Class
