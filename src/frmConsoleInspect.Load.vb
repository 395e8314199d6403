' Starts the inspection console when the form loads. It stops if another copy of the program is
' already running or the registration check fails. It then settles the source database path,
' copies that database into a local working file, and restores the window geometry, grid column
' widths and period choices saved in the registry. After the grids are built, it loads user,
' printer and section data and sizes the totals arrays from the counts those loaders produce, so
' that order must be kept. UserInfoget opens the working database, counts the rows of tblUserInfo
' and copies each row into UserTable through the shared reader dr1. Most failed checks or database
' steps end the process with End instead of returning an error.
Imports System.IO

Partial Public Class frmConsoleInspect
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' UBound of the list of processes with this name is 0 when only this process runs. Any nonzero
    ''' value, such as 1 for two copies, counts as True, so End stops the new copy before any
    ''' setting is read or written.
    ''' </summary>
    Private Sub frmConsolePremium_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AppSettingsReader.GetValue throws when a key is missing or cannot be converted, which is
        ' why each read below sits in a Try block that keeps a default.
        Dim AppR As New System.Configuration.AppSettingsReader

        '二重起動チェック
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) Then End

        'ユーザー登録チェック
        If (RegCheck(True) = False) Then
            End
        End If

        'データベースの設定と確認
        CopyTime = Now

        '前回使用時の設定値を取得

        '前回DBファイルパスを取得
        DBPathORG = GetReg(RegKey, RegDBPath)
        ' An empty registry value means no path has been saved yet. Only then is a path looked up
        ' and offered in frmDBPath, so a saved path skips the dialog entirely.
        If (DBPathORG = "") Then
            Try
                DBPathORG = AppR.GetValue("DatabasePath", GetType(System.String))
            Catch ex As Exception
                ' Used only when the config read throws, so the dialog always opens with some path
                ' filled in.
                DBPathORG = "\\127.0.0.1\epmServer\epmDatabase.mdb"
            End Try
            frmDBPath.ShowDialog()
            frmDBPath.Close()
            ' Only a non-empty path is written back, so an empty result leaves the registry empty
            ' and the lookup runs again on the next start.
            If (DBPathORG <> "") Then
                SetReg(RegKey, RegDBPath, DBPathORG)
            End If
        End If

        ' All later queries use this working copy in the startup folder, not DBPathORG, and DBCopy
        ' is what refreshes it.
        DBPath = Application.StartupPath + "\" + "Work_epmDatabase.mdb"
        If (File.Exists(DBPath)) Then
            Dim FileStamp As DateTime = File.GetLastWriteTime(DBPath)
            ' The message shows the copy's last write time, built field by field with no zero
            ' padding, so 9:05:03 appears as 9時:5分3秒.
            Dim msg As String = "前回、" + FileStamp.Year.ToString + "年" + FileStamp.Month.ToString + "月" + FileStamp.Day.ToString + "日" + FileStamp.Hour.ToString + "時:" + FileStamp.Minute.ToString + "分" + FileStamp.Second.ToString + "秒までの情報を記録したデータベースが存在します。" + vbCrLf + "最新情報の再取り出しを行いますか？" + vbCrLf + "(取出しには時間がかかる可能性があります。)"
            ' Answering No keeps the existing copy and skips DBCopy, so the program works on data
            ' only as fresh as that timestamp.
            If (MsgBox(msg, MsgBoxStyle.YesNo, "epmConsolePortable") = MsgBoxResult.Yes) Then
                If (DBCopy() = False) Then
                    MsgBox("データベースが見つかりません。一旦処理を終了しますので再度データベースを指定してください。", , "epmConsolePortable")
                    End
                End If
            End If
        Else
            ' With no working copy there is nothing to fall back on, so a failed copy always ends
            ' the process.
            If (DBCopy() = False) Then
                MsgBox("データベースが見つかりません。一旦処理を終了しますので再度データベースを指定してください。", , "epmConsolePortable")
                End
            End If
        End If


        'データベース再取込時間間隔を取得
        DBIntvl = 60
        ' DBIntvl is assigned only after Integer.Parse succeeds. A missing key or a non-numeric
        ' value such as "abc" therefore leaves the default of 60.
        Try
            DBIntvl = Integer.Parse(AppR.GetValue("DBIntvl", GetType(System.String)).ToString)
        Catch ex As Exception
        End Try

        'プリンタ行表示数を設定
        DataDispCount = 100
        ' Same pattern as DBIntvl: if reading or parsing fails, DataDispCount keeps 100.
        Try
            DataDispCount = Integer.Parse(AppR.GetValue("DataDispCount", GetType(System.String)).ToString)
        Catch ex As Exception
        End Try

        '時系列パネルの位置設定
        P2.Top = P1.Top

        'フォーム位置の設定値を取得
        Dim work As String
        ' Each stored geometry value must be an integer string, because Integer.Parse throws on
        ' anything else. An empty value leaves the designer's size or position as it is.
        work = GetReg(RegKey, RegFormTop)
        If (work <> "") Then
            ' Manual is set only when a top value exists. Without it, Windows places the form
            ' itself, even though a stored left value is still applied.
            Me.StartPosition = FormStartPosition.Manual
            Me.Top = Integer.Parse(work)
        End If
        ' Left, width and height are applied independently, so each saved value is restored even
        ' when the others are absent.
        work = GetReg(RegKey, RegFormLeft)
        If (work <> "") Then
            Me.Left = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegFormWidth)
        If (work <> "") Then
            Me.Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegFormHeight)
        If (work <> "") Then
            Me.Height = Integer.Parse(work)
        End If

        'グリッド幅設定値を取得
        ''ユーザー-プリンタ
        work = GetReg(RegKey, RegDGVUserPrinterCol0)
        ' Each grid column width is restored from its own registry value in the same way. An empty
        ' value keeps the width the column already has.
        If (work <> "") Then
            Me.DGVUserPrinter.Columns(0).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVUserPrinterCol1)
        If (work <> "") Then
            Me.DGVUserPrinter.Columns(1).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVUserPrinterCol2)
        If (work <> "") Then
            Me.DGVUserPrinter.Columns(2).Width = Integer.Parse(work)
        End If
        ''コンピュータープリンタ
        work = GetReg(RegKey, RegDGVComputerPrinterCol0)
        If (work <> "") Then
            Me.DGVComputerPrinter.Columns(0).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVComputerPrinterCol1)
        If (work <> "") Then
            Me.DGVComputerPrinter.Columns(1).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVComputerPrinterCol2)
        If (work <> "") Then
            Me.DGVComputerPrinter.Columns(2).Width = Integer.Parse(work)
        End If
        ''印刷明細
        work = GetReg(RegKey, RegDGVPrintCol0)
        If (work <> "") Then
            Me.DGVPrint.Columns(0).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVPrintCol1)
        If (work <> "") Then
            Me.DGVPrint.Columns(1).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVPrintCol2)
        If (work <> "") Then
            Me.DGVPrint.Columns(2).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVPrintCol3)
        If (work <> "") Then
            Me.DGVPrint.Columns(3).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVPrintCol4)
        If (work <> "") Then
            Me.DGVPrint.Columns(4).Width = Integer.Parse(work)
        End If
        ''ユーザーごとの印刷枚数
        work = GetReg(RegKey, RegDGVUserDataCol0)
        If (work <> "") Then
            Me.DGVUserData.Columns(0).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVUserDataCol1)
        If (work <> "") Then
            Me.DGVUserData.Columns(1).Width = Integer.Parse(work)
        End If
        ''プリンタごとの印刷枚数
        work = GetReg(RegKey, RegDGVPrinterCol0)
        If (work <> "") Then
            Me.DGVPrinter.Columns(0).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVPrinterCol1)
        If (work <> "") Then
            Me.DGVPrinter.Columns(1).Width = Integer.Parse(work)
        End If
        ''コンピュータ毎印刷枚数
        work = GetReg(RegKey, RegDGVComputerDataCol0)
        If (work <> "") Then
            Me.DGVComputerData.Columns(0).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVComputerDataCol1)
        If (work <> "") Then
            Me.DGVComputerData.Columns(1).Width = Integer.Parse(work)
        End If
        ''消費担当者数
        work = GetReg(RegKey, RegDGVBusyoDataCol0)
        If (work <> "") Then
            Me.DGVBusyoData.Columns(0).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVBusyoDataCol1)
        If (work <> "") Then
            Me.DGVBusyoData.Columns(1).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVBusyoDataCol2)
        If (work <> "") Then
            Me.DGVBusyoData.Columns(2).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVBusyoDataCol3)
        If (work <> "") Then
            Me.DGVBusyoData.Columns(3).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVBusyoDataCol4)
        If (work <> "") Then
            Me.DGVBusyoData.Columns(4).Width = Integer.Parse(work)
        End If
        ''プリンタ部数
        work = GetReg(RegKey, RegDGVPrinterBusyoDataCol0)
        If (work <> "") Then
            Me.DGVPrinterBusyoData.Columns(0).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVPrinterBusyoDataCol1)
        If (work <> "") Then
            Me.DGVPrinterBusyoData.Columns(1).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVPrinterBusyoDataCol2)
        If (work <> "") Then
            Me.DGVPrinterBusyoData.Columns(2).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVPrinterBusyoDataCol3)
        If (work <> "") Then
            Me.DGVPrinterBusyoData.Columns(3).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVPrinterBusyoDataCol4)
        If (work <> "") Then
            Me.DGVPrinterBusyoData.Columns(4).Width = Integer.Parse(work)
        End If
        ''部門
        work = GetReg(RegKey, RegDGVSectionCol0)
        If (work <> "") Then
            Me.DGVSection.Columns(0).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVSectionCol1)
        If (work <> "") Then
            Me.DGVSection.Columns(1).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVSectionCol2)
        If (work <> "") Then
            Me.DGVSection.Columns(2).Width = Integer.Parse(work)
        End If
        ''プリンタ紙枚数
        work = GetReg(RegKey, RegDGVPrinterSumCol0)
        If (work <> "") Then
            Me.DGVPrinterSum.Columns(0).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVPrinterSumCol1)
        If (work <> "") Then
            Me.DGVPrinterSum.Columns(1).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVPrinterSumCol2)
        If (work <> "") Then
            Me.DGVPrinterSum.Columns(2).Width = Integer.Parse(work)
        End If
        ''ユーザー
        work = GetReg(RegKey, RegDGVUserCol0)
        If (work <> "") Then
            Me.DGVUser.Columns(0).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVUserCol1)
        If (work <> "") Then
            Me.DGVUser.Columns(1).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVUserCol2)
        If (work <> "") Then
            Me.DGVUser.Columns(2).Width = Integer.Parse(work)
        End If
        ''コンピュータ
        work = GetReg(RegKey, RegDGVComputerCol0)
        If (work <> "") Then
            Me.DGVComputer.Columns(0).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVComputerCol1)
        If (work <> "") Then
            Me.DGVComputer.Columns(1).Width = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDGVComputerCol2)
        If (work <> "") Then
            Me.DGVComputer.Columns(2).Width = Integer.Parse(work)
        End If

        '表示日付の設定値を取得

        DispIndex = 0
        ' Before any saved setting is read, the display range covers only the current month. For
        ' example, in March 2024 both ends are 2024/3.
        DispToY = Now.Year
        DispToM = Now.Month
        DispFromY = DispToY
        DispFromM = DispToM

        CalcY = Now.Year
        CalcM = Now.Month

        ' Each saved value replaces only its own default, so a registry holding just the To year
        ' still leaves the To month and both From values at the current month.
        work = GetReg(RegKey, RegDispIndex)
        If (work <> "") Then
            DispIndex = Integer.Parse(work)
        End If

        work = GetReg(RegKey, RegDispToY)
        If (work <> "") Then
            DispToY = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDispToM)
        If (work <> "") Then
            DispToM = Integer.Parse(work)
        End If

        work = GetReg(RegKey, RegDispFromY)
        If (work <> "") Then
            DispFromY = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegDispFromM)
        If (work <> "") Then
            DispFromM = Integer.Parse(work)
        End If

        work = GetReg(RegKey, RegCalcY)
        If (work <> "") Then
            CalcY = Integer.Parse(work)
        End If
        work = GetReg(RegKey, RegCalcM)
        If (work <> "") Then
            CalcM = Integer.Parse(work)
        End If

        '画面コントロールの設定
        lbToY.Text = DispToY.ToString
        lbToM.Text = DispToM.ToString
        lblY.Text = CalcY.ToString
        lblM.Text = CalcM.ToString
        ' Setting SelectedIndex can raise the combo box's change events. CB1Edit then runs with
        ' DispIndex and the restored date fields already in place.
        CB1.SelectedIndex = DispIndex
        CB1Edit()

        'グリッドの作成            
        DGVUserFrameMake()
        ' Each Chozen value is set to -1 right after its grid frame is built, before any data is
        ' loaded.
        ChozenUserNo = -1

        DGVComputerFrameMake()
        ChozenComputerNo = -1

        DGVSectionFrameMake()
        ChozenBusyoNo = -1

        DGVPrinterSumFrameMake()
        ChozenPrinterNo = -1
        ChozenPrinterBusyoDataNo = -1


        'ユーザー情報データ取込み
        UserInfoget()
        'プリンタ情報の取り込み
        PrinterInfoGet()
        '部門情報データ取込み
        SectionInfoget()


        '集計用配列の定義
        ReDim PrintPaperSumTable(UserCount, PrinterCount)
        ' These bounds come from UserCount, PrinterCount and ParentPrinterCount, so this must
        ' follow the three info loaders. ReDim bounds are inclusive: a UserCount of 3 gives
        ' indexes 0 to 3, which is four rows.
        ReDim ParentPrintPaperSumTable(UserCount, ParentPrinterCount)

        ReDim DTPrintPaperSumTable(PrinterCount)
        ReDim DTParentPrintPaperSumTable(ParentPrinterCount)

        '集計フラグ
        ComputerNameGetFlag = False

        ' The totals flag, the display mode and the counters below are reset last, after all data
        ' has loaded.
        DispData = DispModeCls.CncelMode

        '集計項目の初期化
        UPcntFP = 0
        CPcntFP = 0
        UcntFP = 0
        CcntFP = 0
        UDTcntFP = 0
        PDTcntFP = 0
        CDTcntFP = 0


    End Sub

    '   <summary>
    '   ユーザー情報の取込
    '   </summary>
    Private Sub UserInfoget()
        ' Rcnt only counts loop passes. Index is the value passed to RecordGet and used as the
        ' slot in UserTable.
        Dim Rcnt As Integer
        Dim Index As Integer

        '接続チェック
        If (DBOpen(DBFunctionInspect.cn1, DBPath, "1")) = False Then
            End
        End If

        '対象データ件数を取得
        If (RecordCountGet(DBFunctionInspect.cn1, DBFunctionInspect.cmd1, DBFunctionInspect.dr1, DBPath, "tblUserInfo", "", UserCount, "2")) = False Then
            End
        End If

        ' A count of 0 skips the loop, so UserTable is not dimensioned here and keeps whatever it
        ' held before.
        If UserCount >= 1 Then

            Index = 0

            For Rcnt = 1 To UserCount
                ' The record string passed to RecordGet is "" here, the same as in the count
                ' query. The "3" tag, like "1", "2" and "4", is passed with each database step of
                ' this routine.
                If (RecordGet(DBFunctionInspect.cn1, DBFunctionInspect.cmd1, DBFunctionInspect.dr1, DBPath, "tblUserInfo", "", Index, "3")) = False Then
                    End
                End If

                'ユーザー情報の取得と記録
                UserTableWk.UserID = 0
                ' Each field of the reused record UserTableWk is first reset to 0 or "". This
                ' stops a NULL column from keeping the value read from the previous row. GetInt32
                ' and GetString require columns 0 to 5 to hold Int32 and String values in this
                ' fixed order.
                If (DBFunctionInspect.dr1.IsDBNull(0) = False) Then
                    UserTableWk.UserID = DBFunctionInspect.dr1.GetInt32(0)
                End If

                UserTableWk.UserName = ""
                If (DBFunctionInspect.dr1.IsDBNull(1) = False) Then
                    UserTableWk.UserName = DBFunctionInspect.dr1.GetString(1)
                End If

                UserTableWk.SectionID = 0
                If (DBFunctionInspect.dr1.IsDBNull(2) = False) Then
                    UserTableWk.SectionID = DBFunctionInspect.dr1.GetInt32(2)
                End If

                UserTableWk.UserRealName = ""
                If (DBFunctionInspect.dr1.IsDBNull(3) = False) Then
                    UserTableWk.UserRealName = DBFunctionInspect.dr1.GetString(3)
                End If

                UserTableWk.TergetLevelID = 0
                If (DBFunctionInspect.dr1.IsDBNull(4) = False) Then
                    UserTableWk.TergetLevelID = DBFunctionInspect.dr1.GetInt32(4)
                End If

                UserTableWk.TargetLevelName = ""
                If (DBFunctionInspect.dr1.IsDBNull(5) = False) Then
                    UserTableWk.TargetLevelName = DBFunctionInspect.dr1.GetString(5)
                End If
                ' With an Index of 1, UserTable is recreated with its old elements discarded. For
                ' any other Index, ReDim Preserve keeps the existing elements while setting the
                ' upper bound to Index.
                If Index = 1 Then
                    ReDim UserTable(Index)
                Else
                    ReDim Preserve UserTable(Index)
                End If
                ' UserTableWk is a structure-style work record whose fields are copied into the
                ' array slot, so it can be reused on the next pass.
                UserTable(Index) = UserTableWk
            Next
        End If

        '接続クローズ
        If (DBClose(DBFunctionInspect.cn1, "4")) = False Then
            End
        End If
    End Sub
End Class
