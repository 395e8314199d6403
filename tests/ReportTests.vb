Imports System.Reflection

''' <summary>
''' The File menu's reports: プレビュー (DispEdit, DispFinalEdit, PreView) and CSV出力 (CSVEdit,
''' CSVFinalEdit, the file chosen in SFD).
''' </summary>
Public Class ReportTests

    ' Child printer PRN-A2 stands before its group head, so PrinterTable and ParentPrinterTable
    ' number the printers differently.
    Private Const ChildFirst As String = "DELETE FROM tblPrintingMachineInfo;" &
        "INSERT INTO tblPrintingMachineInfo VALUES (2, 'PRN-A2', 1, 1, 'Aグループ');" &
        "INSERT INTO tblPrintingMachineInfo VALUES (1, 'PRN-A1', 0, 1, 'Aグループ');" &
        "INSERT INTO tblPrintingMachineInfo VALUES (3, 'PRN-B', 0, 2, 'Bプリンタ');"

    ''' <summary>
    ''' The period line of a one-month view: from and to are both this year and month, set off by
    ''' full-width spaces.
    ''' </summary>
    Private ReadOnly Period As String = "　　集計期間：" & Now.Year & "年" & Now.Month & "月　～　" & Now.Year & "年" & Now.Month & "月"

    ''' <summary>
    ''' Copies the preview text while the form is open, then closes it; splitting on CRLF leaves a
    ''' final empty element after the last line break.
    ''' </summary>
    Private Function Preview(ByVal f As frmConsoleInspect) As String()
        Dim text As String = Nothing
        Dim seen As List(Of String) = Answering(AddressOf f.印刷プレビューPToolStripMenuItem.PerformClick,
            Sub(frm As Form)
                text = DirectCast(frm, PreView).txtPreView.Text
                CloseForm()(frm)
            End Sub)
        Assert.Equal({"PreView|プレビュー"}, seen)
        Return text.Split({vbCrLf}, StringSplitOptions.None)
    End Function

    ''' <summary>
    ''' The save dialog is modal, so the first answer fills in the path and presses save; any
    ''' further answers handle the dialogs after it, and the file is read back in the system's
    ''' default encoding.
    ''' </summary>
    Private Function Csv(ByVal f As frmConsoleInspect, ByVal path As String, ByVal ParamArray more As Action(Of Form)()) As String()
        Dim saveAs As Action(Of Form) = Sub(frm) frm.BeginInvoke(New MethodInvoker(
            Sub()
                Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                ' GetField returns Nothing if FileDialog has no private field of this name, and
                ' then GetValue throws.
                DirectCast(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(f.SFD), ComboBox).Text = path
                DirectCast(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(f.SFD), Button).PerformClick()
            End Sub))
        Answering(AddressOf f.CSV出力VToolStripMenuItem.PerformClick, {saveAs}.Concat(more).ToArray())
        Return IO.File.ReadAllLines(path, Text.Encoding.Default)
    End Function

    ''' <summary>
    ''' CB1 is set before the tab and the read, so the read uses that period; the default 0 is the
    ''' current month.
    ''' </summary>
    Private Sub Read(ByVal f As frmConsoleInspect, ByVal tab As Integer, Optional ByVal cb1 As Integer = 0)
        f.CB1.SelectedIndex = cb1
        f.Tab.SelectedIndex = tab
        f.btnReRead.PerformClick()
    End Sub

    <Fact>
    Public Sub NothingReadYet()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            Dim seen As List(Of String) = Answering(
                Sub()
                    f.印刷プレビューPToolStripMenuItem.PerformClick()
                    f.印刷ToolStripMenuItem.PerformClick()
                    f.CSV出力VToolStripMenuItem.PerformClick()
                End Sub, Click("OK"), Click("OK"), Click("OK"))
            ' All three menu items refuse with the same message while no grid has been read.
            Assert.Equal(Enumerable.Repeat("MessageBoxForm|epmConsolePortable|データは表示されていません。", 3), seen)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PreviewOfAPeriodViewInFixedWidthColumns()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            Read(f, 0)
            ' Widths count a full-width character as two columns: "yamada(山田太郎)" is 8 + 4×2 = 16,
            ' padded with 24 spaces to 40; printer names pad to 32; pages are right-aligned in 10;
            ' 40 + 32 + 10 gives the 82 dashes.
            Assert.Equal({"ユーザ別×プリンタ別", "", Period, "", New String("-"c, 82),
                          "ユーザ名" & Space(32) & "プリンタ名" & Space(22) & Space(6) & "枚数",
                          "yamada(山田太郎)" & Space(24) & "Aグループ" & Space(23) & Space(9) & "7",
                          "suzuki(鈴木花子)" & Space(24) & "Bプリンタ" & Space(23) & Space(9) & "2",
                          "tanaka(田中一郎)" & Space(24) & "Aグループ" & Space(23) & Space(8) & "12", ""}, Preview(f))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PreviewOfAMonthlyViewNamesTheChosenPrinterGroup()
        ' ChildFirst numbers the printers differently in the two tables, yet kind 1 must still
        ' name Bプリンタ in the report.
        Dim f As frmConsoleInspect = StartNewUser(ChildFirst)
        Try
            f.Tab.SelectedIndex = 9
            f.cbKind.SelectedIndex = 1
            f.btnCalc.PerformClick()
            Dim lines As String() = Preview(f)
            Assert.Equal({"プリンタ別集計", "", "　　プリンタ名：Bプリンタ", "　　集計期間：" & Now.Year & "年" & Now.Month & "月", ""}, lines.Take(5))
            ' The month label takes 6 columns and 4 spaces follow it; each count is then
            ' right-aligned in 20, so "2" comes after 19 spaces.
            Assert.Equal(Now.Month.ToString.PadLeft(4) & "月" & Space(4) & Space(19) & "2" & Space(19) & "0", lines(7))
            ' Skip(19) leaves a blank line, the totals row (2 this year, 7 the year before) and
            ' the empty element after the final CRLF.
            Assert.Equal({"", "  累計" & Space(4) & Space(19) & "2" & Space(19) & "7", ""}, lines.Skip(19))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PrinterBySectionReportTakesItsOwnPeriod()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            ' Tab 6 is read over all data (index 13), then tab 7 with index 0; the preview shows
            ' tab 7's one-month period, not tab 6's.
            Read(f, 6, 13)
            f.Tab.SelectedIndex = 7
            f.CBPrinter.SelectedIndex = 1
            Read(f, 7)
            Assert.Equal({"プリンタ別部署別", "", "　　プリンタ名：Bプリンタ", Period}, Preview(f).Take(4))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CsvOfAPeriodViewIsAddedToTheChosenFile()
        Dim f As frmConsoleInspect = StartNewUser()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "epmtest_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            Read(f, 6, 13)
            f.Tab.SelectedIndex = 7
            f.CBPrinter.SelectedIndex = 0
            Read(f, 7)
            ' The printer name and every data cell are quoted, but the headers and the period are
            ' not, and the period puts year and month in separate cells.
            Dim report As String() = {"プリンタ別部署別", "プリンタ名,""Aグループ""",
                "集計期間," & Now.Year & "年," & Now.Month & "月," & Now.Year & "年," & Now.Month & "月",
                "部署名,部署階層,枚数(該当部署),枚数(下位のみ),枚数(下位全体)",
                """本社"",""本社"",""0"",""19"",""19""", """営業部"",""本社／営業部"",""7"",""12"",""19""",
                """総務部"",""本社／総務部"",""0"",""0"",""0""", """営業一課"",""本社／営業部／営業一課"",""12"",""0"",""12""", ""}
            Assert.Equal(report, Csv(f, path))
            '既存のファイルには上書きの確認の後で追加する
            Assert.Equal(report.Concat(report), Csv(f, path, Click("OK")))
        Finally
            f.Close()
            ' Delete runs in Finally, so the temp file goes even when an assertion fails.
            IO.File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub CsvOfAMonthlyViewNamesTheChosenPrinterGroup()
        Dim f As frmConsoleInspect = StartNewUser(ChildFirst)
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "epmtest_" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            f.Tab.SelectedIndex = 9
            f.cbKind.SelectedIndex = 1
            f.btnCalc.PerformClick()
            Dim lines As String() = Csv(f, path)
            ' The monthly CSV holds the group name, a one-month period, the header, and row 0 with
            ' its padded month label kept inside the quotes.
            Assert.Equal({"プリンタ別集計", "プリンタ名,""Bプリンタ""", "集計期間," & Now.Year & "年," & Now.Month & "月", "月,今年度枚数,前年度枚数",
                          """" & Now.Month.ToString.PadLeft(4) & "月"",""2"",""0"""}, lines.Take(5))
            ' Skip(16) leaves a blank line, the quoted totals row and a final empty line.
            Assert.Equal({"", """  累計"",""2"",""7""", ""}, lines.Skip(16))
        Finally
            f.Close()
            IO.File.Delete(path)
        End Try
    End Sub

End Class
