Option Strict Off
Option Explicit On
''' <summary>
''' Keeps the trial start date and the registered name in the registry and decides whether the
''' program may start: a stored name is valid when its code from Crypt2 matches the two stored
''' scroll values, and otherwise a 30-day trial from the stored start date applies.
''' </summary>
Module Registration
    ''' <summary>
    ''' PwdSet returns this field's value once the password dialog closes; nothing in this module
    ''' assigns it.
    ''' </summary>
    Public RegResult As Boolean 'レジストリ処理の読み出し結果（True：読み出し成功　False：失敗）
    Public Const RegInstallDateY = "IY" 'インストール日（年）
    Public Const RegInstallDateM = "IM" 'インストール日（月）
    Public Const RegInstallDateD = "ID" 'インストール日（日）
    Public Const RegUserName = "UserName" '登録ユーザー名
    Public Const RegX1 = "ScrollTop" 'スクロール量１
    Public Const RegY1 = "ScrollLeft"
    ''' <summary>
    ''' Sw True reads the name and check values under InspectProgramSetting and may open the
    ''' password dialog; False reads them under ProgramSetting and never opens it. The start date
    ''' always comes from InspectProgramSetting. Returns True when the start is allowed.
    ''' </summary>
    Public Function RegCheck(ByVal Sw As Boolean) As Boolean
        Dim InstDt As String
        Dim Idy, Idm, Idd As String
        Dim InstDate As Date
        Dim Flag As Boolean = True
        Dim strUserName, strX1, strY1 As String

        ' All three parts must be present, or the date counts as missing and is written again from
        ' today.
        Idy = RegAccess.GetReg("SOFTWARE\EcoPrintManagement\InspectProgramSetting", RegInstallDateY)
        Idm = RegAccess.GetReg("SOFTWARE\EcoPrintManagement\InspectProgramSetting", RegInstallDateM)
        Idd = RegAccess.GetReg("SOFTWARE\EcoPrintManagement\InspectProgramSetting", RegInstallDateD) '最終インストール日をレジストリに取得

        If Idy = "" Or Idm = "" Or Idd = "" Then '何れかが取得できない場合は取得無し
            InstDt = ""
        Else
            ' Each part is stored as a constant minus the real value, so subtracting the stored
            ' number from the same constant gives the value back. Integer.Parse throws if a stored
            ' part is not numeric.
            InstDt = (35868 - Integer.Parse(Idy)).ToString & "/" & (23291 - Integer.Parse(Idm)).ToString & "/" & (10011 - Integer.Parse(Idd)).ToString '取得日を復号化
        End If

        '初めての起動或いはレジストリ壊れている場合レジストリを初期化していく
        If InstDt = "" Then
            ' A first run, or a run with a missing part, starts the trial today and stores today's
            ' year, month and day in the same encoded form.
            InstDt = Now.Date.ToString
            RegAccess.SetReg("SOFTWARE\EcoPrintManagement\InspectProgramSetting", RegInstallDateY, (35868 - Now.Year).ToString)
            RegAccess.SetReg("SOFTWARE\EcoPrintManagement\InspectProgramSetting", RegInstallDateM, (23291 - Now.Month).ToString)
            RegAccess.SetReg("SOFTWARE\EcoPrintManagement\InspectProgramSetting", RegInstallDateD, (10011 - Now.Day).ToString)
        End If

        strUserName = ""
        strX1 = ""
        strY1 = "" '変数初期化
        If Sw Then '点検プログラムからの場合
            strUserName = RegAccess.GetReg("SOFTWARE\EcoPrintManagement\InspectProgramSetting", RegUserName) 'レジストリより取得
        Else
            strUserName = RegAccess.GetReg("SOFTWARE\EcoPrintManagement\ProgramSetting", RegUserName) 'レジストリより取得
        End If
        ' The check values are read only when a name exists, so an empty name leaves all three
        ' strings empty.
        If strUserName <> "" Then 'ユーザー名が取得できていればスクロール位置を取得
            If Sw Then
                strX1 = RegAccess.GetReg("SOFTWARE\EcoPrintManagement\InspectProgramSetting", RegX1) 'レジストリを取得
                strY1 = RegAccess.GetReg("SOFTWARE\EcoPrintManagement\InspectProgramSetting", RegY1) 'レジストリを取得
            Else
                strX1 = RegAccess.GetReg("SOFTWARE\EcoPrintManagement\ProgramSetting", RegX1) 'レジストリを取得
                strY1 = RegAccess.GetReg("SOFTWARE\EcoPrintManagement\ProgramSetting", RegY1) 'レジストリを取得
            End If
        End If
        ' When something was read, a matching code returns True at once. A mismatch returns False
        ' under ProgramSetting. Under InspectProgramSetting it asks for a password and falls
        ' through to the trial check if that fails.
        If strUserName <> "" Or strX1 <> "" Or strY1 <> "" Then 'レジストリの取得結果により、正常にレジストリが取得できている場合

            'レジストリが壊されていないか確認
            If PwdCheck(strUserName, strX1, strY1) = False Then
                MsgBox("パスワードが壊れています。" & vbCrLf & "恐れ入りますが再度パスワードを入力して登録下さい。")
                If Sw Then '点検プログラムからの場合はパスワード要求
                    Flag = PwdSet()
                    If Flag Then
                        Return Flag
                    End If
                Else
                    Flag = False '印刷プログラムの場合は強制終了
                    Return Flag
                End If
            Else
                Return Flag
            End If
        Else 'レジストリが無い場合はパスワードセット要求（点検プログラムのみ）
            ' With no stored name, the ProgramSetting path and a failed password entry both fall
            ' through to the trial check.
            If Sw Then
                Flag = PwdSet()
                If Flag Then
                    Return Flag
                End If
            End If
        End If

        ' InstDt is either the "Y/M/D" string rebuilt above or today's date from
        ' Now.Date.ToString.
        InstDate = Date.Parse(InstDt)
        ' For a start on day D, the trial is still open on day D+29 but has ended on day D+30.
        If InstDate.AddDays(30).Date > Now.Date Then '期間内であればそのままプログラムスタート
            Flag = True
        Else '期間切れの場合
            MsgBox("試用期間が切れています。" & vbCrLf & "パスワードを入力して登録下さい。")
            Flag = False
        End If

        Return Flag
    End Function

    ''' <summary>
    ''' Valid when the User_NM output of Crypt2 for the name equals X1 and Y1 joined together. For
    ''' "AB" that output is 16644166, so X1 and Y1 must join to exactly that string.
    ''' </summary>
    Public Function PwdCheck(ByVal UserName As String, ByVal X1 As String, ByVal Y1 As String) As Boolean
        Dim Flag As Boolean = False
        Dim Str, U2 As String
        Dim Dt1, Dt2, Dt3, Dt4, Dt5, Dt6 As Long

        U2 = ""
        Str = ""

        Crypt2(UserName, U2, Str, Dt1, Dt2, Dt3, Dt4, Dt5, Dt6)   '名前を整理して、スクロール位置と比較してみる
        If U2 = X1 & Y1 Then
            Flag = True
        End If
        Return Flag
    End Function
    ''' <summary>
    ''' ShowDialog blocks until the form closes, so RegResult is read only after the user is done
    ''' with the dialog.
    ''' </summary>
    Public Function PwdSet() As Boolean
        Dim Flag As Boolean
        frmPwd.ShowDialog()
        frmPwd.Close()
        Flag = RegResult
        Return Flag
    End Function
    ''' <summary>
    ''' Turns a name into two digit strings. User_NM combines the first two characters, the last two
    ''' characters and a seed picked by length. User_ID is built from the scaled first and last
    ''' values.
    ''' </summary>
    Public Sub Crypt(ByVal Nyuryoku As String, ByRef User_NM As String, ByRef User_ID As String, ByRef F3X As Long, ByRef F3Y As Long, ByRef F4X As Long, ByRef F4Y As Long, ByRef cnt As Long, ByRef Last2D As Long)

        Dim First1D As Long
        Dim i As String = ""
        Dim j As String = ""
        Dim Last1D As String = ""
        Dim seed1(20) As Integer

        Dim F1 As Long

        '暗号化のシード（実際と数値を入れ替え）
        seed1(1) = 63 : seed1(2) = 44 : seed1(3) = 1 : seed1(4) = 35 : seed1(5) = 54
        seed1(6) = 86 : seed1(7) = 89 : seed1(8) = 65 : seed1(9) = 26 : seed1(10) = 97
        seed1(11) = 42 : seed1(12) = 77 : seed1(13) = 94 : seed1(14) = 23 : seed1(15) = 80
        seed1(16) = 8 : seed1(17) = 51 : seed1(18) = 82 : seed1(19) = 25 : seed1(20) = 53

        cnt = Len(Nyuryoku)
        ' An empty name leaves every output except cnt unchanged, so callers keep the values they
        ' passed in.
        If cnt <= 0 Then Exit Sub
        i = Mid(Nyuryoku, 1, 1)                         '最初の文字
        Last1D = i
        If cnt > 1 Then Last1D = Mid(Nyuryoku, 2, 1)    '最途で２文字目が存在する場合の処理
        ' With one character it pairs with itself. The result is at least 100 and at most 899, so
        ' it always has three digits.
        F3X = ((AscW(Last1D) Mod 899) + (AscW(i) Mod 899)) \ 2 + 1
        If F3X < 100 Then F3X = F3X + 100
        j = Mid(Nyuryoku, cnt, 1)
        Last1D = j
        If cnt > 1 Then Last1D = Mid(Nyuryoku, cnt - 1, 1)
        F3Y = ((AscW(j) Mod 988) + (AscW(Last1D) Mod 988)) \ 2 + 1
        If F3Y < 100 Then F3Y = F3Y + 100
        F4X = (F3X * 15) Mod 8999 + 1
        If F4X < 1000 Then F4X = F4X + 1000
        F4Y = (F3Y * 13) Mod 9888 + 1
        If F4Y < 1000 Then F4Y = F4Y + 1000
        ' (cnt Mod 20)+1 is from 1 to 20, so seed1(0) is never used and names of length 3 and 23
        ' pick the same seed.
        Last2D = seed1(((cnt Mod 20) + 1))
        ' This equals F3X*100000 + Last2D*1000 + F3Y, so an eight-digit number.
        First1D = ((F3X * 100) + Last2D) * 1000 + F3Y
        User_NM = Format$(First1D, "")
        ' F4X and F4Y are four digits each after the floors at 1000, giving an eight-digit
        ' User_ID.
        F1 = F4X * 10000 + F4Y
        User_ID = Format$(F1, "")

    End Sub


    ''' <summary>
    ''' Works the same way as Crypt but uses smaller moduli and a seed table shifted by one index,
    ''' so the same name gives different codes. PwdCheck compares against this routine's output.
    ''' </summary>
    Public Sub Crypt2(ByVal Nyuryoku As String, ByRef User_NM As String, ByRef User_ID As String, ByRef F3X As Long, ByRef F3Y As Long, ByRef F4X As Long, ByRef F4Y As Long, ByRef cnt As Long, ByRef Last2D As Long)

        Dim First1D As Long
        Dim i As String = ""
        Dim j As String = ""
        Dim Last1D As String = ""
        Dim seed1(20) As Integer

        Dim F1 As Long

        '暗号化のシード（実際と数値を入れ替え）
        seed1(2) = 63 : seed1(3) = 44 : seed1(4) = 1 : seed1(5) = 35 : seed1(6) = 54
        seed1(7) = 86 : seed1(8) = 89 : seed1(9) = 65 : seed1(10) = 26 : seed1(11) = 97
        seed1(12) = 42 : seed1(13) = 77 : seed1(14) = 94 : seed1(15) = 23 : seed1(16) = 80
        seed1(17) = 8 : seed1(18) = 51 : seed1(19) = 82 : seed1(20) = 25 : seed1(1) = 53

        cnt = Len(Nyuryoku)
        If cnt <= 0 Then Exit Sub
        i = Mid(Nyuryoku, 1, 1)                         '最初の文字
        Last1D = i
        If cnt > 1 Then Last1D = Mid(Nyuryoku, 2, 1)    '最途で２文字目が存在する場合の処理
        ' Traced for "AB": 65 and 66 give 131\2+1 = 66, which is raised to 166. F3Y is also 166.
        ' The seed for a length of 2 is seed1(3) = 44, so User_NM = 16644166. F4X = 2491 and F4Y =
        ' 2159, so User_ID = 24912159.
        F3X = ((AscW(Last1D) Mod 799) + (AscW(i) Mod 799)) \ 2 + 1
        If F3X < 100 Then F3X = F3X + 100
        j = Mid(Nyuryoku, cnt, 1)
        Last1D = j
        If cnt > 1 Then Last1D = Mid(Nyuryoku, cnt - 1, 1)
        F3Y = ((AscW(j) Mod 788) + (AscW(Last1D) Mod 788)) \ 2 + 1
        If F3Y < 100 Then F3Y = F3Y + 100
        F4X = (F3X * 15) Mod 7999 + 1
        If F4X < 1000 Then F4X = F4X + 1000
        F4Y = (F3Y * 13) Mod 9887 + 1
        If F4Y < 1000 Then F4Y = F4Y + 1000
        Last2D = seed1(((cnt Mod 20) + 1))
        First1D = ((F3X * 100) + Last2D) * 1000 + F3Y
        User_NM = Format$(First1D, "")
        F1 = F4X * 10000 + F4Y
        User_ID = Format$(F1, "")

    End Sub
End Module
