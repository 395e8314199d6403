''' <summary>
''' Start: trial check, database path, work copy and masters (Load), and the registration dialog.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub NewUserWithinTrialCancelsRegistrationAndGetsTheMasters()
        Dim seen As New List(Of String)
        ' The database path is in the registry before start, so no path dialog opens; cancelling
        ' registration still lets Load copy the database and read the masters.
        NewUser(MakeDb())
        Dim f As frmConsoleInspect = StartConsole(seen, Click("キャンセル"))
        Try
            Assert.Equal({"frmPwd|ユーザー登録"}, seen)
            ' The work copy next to the program exists, showing that Load copied the database
            ' before reading the masters.
            Assert.True(IO.File.Exists(WorkCopy))
            Assert.Equal(3, DataArea.UserCount)
            ' The tables are indexed from 1, so UserTable(3) is the third user; the three printers
            ' fall into two groups in ParentPrinterTable.
            Assert.Equal("tanaka", DataArea.UserTable(3).UserName)
            Assert.Equal(3, DataArea.PrinterCount)
            Assert.Equal(2, DataArea.ParentPrinterCount)
            Assert.Equal("Bプリンタ", DataArea.ParentPrinterTable(2).CommonPrinterName)
            Assert.Equal(4, DataArea.SectionCount)
            Assert.Equal("本社／営業部／営業一課", DataArea.SectionTable(4).SectionFullName)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FirstStartTakesThePathGivenInTheDialogAndKeepsIt()
        Dim db As String = MakeDb()
        NewUser()
        ' With no path in the registry, the path dialog follows the cancelled registration; the
        ' answer types the path and presses OK so that DBPathORG holds it.
        Dim typePath As Action(Of Form) = Sub(frm) frm.BeginInvoke(New MethodInvoker(
            Sub()
                DirectCast(frm, frmDBPath).txtPath.Text = db
                DirectCast(frm, frmDBPath).btnOK.PerformClick()
            End Sub))
        Dim seen As New List(Of String)
        StartConsole(seen, Click("キャンセル"), typePath).Close()
        Assert.Equal({"frmPwd|ユーザー登録", "frmDBPath|データベースの指定"}, seen)
        ' The path given in the dialog is kept in the registry under DatabasePath.
        Assert.Equal(db, RegAccess.GetReg(RegKey, "DatabasePath"))
        Assert.Equal(3, DataArea.UserCount)

        seen.Clear()
        ' The second start finds the stored path and the work copy, so it asks whether to re-read
        ' instead of opening the path dialog; No keeps the copy.
        StartConsole(seen, Click("キャンセル"), Click("No")).Close()
        Assert.Equal(2, seen.Count)
        Assert.Contains("最新情報の再取り出しを行いますか？", seen(1))
    End Sub

    <Fact>
    Public Sub NextStartReloadsTheWorkCopyWhenAsked()
        Dim db As String = MakeDb()
        NewUser(db)
        StartConsole(New List(Of String), Click("キャンセル")).Close()
        ' A fourth user added to the source after the work copy was made shows up only if the next
        ' start reloads; Yes brings UserCount to 4.
        RunSql(db, "INSERT INTO tblUserInfo VALUES (4, 'kato', 3, '加藤', 2, '部')")
        Dim seen As New List(Of String)
        Dim f As frmConsoleInspect = StartConsole(seen, Click("キャンセル"), Click("Yes"))
        f.Close()
        Assert.StartsWith("MessageBoxForm|epmConsolePortable|前回、", seen(1))
        Assert.Equal(4, DataArea.UserCount)
    End Sub

    <Fact>
    Public Sub WindowColumnsAndPeriodsAreRestoredAtTheNextStart()
        Dim f As frmConsoleInspect = StartNewUser()
        f.Width = 900
        f.Height = 640
        f.Left = 20
        f.Top = 30
        f.DGVComputerData.Columns(1).Width = 123
        f.DGVUserPrinter.Columns(0).Width = 150
        f.CB1.SelectedIndex = 2
        ' Year down on the period arrows and month down on the 集計 arrows change lbToY and lblM;
        ' closing f stores these along with the window bounds, the column widths and CB1 for the
        ' next start.
        f.btnYDwn.PerformClick()
        f.btnFMDwn.PerformClick()
        Dim calcM As String = f.lblM.Text
        f.Close()

        Dim g As frmConsoleInspect = StartConsole(New List(Of String), Click("キャンセル"), Click("No"))
        Try
            Assert.Equal({900, 640, 20, 30}, {g.Width, g.Height, g.Left, g.Top})
            Assert.Equal({123, 150}, {g.DGVComputerData.Columns(1).Width, g.DGVUserPrinter.Columns(0).Width})
            Assert.Equal(2, g.CB1.SelectedIndex)
            Assert.Equal((Now.Year - 1).ToString, g.lbToY.Text)
            Assert.Equal(calcM, g.lblM.Text)
        Finally
            g.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReloadPromptOnceDBIntvlMinutesHavePassed()
        Dim db As String = MakeDb()
        NewUser(db)
        Dim f As frmConsoleInspect = StartConsole(New List(Of String), Click("キャンセル"))
        Try
            RunSql(db, "INSERT INTO tblPrintingData VALUES (1, 3, 'PC01', 'x', 1, 100, datetime('now', 'start of month', '+1 hours'))")
            ' CopyTime is set DBIntvl + 1 minutes back, so the next read finds the copy stale and
            ' asks; Yes reloads, and yamada's 7 becomes 107 with the new 100-page job.
            DataArea.CopyTime = Now.AddMinutes(-(DataArea.DBIntvl + 1))
            f.Tab.SelectedIndex = 3
            Dim seen As List(Of String) = Answering(AddressOf f.btnReRead.PerformClick, Click("Yes"))
            Assert.Contains("60分以上経過しました。再度読み込みますか？", seen.Single())
            Assert.Equal("yamada(山田太郎)|107", Rows(f.DGVUserData, 1)(0))
        Finally
            f.Close()
        End Try
    End Sub

End Class
