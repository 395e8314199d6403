' Turns the rows of the grid that matches the current display mode into one text block, PrintData,
' either as fixed-width columns for printing or as quoted, separated fields for CSV, and then
' pages that text onto the printer. DispEdit and CSVEdit each clear PrintData and rebuild it from
' DispData and the per-grid row counters, so one of them must run before a print job starts.
' pdoc_PrintPage reads PrintData one page at a time and keeps its place in PrintCurrChar between
' page events. A few menu and combo box handlers, and an interval check that offers to reload the
' database, complete this part of the form.
Partial Public Class frmConsoleInspect
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Count of PrintData characters already sent to the printer; pdoc_PrintPage adds each page's
    ''' fitted count to it and sets it back to 0 after the last page, so it must be 0 when a new job
    ''' starts.
    ''' </summary>
    Private PrintCurrChar As Integer

    ' 印刷データ編集処理
    Private Sub DispEdit(ByVal Sw As String)
        ' Builds PrintData as one line per grid row, with Sw between columns and CRLF after each
        ' row. Each column is padded (PadRight for left-aligned text, PadLeft for right-aligned
        ' figures) and then passed to MidB from position 1 with the column width, so rows line up
        ' in a monospaced font; for example "ABC" in the first PrintMode column becomes "ABC"
        ' followed by 37 spaces.
        Dim RowCount As Integer
        Dim currentDGV As DataGridView

        ' 印刷内容クリア
        PrintData = ""

        ' List modes read rows 0 to count-1 of their grid, so each counter must not exceed that
        ' grid's row count, and every cell read must hold a non-Nothing Value because ToString is
        ' called on it; a DispData value that no case matches leaves PrintData empty.
        Select Case DispData
            ' Cancel returns with PrintData already cleared above, so a later print or save has no
            ' text to use.
            Case DispModeCls.CncelMode
                ' 処理をキャンセルします。　　　
                Exit Sub

            Case DispModeCls.PrintMode
                ' A count of zero or less returns with PrintData still empty, the same rule every
                ' case below follows.
                If UPcntFP < 1 Then Exit Sub
                ' 編集 
                For RowCount = 1 To UPcntFP
                    currentDGV = DGVUserPrinter

                    ' Columns are 40 and 32 wide, left-aligned, then 10 wide, right-aligned, so
                    ' each line is 82 characters plus twice the length of Sw.
                    PrintData = PrintData + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString.PadRight(40, " "), 1, 40) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString.PadRight(32, " "), 1, 32) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString.PadLeft(10, " "), 1, 10) + vbCrLf
                    currentDGV = Nothing
                Next

            ' Same three-column layout as PrintMode, taken from the computer-printer grid and its
            ' own counter.
            Case DispModeCls.CPrintMode
                If CPcntFP < 1 Then Exit Sub
                ' 編集 
                For RowCount = 1 To CPcntFP
                    currentDGV = DGVComputerPrinter

                    PrintData = PrintData + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString.PadRight(40, " "), 1, 40) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString.PadRight(32, " "), 1, 32) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString.PadLeft(10, " "), 1, 10) + vbCrLf
                    currentDGV = Nothing
                Next

            ' Five columns: 40, 32 and 32 wide, left-aligned, then 10 and 20 wide, right-aligned.
            Case DispModeCls.DataMode
                If DTcntFP < 1 Then Exit Sub
                ' 集計案全体を表示します
                For RowCount = 1 To DTcntFP
                    currentDGV = DGVPrint

                    PrintData = PrintData + _
                                    MidB(currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString.PadRight(40, " "), 1, 40) + Sw + _
                                    MidB(currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString.PadRight(32, " "), 1, 32) + Sw + _
                                    MidB(currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString.PadRight(32, " "), 1, 32) + Sw + _
                                    MidB(currentDGV.Rows(RowCount - 1).Cells(3).Value.ToString.PadLeft(10, " "), 1, 10) + Sw + _
                                    MidB(currentDGV.Rows(RowCount - 1).Cells(4).Value.ToString.PadLeft(20, " "), 1, 20) + vbCrLf
                    currentDGV = Nothing
                Next

            ' User, printer and computer list modes share a two-column layout: a 40-wide
            ' left-aligned name and a 10-wide right-aligned figure.
            Case DispModeCls.UserDataMode
                ' 利用者全体を表示します。
                If UDTcntFP < 1 Then Exit Sub
                ' 編集
                For RowCount = 1 To UDTcntFP
                    currentDGV = DGVUserData

                    PrintData = PrintData + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString.PadRight(40, " "), 1, 40) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString.PadLeft(10, " "), 1, 10) + vbCrLf
                    currentDGV = Nothing
                Next
            Case DispModeCls.PrinterDataMode
                ' プリンタ全体を表示します。
                If PDTcntFP < 1 Then Exit Sub
                ' 編集
                For RowCount = 1 To PDTcntFP
                    currentDGV = DGVPrinter

                    PrintData = PrintData + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString.PadRight(40, " "), 1, 40) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString.PadLeft(10, " "), 1, 10) + vbCrLf
                    currentDGV = Nothing
                Next
            Case DispModeCls.ComputerDataMode
                ' コンピュータ全体を表示します。
                If CDTcntFP < 1 Then Exit Sub
                ' 編集
                For RowCount = 1 To CDTcntFP
                    currentDGV = DGVComputerData

                    PrintData = PrintData + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString.PadRight(40, " "), 1, 40) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString.PadLeft(10, " "), 1, 10) + vbCrLf
                    currentDGV = Nothing
                Next
            ' Department rows use 20- and 60-wide left-aligned columns, then three right-aligned
            ' columns padded to 14, 16 and 14 and passed to MidB with lengths 16, 18 and 16.
            Case DispModeCls.BusyoDataMode
                ' 部署全体を表示します。
                If EDTcntFP < 1 Then Exit Sub
                ' 編集
                For RowCount = 1 To EDTcntFP
                    currentDGV = DGVBusyoData

                    PrintData = PrintData + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString.PadRight(20, " "), 1, 20) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString.PadRight(60, " "), 1, 60) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString.PadLeft(14, " "), 1, 16) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(3).Value.ToString.PadLeft(16, " "), 1, 18) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(4).Value.ToString.PadLeft(14, " "), 1, 16) + vbCrLf
                    currentDGV = Nothing
                Next
            ' Same department layout as BusyoDataMode, read from the printer-department grid with
            ' FDTcntFP rows.
            Case DispModeCls.PrinterBusyoDataMode
                ' 部署全体を表示します。
                If FDTcntFP < 1 Then Exit Sub
                ' 編集
                For RowCount = 1 To FDTcntFP
                    currentDGV = DGVPrinterBusyoData

                    PrintData = PrintData + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString.PadRight(20, " "), 1, 20) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString.PadRight(60, " "), 1, 60) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString.PadLeft(14, " "), 1, 16) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(3).Value.ToString.PadLeft(16, " "), 1, 18) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(4).Value.ToString.PadLeft(14, " "), 1, 16) + vbCrLf
                    currentDGV = Nothing
                Next

            ' Summary modes always read a fixed 13 rows. HScntFP only decides whether anything is
            ' output, so the grid must hold at least 13 rows whenever the counter is 1 or more.
            Case DispModeCls.HierarchyMode
                ' 階層全体を表示します。
                If HScntFP < 1 Then Exit Sub

                currentDGV = DGVSection
                ' 編集
                For RowCount = 1 To 13
                    ' Before the 13th row an extra CRLF inserts a blank line, which separates the
                    ' last row from the first twelve.
                    If RowCount = 1 + 12 Then PrintData = PrintData + vbCrLf

                    ' A 10-wide left-aligned label, then two 20-wide right-aligned figures.
                    PrintData = PrintData + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString.PadRight(10, " "), 1, 10) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString.PadLeft(20, " "), 1, 20) + Sw + _
                                MidB(currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString.PadLeft(20, " "), 1, 20) + vbCrLf
                Next
                currentDGV = Nothing

            ' Same 13-row layout as HierarchyMode, gated by GScntFP.
            Case DispModeCls.PrinterSumMode
                ' プリンタ集計全体を表示します。
                If GScntFP < 1 Then Exit Sub

                currentDGV = DGVPrinterSum
                ' 編集
                For RowCount = 1 To 13
                    If RowCount = 1 + 12 Then PrintData = PrintData + vbCrLf

                    PrintData = PrintData + _
                                 MidB(currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString.PadRight(10, " "), 1, 10) + Sw + _
                                 MidB(currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString.PadLeft(20, " "), 1, 20) + Sw + _
                                 MidB(currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString.PadLeft(20, " "), 1, 20) + vbCrLf
                Next
                currentDGV = Nothing

            ' Same 13-row layout, gated by UcntFP.
            Case DispModeCls.UserMode
                If UcntFP < 1 Then Exit Sub

                currentDGV = DGVUser
                ' 編集
                For RowCount = 1 To 13
                    If RowCount = 1 + 12 Then PrintData = PrintData + vbCrLf

                    PrintData = PrintData + _
                                 MidB(currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString.PadRight(10, " "), 1, 10) + Sw + _
                                 MidB(currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString.PadLeft(20, " "), 1, 20) + Sw + _
                                 MidB(currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString.PadLeft(20, " "), 1, 20) + vbCrLf
                Next
                currentDGV = Nothing

            ' Same 13-row layout, gated by CcntFP.
            Case DispModeCls.ComputerMode
                If CcntFP < 1 Then Exit Sub

                currentDGV = DGVComputer
                ' 編集
                For RowCount = 1 To 13
                    If RowCount = 1 + 12 Then PrintData = PrintData + vbCrLf

                    PrintData = PrintData + _
                                 MidB(currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString.PadRight(10, " "), 1, 10) + Sw + _
                                 MidB(currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString.PadLeft(20, " "), 1, 20) + Sw + _
                                 MidB(currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString.PadLeft(20, " "), 1, 20) + vbCrLf
                Next
                currentDGV = Nothing
        End Select
    End Sub

    ' ＣＳＶファイル編集処理
    Private Sub CSVEdit(ByVal Sw As String)
        ' Uses the same mode selection, counters and row ranges as DispEdit, but each cell's full
        ' text is enclosed in double quotes with no padding or cutting. Fields are joined by Sw
        ' and rows end with CRLF; with Sw = "," the cells ABC, PC1 and 12 give "ABC","PC1","12"
        ' and then CRLF.
        Dim RowCount As Integer
        Dim currentDGV As DataGridView

        ' 印刷内容クリア
        PrintData = ""

        ' As in DispEdit, any count below 1 or the cancel mode leaves PrintData empty.
        Select Case DispData
            Case DispModeCls.CncelMode
                ' 処理をキャンセルします。　　　
                Exit Sub

            Case DispModeCls.PrintMode
                If UPcntFP < 1 Then Exit Sub
                ' 編集 
                For RowCount = 1 To UPcntFP
                    currentDGV = DGVUserPrinter
                    ' The third cell is joined with & on its Value rather than through ToString,
                    ' so the VB concatenation operator converts it; every other case calls
                    ' ToString on each cell.
                    PrintData = PrintData + """" + currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString + """" + Sw + _
                                """" & currentDGV.Rows(RowCount - 1).Cells(2).Value & """" & vbCrLf
                    currentDGV = Nothing
                Next

            Case DispModeCls.CPrintMode
                If CPcntFP < 1 Then Exit Sub
                ' 編集 
                For RowCount = 1 To CPcntFP
                    currentDGV = DGVComputerPrinter
                    PrintData = PrintData + """" + currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString + """" + vbCrLf
                    currentDGV = Nothing
                Next

            ' Five quoted fields per row, matching the five columns of the fixed-width version.
            Case DispModeCls.DataMode
                If DTcntFP < 1 Then Exit Sub
                ' 集計案全体を表示します
                For RowCount = 1 To DTcntFP
                    currentDGV = DGVPrint

                    PrintData = PrintData + """" + currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(3).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(4).Value.ToString + """" + vbCrLf
                    currentDGV = Nothing
                Next

            ' User, printer and computer list modes each write two quoted fields per row.
            Case DispModeCls.UserDataMode
                ' 利用者全体を表示します。
                If UDTcntFP < 1 Then Exit Sub
                ' 編集
                For RowCount = 1 To UDTcntFP

                    currentDGV = DGVUserData

                    PrintData = PrintData + """" + currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString + """" + vbCrLf
                    currentDGV = Nothing
                Next
            Case DispModeCls.PrinterDataMode
                ' プリンタ全体を表示します。
                If PDTcntFP < 1 Then Exit Sub
                ' 編集
                For RowCount = 1 To PDTcntFP

                    currentDGV = DGVPrinter

                    PrintData = PrintData + """" + currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString + """" + vbCrLf
                    currentDGV = Nothing
                Next
            Case DispModeCls.ComputerDataMode
                ' コンピュータ全体を表示します。
                If CDTcntFP < 1 Then Exit Sub
                ' 編集
                For RowCount = 1 To CDTcntFP

                    currentDGV = DGVComputerData

                    PrintData = PrintData + """" + currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString + """" + vbCrLf
                    currentDGV = Nothing
                Next

            ' Both department modes write five quoted fields per row.
            Case DispModeCls.BusyoDataMode
                ' 部署全体を表示します。
                If EDTcntFP < 1 Then Exit Sub
                ' 編集
                For RowCount = 1 To EDTcntFP
                    currentDGV = DGVBusyoData

                    PrintData = PrintData + """" + currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(3).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(4).Value.ToString + """" + vbCrLf
                    currentDGV = Nothing
                Next
            Case DispModeCls.PrinterBusyoDataMode
                ' 部署全体を表示します。
                If FDTcntFP < 1 Then Exit Sub
                ' 編集
                For RowCount = 1 To FDTcntFP

                    currentDGV = DGVPrinterBusyoData
                    PrintData = PrintData + """" + currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(3).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(4).Value.ToString + """" + vbCrLf
                    currentDGV = Nothing
                Next

            ' Summary modes again read a fixed 13 rows whatever the counter holds, as long as it
            ' is 1 or more.
            Case DispModeCls.HierarchyMode
                ' 階層全体を表示します。
                If HScntFP < 1 Then Exit Sub

                currentDGV = DGVSection
                ' 編集
                For RowCount = 1 To 13
                    ' The same blank line before the 13th row appears here, so the CSV has an
                    ' empty line between the twelfth and the last row.
                    If RowCount = 1 + 12 Then PrintData = PrintData & vbCrLf

                    PrintData = PrintData + """" + currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString + """" + vbCrLf
                Next
                currentDGV = Nothing

            Case DispModeCls.PrinterSumMode
                If GScntFP < 1 Then Exit Sub

                currentDGV = DGVPrinterSum
                ' プリンタ集計を表示します。
                For RowCount = 1 To 13
                    If RowCount = 1 + 12 Then PrintData = PrintData & vbCrLf

                    PrintData = PrintData + """" + currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString + """" + vbCrLf
                Next
                currentDGV = Nothing

            Case DispModeCls.UserMode
                If UcntFP < 1 Then Exit Sub

                currentDGV = DGVUser
                ' 編集
                For RowCount = 1 To 13
                    If RowCount = 1 + 12 Then PrintData = PrintData & vbCrLf

                    PrintData = PrintData + """" + currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString + """" + vbCrLf
                Next
                currentDGV = Nothing

            Case DispModeCls.ComputerMode
                If CcntFP < 1 Then Exit Sub

                currentDGV = DGVComputer
                ' 編集
                For RowCount = 1 To 13
                    If RowCount = 1 + 12 Then PrintData = PrintData & vbCrLf

                    PrintData = PrintData + """" + currentDGV.Rows(RowCount - 1).Cells(0).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(1).Value.ToString + """" + Sw + _
                                """" + currentDGV.Rows(RowCount - 1).Cells(2).Value.ToString + """" + vbCrLf
                Next
                currentDGV = Nothing
        End Select
    End Sub

    ' 印刷処理
    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Runs once per page for PrintDocument1. It draws the part of PrintData that begins at
        ' PrintCurrChar into the area inside the margins, then asks for another page while any
        ' text remains.
        Dim area As System.Drawing.RectangleF
        Dim LinesFilled As Integer
        Dim BytesFilled As Integer
        ' A new font is created and disposed on every page; MS Gothic is monospaced, so the
        ' fixed-width columns from DispEdit line up on paper.
        Dim WorkFont As Font = New Font("ＭＳ ゴシック", 10.5)
        ' LineLimit lays out only whole lines, so a line that would be cut off at the bottom is
        ' neither drawn nor counted as fitted, and it starts the next page instead.
        Dim format As StringFormat = New StringFormat(StringFormatFlags.LineLimit)
        Dim PageHeight As Integer
        Dim PageWidth As Integer
        Dim LeftMargin As Integer
        Dim TopMargin As Integer
        Dim TempInt As Integer

        With PrintDocument1.DefaultPageSettings
            ' Paper size and margins use the same unit, hundredths of an inch, so subtracting the
            ' margins gives the printable height and width.
            PageHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            PageWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            LeftMargin = .Margins.Left
            TopMargin = .Margins.Top
        End With
        ' PaperSize keeps its portrait dimensions in landscape, so the printable width and height
        ' are swapped here; the left and top margins used for the origin stay as they are.
        If PrintDocument1.DefaultPageSettings.Landscape = True Then
            TempInt = PageHeight
            PageHeight = PageWidth
            PageWidth = TempInt
        End If

        area = New RectangleF(LeftMargin, TopMargin, PageWidth, PageHeight)

        ' Measuring with the same text, font, size and format as DrawString makes BytesFilled the
        ' exact number of characters that will be drawn (a character count, not bytes). Mid is
        ' 1-based, so PrintCurrChar + 1 starts just after the last printed character.
        e.Graphics.MeasureString(Mid(PrintData, PrintCurrChar + 1), WorkFont, _
              New SizeF(PageWidth, PageHeight), format, _
              BytesFilled, LinesFilled)

        e.Graphics.DrawString(Mid(PrintData, PrintCurrChar + 1), WorkFont, _
              Brushes.Black, area, format)
        ' Font and format are released only after both the measuring and drawing calls have used
        ' them.
        WorkFont.Dispose()
        format.Dispose()

        ' Example: with 5000 characters and 2000 fitting per page, PrintCurrChar becomes 2000 and
        ' then 4000, and reaches 5000 on the third page, which ends the job.
        PrintCurrChar = PrintCurrChar + BytesFilled
        ' ***** 全頭から終端まで *****
        If PrintCurrChar < PrintData.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' Reset so that printing PrintData again starts from its first character.
            PrintCurrChar = 0
        End If
    End Sub

    ' バージョン情報
    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        ' ShowDialog blocks until the version form is dismissed, and only then is Close called on
        ' it.
        frmVersion.ShowDialog()
        frmVersion.Close()

    End Sub

    ' ＥｐｍＣｏｎｓｏｌＥｐｒｅｍｉｕｍのヘルプ
    Private Sub EpmConsokePremiumのヘルプCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EpmConsokePremiumのヘルプCToolStripMenuItem.Click
        ' ヘルプ呼び出し用
        ' The help file is looked up in the application's own folder, not in the current
        ' directory. The return value is not checked, so a missing help file produces no message
        ' from this form.
        WinHelpByStr(Handle.ToInt32, My.Application.Info.DirectoryPath & "\" & "epmConsolePortable.HLP", HELP_FINDER, "")
    End Sub

    ' 時間差のチェック
    Private Sub TimeDiffCheck()
        ' Prompts for a reload once DBIntvl minutes have passed since CopyTime. CopyTime is reset
        ' to Now once the prompt has been shown, whether or not the user agreed or the copy
        ' succeeded, so the next prompt comes DBIntvl minutes later.
        Dim CheckTime As Date
        Dim UserAnswer As MsgBoxResult

        ' Example: if CopyTime is 10:00 and DBIntvl is 30, CheckTime is 10:30. A call at 10:31
        ' prompts, but one at exactly 10:30 does not, because the test below is strictly
        ' less-than.
        CheckTime = CopyTime.AddMinutes(DBIntvl)

        ' ***** CSV用データベースコピーしてから設定時間経過した？ *****
        If CheckTime < Now Then
            UserAnswer = MsgBox("データベースを読み込んでから" _
                                + DBIntvl.ToString + "分以上経過しました。再度読み込みますか？", _
                                MsgBoxStyle.YesNo, "epmConsolePortable")

            ' ***** 再度データベースを読みますか？ *****
            If UserAnswer = MsgBoxResult.Yes Then
                ' A False result from DBCopy only produces a message; no retry is made.
                If DBCopy() = False Then
                    MsgBox("データベースのコピーに失敗しました。" + vbCrLf + _
                            "オフラインの可能性があります。", MsgBoxStyle.OkOnly, "epmConsolePortable")
                End If
            End If

            ' コピーした時間を更新
            CopyTime = Now
        End If
    End Sub


    ' プリンタコンボボックス操作処理
    Private Sub CBPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBPrinter.SelectedIndexChanged
        ' 現在選択されている行数を保存
        ChozenPrinterBusyoDataNo = CBPrinter.SelectedIndex + 1

    End Sub

End Class
