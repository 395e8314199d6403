' Builds date-range conditions for SQL WHERE clauses using #-delimited date literals. It also runs
' the monthly page-count aggregation behind the Calc button for four tabs: a section with all its
' descendants, a printer group, a single user, and a computer name. For each target, CalcDateSQL
' produces twelve one-month windows starting at CalcY/CalcM, plus the same months one year
' earlier. Each window is joined with an ID condition and passed to RecordSum over DocumentPages
' in tblPrintingData. Results go into the shared YSumTable (column 1 current year, column 2 prior
' year, row 13 the total) and are then written to the tab's grid. Section targets rely on
' GetLowerSection, and computer targets rely on ComputerNameGet having filled ComputerNameTable on
' an earlier click.
Option Strict On
Imports System.Data.OleDb
Partial Public Class frmConsoleInspect
    Inherits System.Windows.Forms.Form

    'SQL文で指示する日付期間を作成-----------------------------------------------------------
    Private Sub DateSQL(ByRef DSS As String)
        ' DSS is rebuilt from scratch each call, so a previous value passed in is discarded. The
        ' result is a half-open range whose upper bound is the first day of the month after
        ' DispToY/DispToM, so the whole end month is included without naming its last day.
        DSS = ""
        ' The lower bound is added only while the From-year label is shown; with it hidden, the
        ' clause keeps just the upper bound and covers everything before the end month.
        If lbFromY.Visible = True Then
            DSS = "dbDateTime >= #" & lbFromY.Text & "/" & lbFromM.Text & "/1# AND "
        End If
        ' The upper bound is always present, so the clause is never empty.
        DSS = DSS & "dbDateTime < #"
        ' December rolls into January of the next year: with DispToM = 12 the bound is (DispToY +
        ' 1)/1/1, while DispToM = 5 gives DispToY/6/1.
        If DispToM = 12 Then
            DSS = DSS & (DispToY + 1).ToString & "/1/1#"
        Else
            DSS = DSS & DispToY.ToString & "/" & (DispToM + 1).ToString & "/1#"
        End If
    End Sub

    'SQL文で指示する指定年月差の期間を作成-------------------------------------------------
    Private Sub CalcDateSQL(ByVal i As Integer, ByRef DSS As String, ByVal Sw As Boolean)
        ' Computes month i (1 to 12) of the window starting at CalcY/CalcM. With CalcM in 1..12,
        ' CalcM + 11 is at most 23, so one wrap is enough: CalcM = 5 and i = 10 give m = 14, which
        ' becomes month 2 of CalcY + 1.
        Dim y As Integer = CalcY
        Dim m As Integer = CalcM + i - 1
        If m > 12 Then
            y = y + 1
            m = m - 12
        End If

        DSS = ""
        ' Sw = True selects the month itself, and False selects the same calendar month one year
        ' earlier, so each i lines up a current-year and a prior-year bucket.
        If Sw = True Then
            DSS = "dbDateTime >= #" & y.ToString & "/" & m.ToString & "/1# AND "
            DSS = DSS & "dbDateTime < #"
            ' The upper bound is the first of the next month, exclusive; for m = 12 it is January
            ' 1 of the following year.
            If m = 12 Then
                DSS = DSS & (y + 1).ToString & "/1/1#"
            Else
                DSS = DSS & y.ToString & "/" & (m + 1).ToString & "/1#"
            End If
        Else
            DSS = "dbDateTime >= #" & (y - 1).ToString & "/" & m.ToString & "/1# AND "
            DSS = DSS & "dbDateTime < #"
            If m = 12 Then
                ' y - 1 + 1 equals y, so December of the prior year ends at January 1 of year y.
                DSS = DSS & (y - 1 + 1).ToString & "/1/1#"
            Else
                DSS = DSS & (y - 1).ToString & "/" & (m + 1).ToString & "/1#"
            End If
        End If
    End Sub
    'baseSectionの下位セクションをすべて取り出す-------------------------------------------
    Private Sub GetLowerSection(ByVal UpperID As Integer, ByVal Bno As Integer)
        Dim Gno As Integer

        ' Rebuilds LowerSection as a 1-based list with the base section at index 1, followed by
        ' every descendant reachable through ParentSectionID links in SectionTable; index 0 is
        ' never used.
        LowerSectionCount = 1
        ReDim LowerSection(1)

        Gno = 1
        LowerSection(Gno).SectionID = UpperID
        LowerSection(Gno).SectionName = SectionTable(Bno).SectionName
        ' The root's parent is stored as 0 whatever its real parent is, so the list describes only
        ' the subtree.
        LowerSection(Gno).ParentSectionID = 0
        LowerSection(Gno).SectionLevel = SectionTable(Bno).SectionLevel
        LowerSection(Gno).SectionFullName = SectionTable(Bno).SectionFullName

        ' Gno walks the list in order like a queue: each entry's children are appended at the end
        ' and later become Gno themselves, which collects grandchildren and deeper levels.
        Gno = 1
        Do
            Dim FirstGet As Boolean = False     '追加する下位が発見された時Trueとなる
            If SectionCount > 0 Then
                ' Bno is reused as the loop counter; because it is ByVal, the caller's value is
                ' unaffected.
                For Bno = 1 To SectionCount
                    If LowerSection(Gno).SectionID = SectionTable(Bno).ParentSectionID Then
                        Dim Same As Boolean = False
                        ' Sections already in the list are skipped. This stops children being
                        ' added twice on the repeated pass and keeps a cyclic parent chain from
                        ' growing the list forever.
                        For Ko = 1 To LowerSectionCount
                            If LowerSection(Ko).SectionID = SectionTable(Bno).SectionID Then
                                Same = True
                                Exit For
                            End If
                        Next
                        If Same = False Then
                            LowerSectionCount = LowerSectionCount + 1
                            ReDim Preserve LowerSection(LowerSectionCount)
                            LowerSection(LowerSectionCount).SectionID = SectionTable(Bno).SectionID
                            LowerSection(LowerSectionCount).SectionName = SectionTable(Bno).SectionName
                            LowerSection(LowerSectionCount).ParentSectionID = SectionTable(Bno).ParentSectionID
                            LowerSection(LowerSectionCount).SectionLevel = SectionTable(Bno).SectionLevel
                            LowerSection(LowerSectionCount).SectionFullName = SectionTable(Bno).SectionFullName

                            FirstGet = True
                        End If
                    End If
                Next
            End If
            ' Gno advances only after a pass that added nothing. A pass that added children is
            ' repeated for the same Gno; that repeat finds only duplicates, so Gno then moves on.
            ' Example: a root with children A and B gets A and B on pass 1, nothing on pass 2,
            ' then Gno moves to A.
            If FirstGet = False Then
                Gno = Gno + 1
            End If
        Loop Until Gno > LowerSectionCount
    End Sub

    '集計ボタンクリック-----------------------------------------------------------------------------------------
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnCalc.Click
        Dim i As Integer
        Dim Kcount As Integer
        Dim SelectSQL As String
        Dim ThisYearSQL As String = ""
        Dim LastYearSQL As String = ""

        TimeDiffCheck()
        ' The selected tab picks the target: 8 is a section tree, 9 a printer group, 10 a single
        ' user, 11 a computer name. Any other tab does nothing here.
        Select Case Tab.SelectedIndex
            Case 8
                Dim k As Integer
                Dim WhereSQL As String, UserSQL As String
                Dim Reccnt As Integer, Record As Integer, X As Integer

                ' DGVクリア
                Call DGVSectionFrameMake()

                ' The grid is cleared before this check, so a click with no section chosen just
                ' leaves an empty grid.
                If ChozenBusyoNo < 1 Then Exit Sub

                ' DoEvents lets the wait cursor paint before the long run of synchronous queries.
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                'baseSectionの下位セクションをすべて取り出す-------------------------------------------

                Call GetLowerSection(SectionTable(ChozenBusyoNo).SectionID, ChozenBusyoNo)

                'YSumTableを初期化

                For i = 1 To 13
                    ' Row 13 is cleared too because it accumulates the yearly total later; without
                    ' this, totals from an earlier click would carry over.
                    YSumTable(i, 1) = 0
                    YSumTable(i, 2) = 0
                Next

                ' A failure in any database helper ends the whole program through End instead of
                ' returning to the form.
                If DBOpen(cn1, DBPath, "801") = False Then
                    End
                End If

                'printingDataテーブルから直近１年間を対象とした内容を取り出す--------------------------
                For k = 1 To LowerSectionCount
                    ' Users are looked up per entry of LowerSection, so the pages counted cover
                    ' the base section and all its descendants.
                    WhereSQL = "SectionID = " & LowerSection(k).SectionID.ToString
                    If RecordCountGet(cn1, cmd2, dr2, DBPath, "tblUserInfo", WhereSQL, Reccnt, "802") = False Then
                        End
                    End If

                    If Reccnt > 0 Then
                        ' Record starts at 0 and is handed to RecordGet on each of the Reccnt
                        ' iterations; column 0 of the row read into dr2 is used as the UserID.
                        Record = 0
                        For X = 1 To Reccnt
                            If RecordGet(cn1, cmd2, dr2, DBPath, "tblUserInfo", WhereSQL, Record, "803") = False Then
                                End
                            End If

                            ' The trailing " AND " lets the date range from CalcDateSQL be
                            ' appended directly.
                            UserSQL = "UserID = " & dr2.GetInt32(0).ToString & " AND "

                            ' Each user costs 24 RecordSum queries, twelve current months and
                            ' twelve prior-year months, each added into the running monthly
                            ' totals.
                            For i = 1 To 12
                                CalcDateSQL(i, ThisYearSQL, True)
                                If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", UserSQL & ThisYearSQL, Kcount, "DocumentPages", "804") = False Then
                                    End
                                End If
                                YSumTable(i, 1) = YSumTable(i, 1) + Kcount
                            Next i

                            For i = 1 To 12
                                CalcDateSQL(i, LastYearSQL, False)
                                If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", UserSQL & LastYearSQL, Kcount, "DocumentPages", "805") = False Then
                                    End
                                End If

                                YSumTable(i, 2) = YSumTable(i, 2) + Kcount
                            Next
                        Next
                    End If
                Next

                If DBClose(cn1, "806") = False Then
                    End
                End If

                With DGVSection
                    For i = 1 To 12
                        ' Grid row i - 1 holds month i. The format adds thousands separators and
                        ' still shows 0 for an empty month.
                        .Item(1, i - 1).Value = Format(YSumTable(i, 1), "#,###,###,##0")
                        .Item(2, i - 1).Value = Format(YSumTable(i, 2), "#,###,###,##0")

                        '年度計の加算
                        YSumTable(13, 1) = YSumTable(13, 1) + YSumTable(i, 1)
                        YSumTable(13, 2) = YSumTable(13, 2) + YSumTable(i, 2)
                    Next
                    '年度計を記入
                    .Item(1, 12).Value = Format(YSumTable(13, 1), "#,###,###,##0")
                    ' Grid row 12 is the thirteenth row and shows the yearly totals accumulated in
                    ' the loop above.
                    .Item(2, 12).Value = Format(YSumTable(13, 2), "#,###,###,##0")

                End With

                ' Stores what was aggregated (row count, display name, start year and month,
                ' selected index) in this tab's own set of fields, separate from the other tabs'
                ' copies.
                HScntFP = 12
                SelectName = SectionTable(ChozenBusyoNo).SectionFullName
                CalcYFPH = CalcY
                CalcMFPH = CalcM
                PrintBusyoNo = ChozenBusyoNo

                Cursor.Current = Cursors.Default
                Application.DoEvents()

            Case 9
                Dim GcountX As Integer, j As Integer
                Dim GroupSQL As String

                ' DGVクリア
                Call DGVPrinterSumFrameMake()

                If ChozenPrinterNo < 1 Then Exit Sub

                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                'グループに対応するプリンタを抽出-------------------------

                GcountX = 0
                ' Collects the group's printers: the entry whose PrinterID equals the chosen
                ' parent's ID, plus every entry that lists that ID as its ParentPrinterID.
                For i = 1 To PrinterCount
                    If PrinterTable(i).PrinterID = ParentPrinterTable(ChozenPrinterNo).PrinterID Or _
                    PrinterTable(i).ParentPrinterID = ParentPrinterTable(ChozenPrinterNo).PrinterID Then
                        GcountX = GcountX + 1
                        ' The first match resets PrinterSum with a plain ReDim, discarding the
                        ' previous click's list, and later matches grow it with Preserve. If
                        ' nothing matches, GcountX stays 0, the summing loop is skipped and the
                        ' grid shows zeros.
                        If GcountX = 1 Then
                            ReDim PrinterSum(GcountX)
                        Else
                            ReDim Preserve PrinterSum(GcountX)
                        End If
                        PrinterSum(GcountX).PrinterID = PrinterTable(i).PrinterID
                        PrinterSum(GcountX).PrinterName = PrinterTable(i).PrinterName
                        ' PageCount is zeroed for each listed printer; the monthly sums below go
                        ' into YSumTable, not into this field.
                        PrinterSum(GcountX).PageCount = 0
                    End If
                Next
                'YSumTableを初期化

                For i = 1 To 13
                    YSumTable(i, 1) = 0
                    YSumTable(i, 2) = 0
                Next

                If DBOpen(cn1, DBPath, "701") = False Then
                    End
                End If

                'printingDataテーブルから直近１年間を対象とした内容を取り出す--------------------------
                For j = 1 To GcountX
                    ' Each printer gets its own 24 queries, and the results for every printer in
                    ' the group are added into the same monthly buckets.
                    GroupSQL = "PrinterID = " & PrinterSum(j).PrinterID.ToString & " AND "
                    For i = 1 To 12
                        CalcDateSQL(i, ThisYearSQL, True)
                        If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", GroupSQL & ThisYearSQL, Kcount, "DocumentPages", "702") = False Then
                            End
                        End If

                        YSumTable(i, 1) = YSumTable(i, 1) + Kcount

                    Next i

                    For i = 1 To 12
                        CalcDateSQL(i, LastYearSQL, False)
                        If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", GroupSQL & LastYearSQL, Kcount, "DocumentPages", "703") = False Then
                            End
                        End If

                        YSumTable(i, 2) = YSumTable(i, 2) + Kcount

                    Next
                Next

                If DBClose(cn1, "704") = False Then
                    End
                End If

                With DGVPrinterSum
                    For i = 1 To 12
                        .Item(1, i - 1).Value = Format(YSumTable(i, 1), "#,###,###,##0")
                        .Item(2, i - 1).Value = Format(YSumTable(i, 2), "#,###,###,##0")

                        '年度計の加算
                        YSumTable(13, 1) = YSumTable(13, 1) + YSumTable(i, 1)
                        YSumTable(13, 2) = YSumTable(13, 2) + YSumTable(i, 2)
                    Next
                    '年度計を記入
                    .Item(1, 12).Value = Format(YSumTable(13, 1), "#,###,###,##0")
                    .Item(2, 12).Value = Format(YSumTable(13, 2), "#,###,###,##0")
                End With

                GScntFP = 12
                SelectName = ParentPrinterTable(ChozenPrinterNo).CommonPrinterName
                CalcYFPG = CalcY
                CalcMFPG = CalcM
                PrintPrinterNo = ChozenPrinterNo

                Cursor.Current = Cursors.Default
                Application.DoEvents()

            Case 10
                ' DGVクリア
                Call DGVUserFrameMake()

                If ChozenUserNo < 1 Then Exit Sub
                Cursor.Current = Cursors.WaitCursor
                Application.DoEvents()

                'YSumTableを初期化

                For i = 1 To 13
                    YSumTable(i, 1) = 0
                    YSumTable(i, 2) = 0
                Next

                If DBOpen(cn1, DBPath, "31") = False Then
                    End
                End If

                'printingDataテーブルから直近１年間を対象とした内容を取り出す--------------------------
                SelectSQL = "UserID = " & UserTable(ChozenUserNo).UserID.ToString & " AND "
                ' The user condition is built once and joined with each month's range. RecordSum
                ' is given the YSumTable cell directly instead of going through Kcount.
                For i = 1 To 12
                    CalcDateSQL(i, ThisYearSQL, True)
                    If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", SelectSQL & ThisYearSQL, YSumTable(i, 1), "DocumentPages", "23") = False Then
                        End
                    End If
                Next i

                For i = 1 To 12
                    CalcDateSQL(i, LastYearSQL, False)
                    If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", SelectSQL & LastYearSQL, YSumTable(i, 2), "DocumentPages", "23") = False Then
                        End
                    End If
                Next

                If DBClose(cn1, "36") = False Then
                    End
                End If

                With DGVUser
                    For i = 1 To 12
                        .Item(1, i - 1).Value = Format(YSumTable(i, 1), "#,###,###,##0")
                        .Item(2, i - 1).Value = Format(YSumTable(i, 2), "#,###,###,##0")

                        '年度計の加算
                        YSumTable(13, 1) = YSumTable(13, 1) + YSumTable(i, 1)
                        YSumTable(13, 2) = YSumTable(13, 2) + YSumTable(i, 2)
                    Next
                    '年度計を記入
                    .Item(1, 12).Value = Format(YSumTable(13, 1), "#,###,###,##0")
                    .Item(2, 12).Value = Format(YSumTable(13, 2), "#,###,###,##0")
                End With

                UcntFP = 12
                ' The display name combines UserName with UserRealName in parentheses.
                SelectName = UserTable(ChozenUserNo).UserName & "(" & UserTable(ChozenUserNo).UserRealName & ")"
                CalcYFP1 = CalcY
                CalcMFP1 = CalcM
                PrintUserNo = ChozenUserNo

                Cursor.Current = Cursors.Default
                Application.DoEvents()

            Case 11
                ' Tab 11 works in two steps. While the computer-name list is not loaded, a click
                ' only loads it into cbKind and relabels the button; later clicks aggregate the
                ' name chosen there.
                If ComputerNameGetFlag = False Then
                    Cursor.Current = Cursors.WaitCursor
                    Application.DoEvents()

                    Call ComputerNameGet()

                    ' If no names are found, ComputerNameGetFlag stays False, the button keeps its
                    ' label, and the next click tries loading again.
                    If ComputerNameCount > 0 Then
                        For i = 1 To ComputerNameCount
                            cbKind.Items.Add(ComputerNameTable(i))
                        Next
                        MsgBox("コンピュータ名を取り出しました。", MsgBoxStyle.OkOnly, "epmConsolePortable")
                        btnCalc.Text = "集計"
                    End If

                    Cursor.Current = Cursors.Default
                    Application.DoEvents()
                Else

                    If ChozenComputerNo < 1 Then Exit Sub
                    Cursor.Current = Cursors.WaitCursor
                    Application.DoEvents()
                    Call DGVComputerFrameMake()

                    'YSumTableを初期化

                    For i = 1 To 13
                        YSumTable(i, 1) = 0
                        YSumTable(i, 2) = 0
                    Next

                    If DBOpen(cn1, DBPath, "51") = False Then
                        End
                    End If

                    'printingDataテーブルから直近１年間を対象とした内容を取り出す--------------------------
                    SelectSQL = "ComputerName = '" & Replace(ComputerNameTable(ChozenComputerNo).ToString, "'", "''") & "' AND "
                    ' The condition above doubles any single quote in the computer name, so the
                    ' name stays one string literal inside the WHERE clause.
                    For i = 1 To 12
                        CalcDateSQL(i, ThisYearSQL, True)
                        If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", SelectSQL & ThisYearSQL, YSumTable(i, 1), "DocumentPages", "23") = False Then
                            End
                        End If
                    Next i

                    For i = 1 To 12
                        CalcDateSQL(i, LastYearSQL, False)
                        If RecordSum(cn1, cmd1, dr1, DBPath, "tblPrintingData", SelectSQL & LastYearSQL, YSumTable(i, 2), "DocumentPages", "23") = False Then
                            End
                        End If
                    Next

                    If DBClose(cn1, "56") = False Then
                        End
                    End If

                    With DGVComputer
                        For i = 1 To 12
                            .Item(1, i - 1).Value = Format(YSumTable(i, 1), "#,###,###,##0")
                            .Item(2, i - 1).Value = Format(YSumTable(i, 2), "#,###,###,##0")

                            '年度計の加算
                            YSumTable(13, 1) = YSumTable(13, 1) + YSumTable(i, 1)
                            YSumTable(13, 2) = YSumTable(13, 2) + YSumTable(i, 2)
                        Next
                        '年度計を記入
                        .Item(1, 12).Value = Format(YSumTable(13, 1), "#,###,###,##0")
                        .Item(2, 12).Value = Format(YSumTable(13, 2), "#,###,###,##0")
                    End With

                    CcntFP = 12
                    SelectName = ComputerNameTable(ChozenComputerNo)
                    CalcYFP2 = CalcY
                    CalcMFP2 = CalcM
                    PrintComputerNo = ChozenComputerNo

                    Cursor.Current = Cursors.Default
                    Application.DoEvents()

                End If
        End Select
    End Sub
    'ComputerName抽出--------------------------------------------------------------------------
    Private Sub ComputerNameGet()
        Dim Gno As Integer, X As Integer, Gcount As Integer, Cno As Integer
        Dim Same As Boolean

        ' Rebuilds ComputerNameTable from scratch as a 1-based list of the distinct ComputerName
        ' values in tblPrintingData.
        ComputerNameCount = 0

        If DBOpen(cn1, DBPath, "41") = False Then
            End
        End If

        ' Gcount is the number of distinct names; each one is then read in turn with X passed to
        ' RecordDistinctGet.
        If RecordDistinctCountGet(cn1, cmd1, dr1, DBPath, "tblPrintingData", "", "ComputerName", Gcount, "42") = False Then
            End
        End If
        If Gcount > 0 Then
            X = 0
            For Gno = 1 To Gcount
                If RecordDistinctGet(cn1, cmd1, dr1, DBPath, "tblPrintingData", "", "ComputerName", X, "43") = False Then
                    End
                End If

                ' The first name resets the table with a plain ReDim. Later names are appended
                ' with Preserve only if not already present, so the list stays unique even if a
                ' read repeats a value.
                If ComputerNameCount < 1 Then
                    ComputerNameCount = 1
                    ReDim ComputerNameTable(ComputerNameCount)
                    ComputerNameTable(ComputerNameCount) = dr1.GetString(0)
                Else
                    Same = False
                    For Cno = 1 To ComputerNameCount
                        If ComputerNameTable(Cno) = dr1.GetString(0) Then
                            Same = True
                            Exit For
                        End If
                    Next
                    If Same = False Then
                        ComputerNameCount = ComputerNameCount + 1
                        ReDim Preserve ComputerNameTable(ComputerNameCount)
                        ComputerNameTable(ComputerNameCount) = dr1.GetString(0)
                    End If
                End If
            Next
        End If
        If DBClose(cn1, "44") = False Then
            End
        End If

        ' The flag is set only when names were found, and it is what switches tab 11's button from
        ' loading names to aggregating.
        If ComputerNameCount > 0 Then
            ComputerNameGetFlag = True
        End If
    End Sub
    '年のアップダウン------------------------------------------------------
    Private Sub btnYUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnYUp.Click
        ' Moves the end year forward. Unless CB1 is at index 13, the start year moves too,
        ' shifting the whole window while keeping its length.
        DispToY = DispToY + 1
        lbToY.Text = DispToY.ToString
        If CB1.SelectedIndex <> 13 Then
            DispFromY = DispFromY + 1
            lbFromY.Text = DispFromY.ToString
        End If
    End Sub

    Private Sub btnYDwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnYDwn.Click
        ' Mirrors the up button: the end year goes back by one, and the start year goes with it
        ' unless CB1 is at index 13.
        DispToY = DispToY - 1
        lbToY.Text = DispToY.ToString
        If CB1.SelectedIndex <> 13 Then
            DispFromY = DispFromY - 1
            lbFromY.Text = DispFromY.ToString
        End If
    End Sub
    '月のアップダウン------------------------------------------------------
    Private Sub btnMUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnMUp.Click
        ' Advances the end month, wrapping 12 to 1 and bumping the year label, so month 12 of year
        ' Y becomes month 1 of Y + 1.
        DispToM = DispToM + 1
        If DispToM > 12 Then
            DispToY = DispToY + 1
            lbToY.Text = DispToY.ToString
            DispToM = 1
        End If
        lbToM.Text = DispToM.ToString

        ' The start month moves in step with the same wrap, except when CB1 is at index 13, where
        ' only the end moves.
        If CB1.SelectedIndex <> 13 Then
            DispFromM = DispFromM + 1
            If DispFromM > 12 Then
                DispFromY = DispFromY + 1
                lbFromY.Text = DispFromY.ToString
                DispFromM = 1
            End If
            lbFromM.Text = DispFromM.ToString
        End If
    End Sub

End Class
