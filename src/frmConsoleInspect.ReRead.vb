' Rebuilds the grid behind the selected tab from the print log table tblPrintingData, limited to
' the period condition that DateSQL writes into term_from. Each tab branch opens the data store
' with DBOpen, gets page totals through RecordSum or single rows through RecordCountGet and
' RecordGet, and closes the store with DBClose. It then rolls the totals up through the shared
' user, printer, computer and section tables and fills its DataGridView. The branch ends by
' copying DataArea's display mode, row count and current period fields into a set kept for that
' view. Any helper that returns False ends the whole application through End, not just the
' refresh.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Partial Public Class frmConsoleInspect
    Inherits System.Windows.Forms.Form

    Private Sub btnReRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReRead.Click
        Dim term_from As String = ""
        Dim recordCount As Integer
        Dim dataCount As Integer
        Dim sql As String
        Dim i, j, k, pid As Integer
        Dim record_no As Integer
        Dim chozen_printer_i As Integer
        Dim section_no As Integer
        Dim groupPrinterCount As Integer
        Dim count As Integer
        Dim wuser_id As String
        Dim wsection_id As String
        Dim sectionUserCount As Integer
        Dim userPageSum As Integer
        Dim wprinter_id As String

        ' The wait cursor is set and DoEvents is pumped so the cursor change is painted before the
        ' database loops start on the UI thread.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        Call TimeDiffCheck()

        ' Each tab index picks one report. Tabs 1 and 5 share the computer name list, and tabs 6
        ' and 7 share the section walk; tab 7 differs only by its extra printer filter.
        Select Case Tab.SelectedIndex
            Case 0  'ユーザー別・プリンター別
                'データストア検索条件（期間指定）文字列
                Call DateSQL(term_from)

                ' Every RecordSum call in the loops below goes through cn1, so the connection must
                ' be open before the first pair is queried, and it stays open until the loops
                ' finish.
                If DBOpen(cn1, DBPath, "21") = False Then End

                recordCount = 0

                'プリンター別レコード数配列用変数取得
                For i = 1 To UserCount

                    ' The inner loop runs one RecordSum query per user and printer pair, so
                    ' UserCount times PrinterCount queries are made. Each condition is built as
                    ' text, e.g. "UserID = 3 AND PrinterID = 12 AND " followed by the period
                    ' condition.
                    For j = 1 To PrinterCount
                        'SQL文作成
                        sql = "UserID = " & CStr(UserTable(i).UserID) & _
                            " AND " & _
                            "PrinterID = " & PrinterTable(j).PrinterID.ToString & _
                            " AND " & _
                            term_from

                        ' The cell is zeroed before RecordSum fills it, so a pair with no rows
                        ' reads 0 and does not keep an earlier refresh's total. The array is not
                        ' resized in this branch, so it must already span at least UserCount by
                        ' PrinterCount.
                        PrintPaperSumTable(i, j) = 0
                        If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", sql, PrintPaperSumTable(i, j), "DocumentPages", "23") = False Then End

                    Next j

                Next i


                ' The connection can be closed before the roll-up because the rest of this branch
                ' works only on the arrays in memory.
                If DBClose(cn1, "24") = False Then End

                'プリンター別レコード数配列用変数取得
                For i = 1 To UserCount
                    For j = 1 To ParentPrinterCount
                        ParentPrintPaperSumTable(i, j) = 0
                        For k = 1 To PrinterCount
                            ' A printer counts toward a parent when it is the parent itself or
                            ' names it as ParentPrinterID. Example: parent ID 5, printer 5 with 3
                            ' pages and printer 7 with ParentPrinterID 5 and 4 pages give 7. A
                            ' printer passing both tests is still added once, since both tests sit
                            ' in one If.
                            If PrinterTable(k).PrinterID = ParentPrinterTable(j).PrinterID Or PrinterTable(k).ParentPrinterID = ParentPrinterTable(j).PrinterID Then
                                ParentPrintPaperSumTable(i, j) = ParentPrintPaperSumTable(i, j) + PrintPaperSumTable(i, k)
                            End If
                        Next k
                    Next j
                Next i

                'グリッド行数設定
                With DGVUserPrinter

                    ' Setting RowCount to 1 drops the rows from the last read. Each Rows.Add below
                    ' runs before that row's cells are written, so row index recordCount always
                    ' exists when it is filled.
                    .RowCount = 1

                    recordCount = 0

                    'レコード行設定
                    For i = 1 To UserCount
                        For j = 1 To ParentPrinterCount
                            ' Only user and parent printer pairs with a nonzero total get a row,
                            ' so recordCount ends as the number of shown rows, not UserCount times
                            ' ParentPrinterCount.
                            If ParentPrintPaperSumTable(i, j) > 0 Then

                                .Rows.Add()
                                .Item(0, recordCount).Value = UserTable(i).UserName & "(" & UserTable(i).UserRealName & ")"
                                .Item(1, recordCount).Value = ParentPrinterTable(j).CommonPrinterName
                                ' The pattern adds thousands separators and keeps at least one
                                ' digit, so 1234567 shows as "1,234,567" and 0 shows as "0".
                                .Item(2, recordCount).Value = VB.Format(ParentPrintPaperSumTable(i, j), "##,###,###,##0")
                                recordCount = recordCount + 1
                            End If
                        Next j
                    Next i
                End With

                ' Records which report the grid now holds, and copies the current period and index
                ' into the fields kept for this view, so the range the rows were built from is
                ' stored beside the row count.
                DataArea.DispData = DispModeCls.PrintMode
                DataArea.UPcntFP = recordCount
                DataArea.DispFromYFP1 = DataArea.DispFromY
                DataArea.DispFromMFP1 = DataArea.DispFromM
                DataArea.DispToYFP1 = DataArea.DispToY
                DataArea.DispToMFP1 = DataArea.DispToM
                DataArea.DispIndexFP1 = DataArea.DispIndex

                Case 1  'パソコン別・プリンター別
                    ' ComputerNameGet runs only while ComputerNameGetFlag is False. With no
                    ' computer names there is nothing to group by, so the handler returns before
                    ' touching the grid.
                    If ComputerNameGetFlag = False Then
                        Call ComputerNameGet()
                    End If
                    If ComputerNameCount < 1 Then Exit Sub
                    ' ReDim without Preserve clears both arrays and sizes their rows to the larger
                    ' of UserCount and ComputerNameCount, so the same arrays fit both this
                    ' computer view and the user view of tab 0.
                    ReDim PrintPaperSumTable(Math.Max(UserCount, ComputerNameCount), PrinterCount)
                    ReDim ParentPrintPaperSumTable(Math.Max(UserCount, ComputerNameCount), ParentPrinterCount)

                    'データストア検索条件（期間指定）文字列
                    Call DateSQL(term_from)


                    If DBOpen(cn1, DBPath, "61") = False Then End
                    recordCount = 0
                    'プリンター別レコード数配列用変数取得
                    For i = 1 To ComputerNameCount

                    ' Single quotes in a computer name are doubled so the name stays inside its
                    ' SQL literal; e.g. PC'01 becomes 'PC''01'.
                    For j = 1 To PrinterCount

                        'SQL文作成
                        sql = "ComputerName = '" & Replace(ComputerNameTable(i), "'", "''") & "'" & _
                            " AND " & _
                            "PrinterID = " & PrinterTable(j).PrinterID.ToString & _
                            " AND " & _
                            term_from

                        
                        ' As in the user view, each cell is reset before RecordSum so computer and
                        ' printer pairs with no rows show zero.
                        PrintPaperSumTable(i, j) = 0
                        If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", sql, PrintPaperSumTable(i, j), "DocumentPages", "23") = False Then End

                    Next j

                Next i
                If DBClose(cn1, "64") = False Then End

                'プリンター別レコード数配列用変数取得
                For i = 1 To ComputerNameCount
                    For j = 1 To ParentPrinterCount
                        ParentPrintPaperSumTable(i, j) = 0
                        For k = 1 To PrinterCount
                            ' Uses the same parent rule as tab 0, with computers in place of users
                            ' as the rows.
                            If PrinterTable(k).PrinterID = ParentPrinterTable(j).PrinterID Or PrinterTable(k).ParentPrinterID = ParentPrinterTable(j).PrinterID Then
                                ParentPrintPaperSumTable(i, j) = ParentPrintPaperSumTable(i, j) + PrintPaperSumTable(i, k)
                            End If
                        Next k
                    Next j
                Next i

                'グリッド行数設定
                With DGVComputerPrinter

                    .RowCount = 1
                    recordCount = 0

                    'レコード行設定
                    For i = 1 To ComputerNameCount
                        For j = 1 To ParentPrinterCount
                            If ParentPrintPaperSumTable(i, j) > 0 Then
                                .Rows.Add()
                                ' The computer name is shown exactly as stored in
                                ' ComputerNameTable.
                                .Item(0, recordCount).Value = ComputerNameTable(i)
                                .Item(1, recordCount).Value = ParentPrinterTable(j).CommonPrinterName
                                .Item(2, recordCount).Value = VB.Format(ParentPrintPaperSumTable(i, j), "##,###,###,##0")
                                recordCount = recordCount + 1
                            End If
                        Next j
                    Next i
                End With

                ' Stores the mode, row count and period for the computer by printer view in its
                ' own DataArea fields.
                DataArea.DispData = DispModeCls.CPrintMode
                DataArea.CPcntFP = recordCount
                DataArea.DispFromYFP2 = DataArea.DispFromY
                DataArea.DispFromMFP2 = DataArea.DispFromM
                DataArea.DispToYFP2 = DataArea.DispToY
                DataArea.DispToMFP2 = DataArea.DispToM
                DataArea.DispIndexFP2 = DataArea.DispIndex

            Case 2  '全印刷データ
                'レコード数取得
                If DBOpen(cn1, DBPath, "201") = False Then End

                dataCount = 0

                'データストア検索条件（期間指定）文字列
                Call DateSQL(term_from)

                ' RecordCountGet returns the number of log rows inside the period. That count
                ' drives both the size warning and the number of RecordGet passes below.
                If RecordCountGet(cn1, cmd1, dr1, DBPath, "tblPrintingData", term_from, dataCount, "202") = False Then End

                ' Above DataDispCount the user is asked whether to go on, since every log row
                ' becomes a grid row. Answering No closes the connection and returns before the
                ' grid is cleared, so the previous contents stay.
                If dataCount > DataDispCount Then
                    sql = "表示するデータ数が" & CStr(DataDispCount) & "件を超えて" & dataCount.ToString & "件になりました。" & vbCrLf & "処理を実行しますか？" & vbCrLf & "メモリーオーバーで誤動作する危険性があります。"

                    If MsgBox(sql, MsgBoxStyle.YesNo, "epmConsolePortable") = MsgBoxResult.No Then
                        If DBClose(cn1, "203") = False Then End
                        Exit Sub
                    End If
                End If

                ' record_no starts at 0 and is handed to RecordGet on every pass, which leaves the
                ' current log row in dr1 for the column reads below.
                record_no = 0
                'グリッド行数設定
                With DGVPrint

                    .RowCount = 1

                    recordCount = 0

                    'レコード行設定
                    For i = 1 To dataCount

                        ' dr1 is read by column position: 0 user ID, 1 printer ID, 2 job name, 5
                        ' page count and 6 print time. Columns 3 and 4 are not used here.
                        If RecordGet(cn1, cmd1, dr1, DBPath, "tblPrintingData", term_from, record_no, "63") = False Then End

                        .Rows.Add()

                        '利用者の氏名を設定
                        With dr1
                            pid = .GetInt32(0)
                        End With

                        ' A linear search of UserTable maps the ID to a display name. If no user
                        ' matches, column 0 of that row stays empty.
                        For j = 1 To UserCount
                            If UserTable(j).UserID = pid Then
                                .Item(0, recordCount).Value = UserTable(j).UserName & "(" & UserTable(j).UserRealName & ")"
                                Exit For
                            End If
                        Next j

                        'プリンターIDよりマスター上の位置取得
                        With dr1
                            pid = .GetInt32(1)
                        End With

                        'プリンター名設定
                        For j = 1 To PrinterCount
                            ' This view shows the printer's own PrinterName, not the parent
                            ' CommonPrinterName, because its rows are single jobs and not group
                            ' totals.
                            If PrinterTable(j).PrinterID = pid Then
                                .Item(1, recordCount).Value = PrinterTable(j).PrinterName
                                Exit For
                            End If
                        Next j

                        'ジョブ名
                        .Item(2, recordCount).Value = dr1.GetString(2)

                        'ページ数
                        .Item(3, recordCount).Value = VB.Format(dr1.GetInt32(5), "##,###,###,##0")

                        '印刷時刻
                        .Item(4, recordCount).Value = dr1.GetDateTime(6).ToString

                        recordCount = recordCount + 1
                    Next i
                End With

                ' The connection stays open across the whole loop because dr1 is read after each
                ' RecordGet. It is closed only after all dataCount rows are in the grid.
                If DBClose(cn1, "203") = False Then End

                DataArea.DispData = DispModeCls.DataMode
                DataArea.DTcntFP = recordCount
                DataArea.DispFromYFPA = DataArea.DispFromY
                DataArea.DispFromMFPA = DataArea.DispFromM
                DataArea.DispToYFPA = DataArea.DispToY
                DataArea.DispToMFPA = DataArea.DispToM
                DataArea.DispIndexFPA = DataArea.DispIndex

            Case 3  'ユーザー別・日時
                'データストア検索条件（期間指定）文字列
                Call DateSQL(term_from)


                If DBOpen(cn1, DBPath, "301") = False Then End

                recordCount = 0
                'グリッド行数設定
                With DGVUserData

                    .RowCount = 1
                    recordCount = 0
                    ' One row is added for every user, including users with no pages in the
                    ' period, unlike the pair view of tab 0.
                    For i = 1 To UserCount
                        'SQL文作成
                        sql = "UserID = " & UserTable(i).UserID.ToString & _
                            " AND " & _
                            term_from

                        
                        ' count receives this user's DocumentPages total and is written to the row
                        ' before the next user's query reuses it.
                        If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", sql, count, "DocumentPages", "302") = False Then End

                        .Rows.Add()

                        '行:利用者の氏名とページ数設定
                        .Item(0, recordCount).Value = UserTable(i).UserName & "(" & UserTable(i).UserRealName & ")"

                        .Item(1, recordCount).Value = VB.Format(count, "##,###,###,##0")
                        recordCount = recordCount + 1
                    Next i

                End With

                If DBClose(cn1, "303") = False Then End

                DataArea.DispData = DispModeCls.UserDataMode
                DataArea.UDTcntFP = recordCount
                DataArea.DispFromYFPB = DataArea.DispFromY
                DataArea.DispFromMFPB = DataArea.DispFromM
                DataArea.DispToYFPB = DataArea.DispToY
                DataArea.DispToMFPB = DataArea.DispToM
                DataArea.DispIndexFPB = DataArea.DispIndex

            Case 4  'プリンター別・日時
                'データストア検索条件（期間指定）文字列
                Call DateSQL(term_from)


                If DBOpen(cn1, DBPath, "401") = False Then End

                recordCount = 0
                'プリンター別レコード数配列用変数取得
                For i = 1 To PrinterCount
                    'SQL文作成
                    sql = "PrinterID = " & PrinterTable(i).PrinterID.ToString & _
                        " AND " & _
                        term_from

                        
                    ' DTPrintPaperSumTable is not resized here, so it must already hold at least
                    ' PrinterCount entries.
                    If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", sql, DTPrintPaperSumTable(i), "DocumentPages", "402") = False Then End

                Next i


                'プリンター別レコード数配列用変数取得
                For i = 1 To ParentPrinterCount
                    ' Each parent gets the totals of every printer whose own ID or ParentPrinterID
                    ' equals the parent's ID, as in tab 0.
                    DTParentPrintPaperSumTable(i) = 0
                    For j = 1 To PrinterCount
                        If PrinterTable(j).PrinterID = ParentPrinterTable(i).PrinterID Or PrinterTable(j).ParentPrinterID = ParentPrinterTable(i).PrinterID Then
                            DTParentPrintPaperSumTable(i) = DTParentPrintPaperSumTable(i) + DTPrintPaperSumTable(j)
                        End If
                    Next j
                Next i

                'グリッド行数設定
                With DGVPrinter

                    .RowCount = 1
                    recordCount = 0

                    ' Every parent printer gets a row, even one with a zero total.
                    For i = 1 To ParentPrinterCount

                        .Rows.Add()

                        '行::プリンター名とページ数設定
                        .Item(0, recordCount).Value = ParentPrinterTable(i).CommonPrinterName
                        .Item(1, recordCount).Value = VB.Format(DTParentPrintPaperSumTable(i), "##,###,###,##0")
                        recordCount = recordCount + 1
                    Next i

                End With

                ' The connection opened for the totals stays open through the roll-up and grid
                ' fill, and is closed only here.
                If DBClose(cn1, "403") = False Then End

                DataArea.DispData = DispModeCls.PrinterDataMode
                DataArea.PDTcntFP = recordCount
                DataArea.DispFromYFPC = DataArea.DispFromY
                DataArea.DispFromMFPC = DataArea.DispFromM
                DataArea.DispToYFPC = DataArea.DispToY
                DataArea.DispToMFPC = DataArea.DispToM
                DataArea.DispIndexFPC = DataArea.DispIndex

            Case 5  'パソコン別・日時
                'パソコン名取得
                If ComputerNameGetFlag = False Then
                    Call ComputerNameGet()
                End If
                If ComputerNameCount < 1 Then Exit Sub

                'データストア検索条件（期間指定）文字列
                Call DateSQL(term_from)


                If DBOpen(cn1, DBPath, "501") = False Then End
                recordCount = 0

                With DGVComputerData

                    .RowCount = 1
                    recordCount = 0

                    For i = 1 To ComputerNameCount

                        ' Quotes are doubled as in tab 1. One RecordSum per computer gives that
                        ' computer's page total for the period.
                        sql = "ComputerName = '" & Replace(ComputerNameTable(i), "'", "''") & "' AND " & term_from

                        
                        If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", sql, count, "DocumentPages", "502") = False Then End

                        .Rows.Add()

                        '行:パソコン名と出力枚数設定
                        .Item(0, recordCount).Value = ComputerNameTable(i)
                        .Item(1, recordCount).Value = VB.Format(count, "##,###,###,##0")
                        recordCount = recordCount + 1
                    Next i

                End With

                If DBClose(cn1, "503") = False Then End

                DataArea.DispData = DispModeCls.ComputerDataMode
                DataArea.CDTcntFP = recordCount
                DataArea.DispFromYFPD = DataArea.DispFromY
                DataArea.DispFromMFPD = DataArea.DispFromM
                DataArea.DispToYFPD = DataArea.DispToY
                DataArea.DispToMFPD = DataArea.DispToM
                DataArea.DispIndexFPD = DataArea.DispIndex

            Case 6  '部署
                'ユーザーデータ内格納数
                ReDim BusyoSum(SectionCount, 3)
                For i = 1 To SectionCount
                    BusyoSum(i, 1) = 0
                    BusyoSum(i, 2) = 0
                    BusyoSum(i, 3) = 0
                Next i

                'ユーザー配列設定(部署ID)
                If DBOpen(cn1, DBPath, "901") = False Then End

                'print_paper_count設定
                For i = 1 To SectionCount
                    'レコード数取得
                    'SQL文作成
                    section_no = 0
                    ' The section filter runs against tblUserInfo through cmd2 and dr2. This keeps
                    ' that reader apart from cmd1 and dr1, which the per-user RecordSum uses
                    ' inside the same loop.
                    wsection_id = "SectionID = " & SectionTable(i).SectionID.ToString

                    If RecordCountGet(cn1, cmd2, dr2, DBPath, "tblUserInfo", wsection_id, sectionUserCount, "902") = False Then End

                    If sectionUserCount > 0 Then

                        ' section_no starts at 0 for each section and is passed on every
                        ' RecordGet, so each pass takes the next user of that section. The count
                        ' from RecordCountGet sets how many passes run.
                        For count = 1 To sectionUserCount

                            'レコードポインタを進める
                            If RecordGet(cn1, cmd2, dr2, DBPath, "tblUserInfo", wsection_id, section_no, "903") = False Then End

                            With dr2
                                ' The user's ID from column 0 becomes a prefix such as "UserID =
                                ' 42 AND ", and the period condition is appended to it.
                                wuser_id = "UserID = " & .GetInt32(0).ToString & " AND "
                            End With

                            'データストア検索条件（期間指定）文字列
                            Call DateSQL(term_from)

                            sql = wuser_id & term_from

                            
                            ' Here userPageSum receives one user's page total, which is then
                            ' added into the section's column 1.
                            If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", sql, userPageSum, "DocumentPages", "904") = False Then End

                            ' Column 1 ends as the sum over every user whose tblUserInfo row
                            ' carries this SectionID.
                            BusyoSum(i, 1) = BusyoSum(i, 1) + userPageSum

                        Next count
                    End If
                Next i

                ' The roll-up below needs column 1 complete for every section, so it runs as a
                ' second pass after all queries are done and the connection is closed.
                If DBClose(cn1, "905") = False Then End


                '下位部署加算
                For i = 1 To SectionCount
                    ' GetLowerSection fills the shared LowerSection list and LowerSectionCount for
                    ' section i. Both are read right after the call, before the next section's
                    ' call overwrites them.
                    GetLowerSection(SectionTable(i).SectionID, i)

                    If LowerSectionCount > 0 Then
                        For j = 1 To LowerSectionCount

                            For k = 1 To SectionCount

                                ' Each listed section is matched to its BusyoSum row by SectionID,
                                ' and its own total is added to column 2. If no row matches,
                                ' nothing is added.
                                If LowerSection(j).SectionID = SectionTable(k).SectionID Then
                                    BusyoSum(i, 2) = BusyoSum(i, 2) + BusyoSum(k, 1)
                                    Exit For
                                End If
                            Next k
                            ' Column 3 gets the same additions except for the section itself.
                            ' Example: own total 100, with a list holding itself, B with 30 and C
                            ' with 20, gives column 2 = 150 and column 3 = 50.
                            If LowerSection(j).SectionID <> SectionTable(i).SectionID Then
                                For k = 1 To SectionCount

                                    If LowerSection(j).SectionID = SectionTable(k).SectionID Then
                                        BusyoSum(i, 3) = BusyoSum(i, 3) + BusyoSum(k, 1)
                                        Exit For
                                    End If
                                Next k
                            End If
                        Next j
                    End If
                Next i

                With DGVBusyoData


                    ' Rows are written at i - 1, which equals recordCount here because every
                    ' section gets exactly one row.
                    .RowCount = 1
                    recordCount = 0

                    For i = 1 To SectionCount

                        .Rows.Add()

                        '部署名設定
                        .Item(0, i - 1).Value = SectionTable(i).SectionName
                        .Item(1, i - 1).Value = SectionTable(i).SectionFullName
                        .Item(2, i - 1).Value = VB.Format(BusyoSum(i, 1), "#,###,###,##0")
                        ' Grid columns 3 and 4 take BusyoSum columns 3 and 2 in that order, so the
                        ' lower sections only total appears before the combined total.
                        .Item(3, i - 1).Value = VB.Format(BusyoSum(i, 3), "#,###,###,##0")
                        .Item(4, i - 1).Value = VB.Format(BusyoSum(i, 2), "#,###,###,##0")

                        recordCount = recordCount + 1

                    Next i
                End With

                DataArea.DispData = DispModeCls.BusyoDataMode
                DataArea.EDTcntFP = recordCount
                DataArea.DispFromYFPE = DataArea.DispFromY
                DataArea.DispFromMFPE = DataArea.DispFromM
                DataArea.DispToYFPE = DataArea.DispToY
                DataArea.DispToMFPE = DataArea.DispToM
                DataArea.DispIndexFPE = DataArea.DispIndex

            Case 7  'プリンター・部署
                ' An index below 1 means no parent printer is chosen, so the handler returns
                ' without reading anything.
                If ChozenPrinterBusyoDataNo < 1 Then Exit Sub

                groupPrinterCount = 0

                '対象プリンター
                For chozen_printer_i = 1 To PrinterCount
                    ' Collects every printer in the chosen parent's group with the same own ID or
                    ' ParentPrinterID test used elsewhere. PrinterSum is created with its first
                    ' entry and then grown with ReDim Preserve, so earlier entries are kept.
                    If PrinterTable(chozen_printer_i).PrinterID = ParentPrinterTable(ChozenPrinterBusyoDataNo).PrinterID Or PrinterTable(chozen_printer_i).ParentPrinterID = ParentPrinterTable(ChozenPrinterBusyoDataNo).PrinterID Then
                        groupPrinterCount = groupPrinterCount + 1
                        If groupPrinterCount = 1 Then
                            ReDim PrinterSum(groupPrinterCount)
                        Else
                            ReDim Preserve PrinterSum(groupPrinterCount)
                        End If

                        With PrinterSum(groupPrinterCount)
                            .PrinterID = PrinterTable(chozen_printer_i).PrinterID
                            .PrinterName = PrinterTable(chozen_printer_i).PrinterName
                            ' PageCount is only reset here; this view's page totals go into
                            ' BusyoSum instead.
                            .PageCount = 0
                        End With
                    End If
                Next chozen_printer_i

                wprinter_id = ""


                If groupPrinterCount > 0 Then

                    '検索式に対象プリンター指定を加える
                    For i = 1 To groupPrinterCount
                        ' Builds an OR list of the group's printer IDs; e.g. IDs 5 and 7 give
                        ' "PrinterID =5 OR PrinterID =7", and the last entry gets no trailing OR.
                        wprinter_id = wprinter_id & "PrinterID =" & PrinterSum(i).PrinterID.ToString
                        If i <> groupPrinterCount Then
                            wprinter_id = wprinter_id & " OR "
                        End If
                    Next i
                End If

                If wprinter_id <> "" Then
                    ' The parentheses keep the OR list together when it is joined with AND below,
                    ' so the user and period conditions apply to every printer of the group.
                    wprinter_id = "(" & wprinter_id & ")"
                End If

                'ユーザー配列設定(部署ID)
                ReDim BusyoSum(SectionCount, 3)
                For i = 1 To SectionCount
                    BusyoSum(i, 1) = 0
                    BusyoSum(i, 2) = 0
                    BusyoSum(i, 3) = 0
                Next i

                If DBOpen(cn1, DBPath, "901") = False Then End

                'print_paper_count設定
                For i = 1 To SectionCount
                    'レコード数取得
                    'SQL文作成
                    section_no = 0
                    wsection_id = "SectionID = " & SectionTable(i).SectionID.ToString

                    If RecordCountGet(cn1, cmd2, dr2, DBPath, "tblUserInfo", wsection_id, sectionUserCount, "902") = False Then End

                    If sectionUserCount > 0 Then

                        For count = 1 To sectionUserCount

                            'レコードポインタを進める
                            If RecordGet(cn1, cmd2, dr2, DBPath, "tblUserInfo", wsection_id, section_no, "903") = False Then End

                            With dr2
                                wuser_id = "UserID = " & .GetInt32(0).ToString & " AND "
                            End With

                            'データストア検索条件（期間指定）文字列
                            Call DateSQL(term_from)

                            ' Unlike tab 6, the per-user sum is also limited to the group's
                            ' printers, so column 1 counts only pages printed on the chosen group.
                            sql = wuser_id & term_from & " AND " & wprinter_id

                            
                            'ユーザー内レコードページ数計算
                            If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", sql, userPageSum, "DocumentPages", "904") = False Then End

                            BusyoSum(i, 1) = BusyoSum(i, 1) + userPageSum

                        Next count
                    End If
                Next i

                If DBClose(cn1, "905") = False Then End


                '下位部署加算
                For i = 1 To SectionCount
                    ' The roll-up into columns 2 and 3 follows the same rules as tab 6.
                    GetLowerSection(SectionTable(i).SectionID, i)

                    If LowerSectionCount > 0 Then
                        For j = 1 To LowerSectionCount
                            For k = 1 To SectionCount

                                If LowerSection(j).SectionID = SectionTable(k).SectionID Then
                                    BusyoSum(i, 2) = BusyoSum(i, 2) + BusyoSum(k, 1)
                                    Exit For
                                End If
                            Next k

                            If LowerSection(j).SectionID <> SectionTable(i).SectionID Then
                                For k = 1 To SectionCount

                                    If LowerSection(j).SectionID = SectionTable(k).SectionID Then
                                        BusyoSum(i, 3) = BusyoSum(i, 3) + BusyoSum(k, 1)
                                        Exit For
                                    End If

                                Next k
                            End If
                        Next j
                    End If
                Next i

                With DGVPrinterBusyoData

                    .RowCount = 1
                    recordCount = 0

                    For i = 1 To SectionCount

                        .Rows.Add()

                        '部署名設定
                        .Item(0, i - 1).Value = SectionTable(i).SectionName
                        .Item(1, i - 1).Value = SectionTable(i).SectionFullName
                        .Item(2, i - 1).Value = VB.Format(BusyoSum(i, 1), "#,###,###,##0")
                        .Item(3, i - 1).Value = VB.Format(BusyoSum(i, 3), "#,###,###,##0")
                        .Item(4, i - 1).Value = VB.Format(BusyoSum(i, 2), "#,###,###,##0")

                        recordCount = recordCount + 1

                    Next i
                End With

                DataArea.DispData = DispModeCls.PrinterBusyoDataMode
                DataArea.FDTcntFP = recordCount
                DataArea.DispFromYFPF = DataArea.DispFromY
                DataArea.DispFromMFPF = DataArea.DispFromM
                DataArea.DispToYFPF = DataArea.DispToY
                DataArea.DispToMFPF = DataArea.DispToM
                DataArea.DispIndexFPF = DataArea.DispIndex
                ' Also stores which parent printer the section totals were built for, next to the
                ' period fields.
                DataArea.DispSelectPrinterNoF = DataArea.ChozenPrinterBusyoDataNo

        End Select

        ' Restores the normal cursor once the selected branch has filled its grid.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub

End Class
