''' <summary>
''' 集計 (btnReRead) on tabs 0 to 7 over the period of CB1 and the ▲▼ buttons, on the rows of
''' stubs/epmDatabase.sql: this month yamada 3 + 4 pages on PC01 (group A, head and child),
''' suzuki 2 on PC02 (B), tanaka 12 on PC03 (A).
''' </summary>
Public Class ReadTests

    ''' <summary>
    ''' Runs the read under Answering with no answers, so a dialog that opens is closed and recorded
    ''' instead of blocking the test.
    ''' </summary>
    Private Function Read(ByVal f As frmConsoleInspect, ByVal tab As Integer) As List(Of String)
        f.Tab.SelectedIndex = tab
        Return Answering(AddressOf f.btnReRead.PerformClick)
    End Function

    <Fact>
    Public Sub UserByPrinterGroup()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            Read(f, 0)
            ' UPcntFP counts the user–group rows: yamada's 3 and 4 pages on the head and child
            ' printer of group A merge into one row of 7.
            Assert.Equal(3, DataArea.UPcntFP)
            Assert.Equal({"yamada(山田太郎)|Aグループ|7", "suzuki(鈴木花子)|Bプリンタ|2", "tanaka(田中一郎)|Aグループ|12"}, Rows(f.DGVUserPrinter, 3))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ComputerByPrinterGroupWithMoreComputersThanUsers()
        ' The first value is the user and the second the printer: yamada prints 5 pages to printer
        ' 3 (group B) on PC04, tanaka 1 page to printer 2 (group A) on PC05.
        Dim f As frmConsoleInspect = StartNewUser(
            "INSERT INTO tblPrintingData VALUES (1, 3, 'PC04', 'a.pdf', 1, 5, datetime('now', 'start of month', '+13 hours'));" &
            "INSERT INTO tblPrintingData VALUES (3, 2, 'PC05', 'b.pdf', 1, 1, datetime('now', 'start of month', '+14 hours'));")
        Try
            Read(f, 1)
            ' Five computers against three users, so this grid needs more rows than the user grid;
            ' the row count comes from CPcntFP.
            Assert.Equal({"PC01|Aグループ|7", "PC02|Bプリンタ|2", "PC03|Aグループ|12", "PC04|Bプリンタ|5", "PC05|Aグループ|1"}, Rows(f.DGVComputerPrinter, DataArea.CPcntFP))
            Read(f, 0)
            ' yamada gains a second row for group B, and tanaka's group A row grows from 12 to 13.
            Assert.Equal({"yamada(山田太郎)|Aグループ|7", "yamada(山田太郎)|Bプリンタ|5", "suzuki(鈴木花子)|Bプリンタ|2", "tanaka(田中一郎)|Aグループ|13"}, Rows(f.DGVUserPrinter, DataArea.UPcntFP))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EveryJobAsksAboveDataDispCount()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            f.Tab.SelectedIndex = 2
            ' The limit is set to 3 while this month holds 4 jobs, so each read asks before
            ' showing them all.
            DataArea.DataDispCount = 3
            Dim seen As List(Of String) = Answering(AddressOf f.btnReRead.PerformClick, Click("No"))
            Assert.Contains("4件になりました", seen.Single())
            ' After No the grid keeps a single row; after Yes DispData is 3 and DTcntFP counts all
            ' 4 jobs.
            Assert.Equal(1, f.DGVPrint.RowCount)

            Answering(AddressOf f.btnReRead.PerformClick, Click("Yes"))
            Assert.Equal(3, DataArea.DispData)
            Assert.Equal(4, DataArea.DTcntFP)
            ' Row 1 is yamada's 4-page job to PRN-A2 on PC01, printed at 10:00 on the first of
            ' this month.
            Assert.Equal("yamada(山田太郎)|PRN-A2|PC01|4|" & New Date(Now.Year, Now.Month, 1, 10, 0, 0).ToString, Rows(f.DGVPrint, 2)(1))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PerUserOverThePeriodOfCB1AndTheArrows()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            Read(f, 3)
            Assert.Equal({"yamada(山田太郎)|7", "suzuki(鈴木花子)|2", "tanaka(田中一郎)|12"}, Rows(f.DGVUserData, 3))
            ' Two months add last month to this one: yamada 7 + 5 = 12, suzuki 2 + 7 = 9, tanaka
            ' 12 + 0 = 12.
            f.CB1.SelectedIndex = 1     '２ヶ月分
            Read(f, 3)
            Assert.Equal({"yamada(山田太郎)|12", "suzuki(鈴木花子)|9", "tanaka(田中一郎)|12"}, Rows(f.DGVUserData, 3))
            f.CB1.SelectedIndex = 0
            f.BtnMDwn.PerformClick()    '先月
            Read(f, 3)
            Assert.Equal({"yamada(山田太郎)|5", "suzuki(鈴木花子)|7", "tanaka(田中一郎)|0"}, Rows(f.DGVUserData, 3))
            f.btnMUp.PerformClick()
            ' Month up undoes the month step, and year down then moves the one-month period twelve
            ' months back.
            f.btnYDwn.PerformClick()    '前年の今月
            Read(f, 3)
            Assert.Equal({"yamada(山田太郎)|8", "suzuki(鈴木花子)|0", "tanaka(田中一郎)|0"}, Rows(f.DGVUserData, 3))
            ' yamada keeps 8, while suzuki and tanaka gain older jobs, reaching 20 and 10.
            f.CB1.SelectedIndex = 13    'すべて：前年の今月まで
            Read(f, 3)
            Assert.Equal({"yamada(山田太郎)|8", "suzuki(鈴木花子)|20", "tanaka(田中一郎)|10"}, Rows(f.DGVUserData, 3))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PerPrinterGroup()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            Read(f, 4)
            ' Group A is yamada's 7 plus tanaka's 12 = 19, and PDTcntFP gives 2 rows.
            Assert.Equal({"Aグループ|19", "Bプリンタ|2"}, Rows(f.DGVPrinter, DataArea.PDTcntFP))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PerComputer()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            Read(f, 5)
            Assert.Equal({"PC01|7", "PC02|2", "PC03|12"}, Rows(f.DGVComputerData, DataArea.CDTcntFP))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PerSectionOwnLowerAndWhole()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            Read(f, 6)
            ' Columns are name, full path, own pages, pages of lower sections only, and their sum;
            ' 営業部 has 7 plus 12 from 営業一課 = 19, and 本社 owns none but its lower sections hold 7 + 2
            ' + 12 = 21.
            Assert.Equal({"本社|本社|0|21|21", "営業部|本社／営業部|7|12|19", "総務部|本社／総務部|2|0|2", "営業一課|本社／営業部／営業一課|12|0|12"}, Rows(f.DGVBusyoData, DataArea.EDTcntFP))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PerSectionForTheChosenPrinterGroup()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            f.Tab.SelectedIndex = 7
            Assert.Equal({"Aグループ", "Bプリンタ"}, f.CBPrinter.Items.Cast(Of String))
            f.CBPrinter.SelectedIndex = 0
            Read(f, 7)
            ' With group A chosen, suzuki's 2 pages on group B drop out, so 総務部 shows 0 and 本社 19.
            Assert.Equal({"本社|本社|0|19|19", "営業部|本社／営業部|7|12|19", "総務部|本社／総務部|0|0|0", "営業一課|本社／営業部／営業一課|12|0|12"}, Rows(f.DGVPrinterBusyoData, DataArea.FDTcntFP))
        Finally
            f.Close()
        End Try
    End Sub

End Class
