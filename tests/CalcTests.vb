''' <summary>
''' 集計 (btnCalc) on tabs 8 to 11: twelve months from CalcY/CalcM (row 0 this month) against the
''' year before, row 12 the totals, on the rows of stubs/epmDatabase.sql.
''' </summary>
Public Class CalcTests

    ''' <summary>
    ''' Selects the tab and kind, runs 集計, and keeps only row 0 (the start month) and row 12 (the
    ''' totals), each as "month|this year|year before".
    ''' </summary>
    Private Function Calc(ByVal f As frmConsoleInspect, ByVal tab As Integer, ByVal kind As Integer, ByVal d As DataGridView) As String()
        f.Tab.SelectedIndex = tab
        f.cbKind.SelectedIndex = kind
        f.btnCalc.PerformClick()
        Dim r As String() = Rows(d, 13)
        Return {r(0), r(12)}
    End Function

    Private Function Month(ByVal m As Integer) As String
        ' PadLeft(4) pads the month number to four characters, e.g. 3 gives "   3月", matching the
        ' grid's month label; the totals row reads "  累計".
        Return m.ToString.PadLeft(4) & "月"
    End Function

    <Fact>
    Public Sub SectionWithItsLowerSections()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            '営業部：山田と営業一課の田中
            Assert.Equal({Month(Now.Month) & "|19|8", "  累計|19|20"}, Calc(f, 8, 1, f.DGVSection))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PrinterGroup()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            Assert.Equal({Month(Now.Month) & "|19|8", "  累計|19|20"}, Calc(f, 9, 0, f.DGVPrinterSum))
            ' cbKind on tab 9 lists the two printer groups, not the three printers.
            Assert.Equal({"Aグループ", "Bプリンタ"}, f.cbKind.Items.Cast(Of String))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UserFromTheStartMonthOfTheArrows()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            Assert.Equal({Month(Now.Month) & "|7|8", "  累計|7|14"}, Calc(f, 10, 0, f.DGVUser))
            ' Month down, year down and year up leave the start one month back, so row 0 is last
            ' month (5 against 0) and the totals fall to 12 and 9.
            f.btnFMDwn.PerformClick()
            f.btnFYDwn.PerformClick()
            f.btnFYUp.PerformClick()
            f.btnCalc.PerformClick()
            Dim last As Date = Now.AddMonths(-1)
            Assert.Equal({Month(last.Month) & "|5|0", "  累計|12|9"}, {Rows(f.DGVUser, 13)(0), Rows(f.DGVUser, 13)(12)})
            Assert.Equal({last.Year.ToString, last.Month.ToString}, {f.lblY.Text, f.lblM.Text})
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ComputerNamesFetchedOnTheFirstClick()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            f.Tab.SelectedIndex = 11
            Assert.Equal("コンピュータ名取出し", f.btnCalc.Text)
            ' On tab 11 the first click only reads the computer names into cbKind, reports it in a
            ' message box and relabels the button 集計; only the next click totals.
            Dim seen As List(Of String) = Answering(AddressOf f.btnCalc.PerformClick, Click("OK"))
            Assert.Equal({"MessageBoxForm|epmConsolePortable|コンピュータ名を取り出しました。"}, seen)
            Assert.Equal({"PC01", "PC02", "PC03"}, f.cbKind.Items.Cast(Of String))
            Assert.Equal("集計", f.btnCalc.Text)
            f.cbKind.SelectedIndex = 1
            f.btnCalc.PerformClick()
            ' Index 1 is PC02: 2 pages this month, none a year before, 2 and 8 over the twelve
            ' months.
            Assert.Equal({Month(Now.Month) & "|2|0", "  累計|2|8"}, {Rows(f.DGVComputer, 13)(0), Rows(f.DGVComputer, 13)(12)})
        Finally
            f.Close()
        End Try
    End Sub

End Class
