' Handles the inspection console form's menu and button events: stepping year/month counters,
' recording the entry picked on certain tabs, page setup, printing, print preview and CSV export.
' The print, preview and CSV commands share one sequence. DispCheck3 may stop a large raw-data
' view. DispEdit or CSVEdit then runs before DispData and PrintData are checked for an empty or
' cancelled result. Only after that check does DispFinalEdit or CSVFinalEdit put a title, period
' and column header in front of PrintData. All of this reads and writes form-level state such as
' DispData, PrintData and many per-view period fields, so the call order matters.
Partial Public Class frmConsoleInspect
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps the end period back one month and borrows from the year when needed: month 1 of year Y
    ''' becomes month 12 of year Y-1. The start period moves back by the same month unless CB1's
    ''' selected index is 13, in which case only the end moves. The year labels are rewritten only
    ''' when a rollover happens; the month labels are rewritten every time.
    ''' </summary>
    Private Sub BtnMDwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles BtnMDwn.Click

        DispToM -= 1
        If DispToM < 1 Then
            DispToY -= 1
            lbToY.Text = DispToY.ToString
            DispToM = 12
        End If
        lbToM.Text = DispToM.ToString

        If CB1.SelectedIndex <> 13 Then
            DispFromM -= 1
            If DispFromM < 1 Then
                DispFromY -= 1
                lbFromY.Text = DispFromY.ToString
                DispFromM = 12
            End If
            lbFromM.Text = DispFromM.ToString
        End If

    End Sub

    ''' <summary>
    ''' Changes CalcY by one with no range check and refreshes lblY; CalcM and lblM are left
    ''' untouched.
    ''' </summary>
    Private Sub btnFYUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnFYUp.Click
        CalcY += 1
        lblY.Text = CalcY.ToString
    End Sub

    Private Sub btnFYDwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnFYDwn.Click
        CalcY -= 1
        lblY.Text = CalcY.ToString
    End Sub

    ''' <summary>
    ''' Advances CalcM and carries into CalcY: from month 12 it wraps to 1 and the year goes up by
    ''' one, so both labels are refreshed in that case.
    ''' </summary>
    Private Sub btnFMUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnFMUp.Click
        CalcM += 1
        If CalcM > 12 Then
            CalcY += 1
            lblY.Text = CalcY.ToString
            CalcM = 1
        End If
        lblM.Text = CalcM.ToString
    End Sub

    ''' <summary>
    ''' Mirror of btnFMUp: from month 1 it wraps to 12 and CalcY drops by one.
    ''' </summary>
    Private Sub btnFMDwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnFMDwn.Click
        CalcM -= 1
        If CalcM < 1 Then
            CalcY -= 1
            lblY.Text = CalcY.ToString
            CalcM = 12
        End If
        lblM.Text = CalcM.ToString
    End Sub

    ''' <summary>
    ''' Stores the chosen combo entry as a 1-based number (SelectedIndex 0 becomes 1) in the
    ''' variable for the current tab. Tabs 8, 9, 10 and 11 feed ChozenBusyoNo, ChozenPrinterNo,
    ''' ChozenUserNo and ChozenComputerNo in that order. On any other tab the change is ignored, and
    ''' a cleared combo with SelectedIndex -1 would store 0.
    ''' </summary>
    Private Sub cbKind_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cbKind.SelectedIndexChanged

        Select Case Tab.SelectedIndex
            Case 8
                ChozenBusyoNo = cbKind.SelectedIndex + 1
            Case 9
                ChozenPrinterNo = cbKind.SelectedIndex + 1
            Case 10
                ChozenUserNo = cbKind.SelectedIndex + 1
            Case 11
                ChozenComputerNo = cbKind.SelectedIndex + 1
        End Select

    End Sub

    ''' <summary>
    ''' Seeds the page setup dialog with PrintDocument1 and its current default settings, so the
    ''' user edits the values already in effect.
    ''' </summary>
    Private Sub プリンタの設定ZToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles プリンタの設定ZToolStripMenuItem.Click
        'PageSettingsの設定
        With PageSetupDialog1
            .Document = PrintDocument1
            .PageSettings = PrintDocument1.DefaultPageSettings
        End With

        'ページ設定ダイアログボックスを表示する
        If PageSetupDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The settings are copied back only on OK, so Cancel leaves later printing unchanged.
            PrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings
        End If

    End Sub

    ''' <summary>
    ''' Print command, whose steps must stay in this order. DispCheck3 can stop before any work is
    ''' done, and DispEdit runs before the check that reads DispData and PrintData. DispFinalEdit
    ''' comes after that check because the header it adds would make PrintData non-empty.
    ''' </summary>
    Private Sub 印刷ToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles 印刷ToolStripMenuItem.Click

        ' A False result here aborts before PrintData is built or touched.
        If DispCheck3() = False Then Exit Sub
        DispEdit("")
        ' Both conditions are evaluated with Or; either a cancelled view or an empty text shows
        ' the no-data message and stops.
        If DispData = DispModeCls.CncelMode Or PrintData = "" Then
            MsgBox("データは表示されていません。", , "epmConsolePortable")
            Exit Sub
        End If

        DispFinalEdit()
        ' Once DispFinalEdit has run, cancelling the print dialog still leaves the header in front
        ' of PrintData.
        PrintDialog1.Document = PrintDocument1

        If PrintDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        PrintDocument1.Print()

    End Sub


    ''' <summary>
    ''' Returns False only when the view is in DataMode, DTcntFP exceeds DataDispCount, and the user
    ''' answers No to the warning; every other path returns True. For example, with DataDispCount
    ''' 1000, a DTcntFP of 1000 gives no prompt while 1001 triggers it. The message states both
    ''' counts and warns of memory exhaustion.
    ''' </summary>
    Function DispCheck3() As Boolean
        ' Default result, so the early exits below return True.
        DispCheck3 = True
        If DispData <> DispModeCls.DataMode Then Exit Function
        If DTcntFP <= DataDispCount Then Exit Function

        Dim buf As String = "表示するデータ数が" & CStr(DataDispCount) & "件を超えて" _
            & DTcntFP.ToString & "件になりました。" & Chr(13) & Chr(10) _
            & "処理を実行しますか？" & Chr(13) & Chr(10) _
            & "メモリーオーバーで誤動作する危険性があります。"

        ' A Yes answer leaves the result True and lets the caller go on to build the large output.
        If MsgBox(buf, MsgBoxStyle.YesNo, "epmConsolePortable") = MsgBoxResult.No Then
            DispCheck3 = False
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Preview uses the same check, build, empty-check and header steps as printing. PreView is
    ''' shown modally and closed once that dialog returns.
    ''' </summary>
    Private Sub 印刷プレビューPToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles 印刷プレビューPToolStripMenuItem.Click

        If DispCheck3() = False Then Exit Sub
        DispEdit("")
        If DispData = DispModeCls.CncelMode Or PrintData = "" Then
            MsgBox("データは表示されていません。", , "epmConsolePortable")
            Exit Sub
        End If

        DispFinalEdit()
        PreView.ShowDialog()
        PreView.Close()

    End Sub

    ''' <summary>
    ''' CSV export: CSVEdit is called with a comma separator and the same emptiness check applies.
    ''' CSVFinalEdit then adds the CSV header before the save dialog appears, so cancelling the
    ''' dialog still leaves the header in PrintData.
    ''' </summary>
    Private Sub CSV出力VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CSV出力VToolStripMenuItem.Click

        If DispCheck3() = False Then Exit Sub
        CSVEdit(",")
        If DispData = DispModeCls.CncelMode Or PrintData = "" Then
            MsgBox("データは表示されていません。", , "epmConsolePortable")
            Exit Sub
        End If

        CSVFinalEdit()

        '保存先ファイル名を取得する
        With SFD
            ' Clearing FileName stops a previous export's name from being offered again.
            .FileName = ""
            .Title = "名前を付けて保存"
            .Filter = "csvﾌｧｲﾙ (*.csv)|*.csv" 'フィルタを設定する
        End With

        Dim result As DialogResult = SFD.ShowDialog()
        ' Only Cancel aborts; any other dialog result goes on with SFD.FileName.
        If result = DialogResult.Cancel Then
            Exit Sub
        End If

        Dim bufname As String = SFD.FileName

        ' DoEvents lets the wait cursor appear before the file write starts.
        Cursor.Current = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        Dim intFile As Integer
        Try
            intFile = FreeFile()                        ' ファイル番号割り当て
            ' Append mode adds to an existing file instead of replacing it, so exporting twice to
            ' one file stacks both exports. PrintLine then writes the whole PrintData string plus
            ' a line terminator in one call.
            FileOpen(intFile, bufname, OpenMode.Append)     ' ファイルオープン
            PrintLine(intFile, PrintData)               ' データを出力
            FileClose(intFile)                          ' ファイルがクローズ
            Cursor.Current = Cursors.Default
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            System.Windows.Forms.Application.DoEvents()
            MsgBox("ファイル出力中にエラーが発生しました。", , "epmConsolePortable")
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Adds a report header in front of PrintData for the current DispData. The header is a title,
    ''' a blank line, the period line, a blank line, a dashed rule and a padded column-heading line.
    ''' Each Case reads its own period variables (suffixes FP1, FP2, FPA to FPF, or FPH, FPG, FP1,
    ''' FP2 for the single-month modes), not the DispFromY/DispToY fields that BtnMDwn changes. A
    ''' DispData value that matches no Case leaves PrintData unchanged. Each call adds another
    ''' header, so it must run once per build.
    ''' </summary>
    Private Sub DispFinalEdit()

        Dim wk As String

        Select Case DispData
            Case DispModeCls.PrintMode
                wk = "ユーザ別×プリンタ別" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "　　集計期間："
                If DispIndexFP1 <> 13 Then
                    wk = wk & DispFromYFP1.ToString & "年"
                    wk = wk & DispFromMFP1.ToString & "月　～　"
                    wk = wk & DispToYFP1.ToString & "年"
                    wk = wk & DispToMFP1.ToString & "月"
                Else
                    wk = wk & "　～　"
                    wk = wk & DispToYFP1.ToString & "年"
                    wk = wk & DispToMFP1.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                wk = wk & "----------------------------------------------------------------------------------" & Chr(13) & Chr(10)
                ' Column titles are padded with spaces to fixed widths before going through MidB.
                ' The first name column is padded to 40 and the printer to 32, while the count
                ' uses PadLeft to 8, so its title sits at the right of its column.
                wk = wk & MidB("ユーザ名".PadRight(40, " "), 1, 40) _
                        & MidB("プリンタ名".PadRight(32, " "), 1, 32) _
                        & MidB("枚数".PadLeft(8, " "), 1, 10) & Chr(13) & Chr(10)
                ' The header goes in front of the existing rows, so the rows stay in the order
                ' they were built.
                PrintData = wk & PrintData
            Case DispModeCls.CPrintMode
                wk = "コンピュータ別×プリンタ別" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "　　集計期間："
                If DispIndexFP2 <> 13 Then
                    wk = wk & DispFromYFP2.ToString & "年"
                    wk = wk & DispFromMFP2.ToString & "月　～　"
                    wk = wk & DispToYFP2.ToString & "年"
                    wk = wk & DispToMFP2.ToString & "月"
                Else
                    wk = wk & "　～　"
                    wk = wk & DispToYFP2.ToString & "年"
                    wk = wk & DispToMFP2.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                wk = wk & "----------------------------------------------------------------------------------" & Chr(13) & Chr(10)
                wk = wk & MidB("コンピュータ名".PadRight(40, " "), 1, 40) _
                        & MidB("プリンタ名".PadRight(32, " "), 1, 32) _
                        & MidB("枚数".PadLeft(8, " "), 1, 10) & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            ' The raw-data view has the widest heading: user, printer, computer, count and print
            ' time columns.
            Case DispModeCls.DataMode
                wk = "印刷データ" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "　　集計期間："
                If DispIndexFPA <> 13 Then
                    wk = wk & DispFromYFPA.ToString & "年"
                    wk = wk & DispFromMFPA.ToString & "月　～　"
                    wk = wk & DispToYFPA.ToString & "年"
                    wk = wk & DispToMFPA.ToString & "月"
                Else
                    wk = wk & "　～　"
                    wk = wk & DispToYFPA.ToString & "年"
                    wk = wk & DispToMFPA.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                wk = wk & "----------------------------------------------------------------------------------" & Chr(13) & Chr(10)
                wk = wk & MidB("ユーザ名".PadRight(40, " "), 1, 40) _
                        & MidB("プリンタ名".PadRight(32, " "), 1, 32) _
                        & MidB("コンピュータ名".PadRight(32, " "), 1, 32) _
                        & MidB("枚数".PadLeft(8, " "), 1, 10) _
                        & MidB(" 印刷日時".PadRight(20, " "), 1, 20) & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            Case DispModeCls.UserDataMode
                wk = "ユーザ別" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "　　集計期間："
                If DispIndexFPB <> 13 Then
                    wk = wk & DispFromYFPB.ToString & "年"
                    wk = wk & DispFromMFPB.ToString & "月　～　"
                    wk = wk & DispToYFPB.ToString & "年"
                    wk = wk & DispToMFPB.ToString & "月"
                Else
                    wk = wk & "　～　"
                    wk = wk & DispToYFPB.ToString & "年"
                    wk = wk & DispToMFPB.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                wk = wk & "----------------------------------------------------------------------------------" & Chr(13) & Chr(10)
                wk = wk & MidB("ユーザ名".PadRight(40, " "), 1, 40) _
                        & MidB("枚数".PadLeft(8, " "), 1, 10) & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            Case DispModeCls.PrinterDataMode
                wk = "プリンタ別" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "　　集計期間："
                If DispIndexFPC <> 13 Then
                    wk = wk & DispFromYFPC.ToString & "年"
                    wk = wk & DispFromMFPC.ToString & "月　～　"
                    wk = wk & DispToYFPC.ToString & "年"
                    wk = wk & DispToMFPC.ToString & "月"
                Else
                    wk = wk & "　～　"
                    wk = wk & DispToYFPC.ToString & "年"
                    wk = wk & DispToMFPC.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                wk = wk & "----------------------------------------------------------------------------------" & Chr(13) & Chr(10)
                wk = wk & MidB("プリンタ名".PadRight(40, " "), 1, 40) _
                        & MidB("枚数".PadLeft(8, " "), 1, 10) & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            Case DispModeCls.ComputerDataMode
                wk = "コンピュータ別" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "　　集計期間："
                If DispIndexFPD <> 13 Then
                    wk = wk & DispFromYFPD.ToString & "年"
                    wk = wk & DispFromMFPD.ToString & "月　～　"
                    wk = wk & DispToYFPD.ToString & "年"
                    wk = wk & DispToMFPD.ToString & "月"
                Else
                    wk = wk & "　～　"
                    wk = wk & DispToYFPD.ToString & "年"
                    wk = wk & DispToMFPD.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                wk = wk & "----------------------------------------------------------------------------------" & Chr(13) & Chr(10)
                wk = wk & MidB("コンピュータ名".PadRight(40, " "), 1, 40) _
                        & MidB("枚数".PadLeft(8, " "), 1, 10) & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            ' Department views have name and hierarchy columns, followed by three count columns:
            ' own department, lower levels only, and total.
            Case DispModeCls.BusyoDataMode
                wk = "部署別" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "　　集計期間："
                If DispIndexFPE <> 13 Then
                    wk = wk & DispFromYFPE.ToString & "年"
                    wk = wk & DispFromMFPE.ToString & "月　～　"
                    wk = wk & DispToYFPE.ToString & "年"
                    wk = wk & DispToMFPE.ToString & "月"
                Else
                    wk = wk & "　～　"
                    wk = wk & DispToYFPE.ToString & "年"
                    wk = wk & DispToMFPE.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                wk = wk & "----------------------------------------------------------------------------------" & Chr(13) & Chr(10)
                wk = wk & MidB("部署名".PadRight(20, " "), 1, 20) & MidB("部署階層".PadRight(60, " "), 1, 60) _
                        & MidB("枚数(該当部署)".PadLeft(8, " "), 1, 16) _
                        & MidB("　枚数(下位のみ)".PadLeft(9, " "), 1, 18) _
                        & MidB("　　枚数(全体)".PadLeft(8, " "), 1, 16) & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            ' Adds the selected printer's name, looked up in ParentPrinterTable by
            ' DispSelectPrinterNoF, as an extra line before the period.
            Case DispModeCls.PrinterBusyoDataMode
                wk = "プリンタ別部署別" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & "　　プリンタ名：" _
                    & ParentPrinterTable(DispSelectPrinterNoF).CommonPrinterName _
                    & Chr(13) & Chr(10)
                wk = wk & "　　集計期間："
                If DispIndexFPF <> 13 Then
                    wk = wk & DispFromYFPF.ToString & "年"
                    wk = wk & DispFromMFPF.ToString & "月　～　"
                    wk = wk & DispToYFPF.ToString & "年"
                    wk = wk & DispToMFPF.ToString & "月"
                Else
                    wk = wk & "　～　"
                    wk = wk & DispToYFPF.ToString & "年"
                    wk = wk & DispToMFPF.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                wk = wk & "----------------------------------------------------------------------------------" & Chr(13) & Chr(10)
                wk = wk & MidB("部署名".PadRight(20, " "), 1, 20) & MidB("部署階層".PadRight(60, " "), 1, 60) _
                        & MidB("枚数(該当部署)".PadLeft(8, " "), 1, 16) _
                        & MidB("　枚数(下位のみ)".PadLeft(9, " "), 1, 18) _
                        & MidB("　　枚数(全体)".PadLeft(8, " "), 1, 16) & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            ' The four single-subject modes differ from the range modes in four ways. They show
            ' one year and month (here CalcYFPH and CalcMFPH) instead of a range, with no index-13
            ' branch. They use a shorter dashed rule and have month, this-year and previous-year
            ' count columns. The department name comes from SectionTable indexed by PrintBusyoNo.
            Case DispModeCls.HierarchyMode
                wk = "部署別別集計" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & "　　部署名："
                wk = wk & SectionTable(PrintBusyoNo).SectionFullName _
                                        & Chr(13) & Chr(10)
                wk = wk & "　　集計期間："
                wk = wk & CalcYFPH.ToString & "年"
                wk = wk & CalcMFPH.ToString & "月"
                wk = wk & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                wk = wk & "--------------------------------------------------" & Chr(13) & Chr(10)
                wk = wk & MidB("　　月　　", 1, 10)
                wk = wk & MidB("　　　　　今年度枚数", 1, 20) _
                        & MidB("　　　　　前年度枚数", 1, 20) & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            ' The printer name comes from ParentPrinterTable(PrintPrinterNo); the layout otherwise
            ' matches HierarchyMode.
            Case DispModeCls.PrinterSumMode
                wk = "プリンタ別集計" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & "　　プリンタ名："
                wk = wk & ParentPrinterTable(PrintPrinterNo).CommonPrinterName _
                                        & Chr(13) & Chr(10)
                wk = wk & "　　集計期間："
                wk = wk & CalcYFPG.ToString & "年"
                wk = wk & CalcMFPG.ToString & "月"
                wk = wk & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                wk = wk & "--------------------------------------------------" & Chr(13) & Chr(10)
                wk = wk & MidB("　　月　　", 1, 10)
                wk = wk & MidB("　　　　　今年度枚数", 1, 20) _
                        & MidB("　　　　　前年度枚数", 1, 20) & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            ' The user is shown as UserName followed by UserRealName in parentheses, both from
            ' UserTable(PrintUserNo).
            Case DispModeCls.UserMode
                wk = "ユーザ別集計" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & "　　ユーザ名："
                wk = wk & UserTable(PrintUserNo).UserName _
                            & "(" & UserTable(PrintUserNo).UserRealName & ")" _
                            & Chr(13) & Chr(10)
                wk = wk & "　　集計期間："
                wk = wk & CalcYFP1.ToString & "年"
                wk = wk & CalcMFP1.ToString & "月"
                wk = wk & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                wk = wk & "--------------------------------------------------" & Chr(13) & Chr(10)
                wk = wk & MidB("　　月　　", 1, 10) _
                        & MidB("　　　　　今年度枚数", 1, 20) _
                        & MidB("　　　　　前年度枚数", 1, 20) _
                        & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            ' ComputerNameTable is indexed directly by PrintComputerNo and its entry is
            ' concatenated as the name.
            Case DispModeCls.ComputerMode
                wk = "コンピュータ別集計" & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                    & "　　コンピュータ名："
                wk = wk & ComputerNameTable(PrintComputerNo) _
                                        & Chr(13) & Chr(10)
                wk = wk & "　　集計期間："
                wk = wk & CalcYFP2.ToString & "年"
                wk = wk & CalcMFP2.ToString & "月"
                wk = wk & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                wk = wk & "--------------------------------------------------" & Chr(13) & Chr(10)
                wk = wk & MidB("　　月　　", 1, 10)
                wk = wk & MidB("　　　　　今年度枚数", 1, 20) _
                        & MidB("　　　　　前年度枚数", 1, 20) _
                        & Chr(13) & Chr(10)
                PrintData = wk & PrintData
        End Select


    End Sub

    ''' <summary>
    ''' CSV counterpart of DispFinalEdit, using the same modes and the same period variables. Here
    ''' the header is comma-separated, with no padding, blank lines or dashed rule, and the column
    ''' line is a plain comma list. A DispData value that matches no Case leaves PrintData
    ''' unchanged, and each call adds another header.
    ''' </summary>
    Private Sub CSVFinalEdit()

        Dim wk As String

        Select Case DispData
            Case DispModeCls.PrintMode
                wk = "ユーザ別×プリンタ別" & Chr(13) & Chr(10)
                wk = wk & "集計期間,"
                ' The period is split into four cells, as in 'FromY年,FromM月,ToY年,ToM月'. When the
                ' index is 13, the two start cells are left empty with ',,' so the end year and
                ' month stay in the third and fourth cells.
                If DispIndexFP1 <> 13 Then
                    wk = wk & DispFromYFP1.ToString & "年,"
                    wk = wk & DispFromMFP1.ToString & "月,"
                    wk = wk & DispToYFP1.ToString & "年,"
                    wk = wk & DispToMFP1.ToString & "月"
                Else
                    wk = wk & ",,"
                    wk = wk & DispToYFP1.ToString & "年,"
                    wk = wk & DispToMFP1.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10)
                wk = wk & "ユーザ名,プリンタ名,枚数" & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            Case DispModeCls.CPrintMode
                wk = "コンピュータ別×プリンタ別" & Chr(13) & Chr(10)
                wk = wk & "集計期間,"
                If DispIndexFP2 <> 13 Then
                    wk = wk & DispFromYFP2.ToString & "年,"
                    wk = wk & DispFromMFP2.ToString & "月,"
                    wk = wk & DispToYFP2.ToString & "年,"
                    wk = wk & DispToMFP2.ToString & "月"
                Else
                    wk = wk & ",,"
                    wk = wk & DispToYFP2.ToString & "年,"
                    wk = wk & DispToMFP2.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10)
                wk = wk & "コンピュータ名,プリンタ名,枚数" & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            Case DispModeCls.DataMode
                wk = "印刷データ" & Chr(13) & Chr(10)
                wk = wk & "集計期間,"
                If DispIndexFPA <> 13 Then
                    wk = wk & DispFromYFPA.ToString & "年,"
                    wk = wk & DispFromMFPA.ToString & "月,"
                    wk = wk & DispToYFPA.ToString & "年,"
                    wk = wk & DispToMFPA.ToString & "月"
                Else
                    wk = wk & ",,"
                    wk = wk & DispToYFPA.ToString & "年,"
                    wk = wk & DispToMFPA.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10)
                wk = wk & "ユーザ名,プリンタ名,コンピュータ名,枚数,印刷日時" & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            Case DispModeCls.UserDataMode
                wk = "ユーザ別" & Chr(13) & Chr(10)
                wk = wk & "集計期間,"
                If DispIndexFPB <> 13 Then
                    wk = wk & DispFromYFPB.ToString & "年,"
                    wk = wk & DispFromMFPB.ToString & "月,"
                    wk = wk & DispToYFPB.ToString & "年,"
                    wk = wk & DispToMFPB.ToString & "月"
                Else
                    wk = wk & ",,"
                    wk = wk & DispToYFPB.ToString & "年,"
                    wk = wk & DispToMFPB.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10)
                wk = wk & "ユーザ名,枚数" & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            Case DispModeCls.PrinterDataMode
                wk = "プリンタ別" & Chr(13) & Chr(10)
                wk = wk & "集計期間,"
                If DispIndexFPC <> 13 Then
                    wk = wk & DispFromYFPC.ToString & "年,"
                    wk = wk & DispFromMFPC.ToString & "月,"
                    wk = wk & DispToYFPC.ToString & "年,"
                    wk = wk & DispToMFPC.ToString & "月"
                Else
                    wk = wk & ",,"
                    wk = wk & DispToYFPC.ToString & "年,"
                    wk = wk & DispToMFPC.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10)
                wk = wk & "プリンタ名,枚数" & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            Case DispModeCls.ComputerDataMode
                wk = "コンピュータ別" & Chr(13) & Chr(10)
                wk = wk & "集計期間,"
                If DispIndexFPD <> 13 Then
                    wk = wk & DispFromYFPD.ToString & "年,"
                    wk = wk & DispFromMFPD.ToString & "月,"
                    wk = wk & DispToYFPD.ToString & "年,"
                    wk = wk & DispToMFPD.ToString & "月"
                Else
                    wk = wk & ",,"
                    wk = wk & DispToYFPD.ToString & "年,"
                    wk = wk & DispToMFPD.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10)
                wk = wk & "コンピュータ名,枚数" & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            Case DispModeCls.BusyoDataMode
                wk = "部署別" & Chr(13) & Chr(10)
                wk = wk & "集計期間,"
                If DispIndexFPE <> 13 Then
                    wk = wk & DispFromYFPE.ToString & "年,"
                    wk = wk & DispFromMFPE.ToString & "月,"
                    wk = wk & DispToYFPE.ToString & "年,"
                    wk = wk & DispToMFPE.ToString & "月"
                Else
                    wk = wk & ",,"
                    wk = wk & DispToYFPE.ToString & "年,"
                    wk = wk & DispToMFPE.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10)
                wk = wk & "部署名,部署階層,枚数(該当部署),枚数(下位のみ),枚数(下位全体)" & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            Case DispModeCls.PrinterBusyoDataMode
                ' The printer name is wrapped in double quotes so a comma inside it does not split
                ' the cell.
                wk = "プリンタ別部署別" & Chr(13) & Chr(10) _
                    & "プリンタ名,""" _
                    & ParentPrinterTable(DispSelectPrinterNoF).CommonPrinterName _
                    & """" _
                    & Chr(13) & Chr(10)
                wk = wk & "集計期間,"
                If DispIndexFPF <> 13 Then
                    wk = wk & DispFromYFPF.ToString & "年,"
                    wk = wk & DispFromMFPF.ToString & "月,"
                    wk = wk & DispToYFPF.ToString & "年,"
                    wk = wk & DispToMFPF.ToString & "月"
                Else
                    wk = wk & ",,"
                    wk = wk & DispToYFPF.ToString & "年,"
                    wk = wk & DispToMFPF.ToString & "月"
                End If
                wk = wk & Chr(13) & Chr(10)
                wk = wk & "部署名,部署階層,枚数(該当部署),枚数(下位のみ),枚数(下位全体)" & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            ' Single-month modes put the year and month in two cells after the period label and
            ' use month, this-year and previous-year columns.
            Case DispModeCls.HierarchyMode
                wk = "部署別集計" & Chr(13) & Chr(10) & "部署名," & """" _
                                         & SectionTable(PrintBusyoNo).SectionFullName _
                                        & """" & Chr(13) & Chr(10)
                wk = wk & "集計期間,"
                wk = wk & CalcYFPH.ToString & "年,"
                wk = wk & CalcMFPH.ToString & "月"
                wk = wk & Chr(13) & Chr(10)
                wk = wk & "月,今年度枚数,前年度枚数" & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            Case DispModeCls.PrinterSumMode
                wk = "プリンタ別集計" & Chr(13) & Chr(10) & "プリンタ名," & """" _
                             & ParentPrinterTable(PrintPrinterNo).CommonPrinterName _
                                        & """" & Chr(13) & Chr(10)
                wk = wk & "集計期間,"
                wk = wk & CalcYFPG.ToString & "年,"
                wk = wk & CalcMFPG.ToString & "月"
                wk = wk & Chr(13) & Chr(10)
                wk = wk & "月,今年度枚数,前年度枚数" & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            Case DispModeCls.UserMode
                ' UserName and UserRealName share one quoted cell, joined by a comma inside the
                ' quotes, so the pair stays in a single column.
                wk = "ユーザ別集計" & Chr(13) & Chr(10) _
                        & "ユーザ名,""" & UserTable(PrintUserNo).UserName _
                        & "," & UserTable(PrintUserNo).UserRealName _
                        & """" & Chr(13) & Chr(10)
                wk = wk & "集計期間,"
                wk = wk & CalcYFP1.ToString & "年,"
                wk = wk & CalcMFP1.ToString & "月"
                wk = wk & Chr(13) & Chr(10)
                wk = wk & "月,今年度枚数,前年度枚数" & Chr(13) & Chr(10)
                PrintData = wk & PrintData
            Case DispModeCls.ComputerMode
                ' The computer name is quoted the same way as the other name cells, so it stays in
                ' one cell.
                wk = "コンピュータ別集計" & Chr(13) & Chr(10) & "コンピュータ名," & """" _
                                        & ComputerNameTable(PrintComputerNo) _
                                        & """" & Chr(13) & Chr(10)
                wk = wk & "集計期間,"
                wk = wk & CalcYFP2.ToString & "年,"
                wk = wk & CalcMFP2.ToString & "月"
                wk = wk & Chr(13) & Chr(10)
                wk = wk & "月,今年度枚数,前年度枚数" & Chr(13) & Chr(10)
                PrintData = wk & PrintData
        End Select

    End Sub



End Class
