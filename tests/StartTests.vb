''' <summary>
''' Start: trial check, database path, work copy and masters (Load), and the registration dialog.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub NewUserWithinTrialCancelsRegistrationAndGetsTheMasters()
        Dim seen As New List(Of String)
        NewUser(MakeDb())
        Dim f As frmConsoleInspect = StartConsole(seen, Click("キャンセル"))
        Try
            Assert.Equal({"frmPwd|ユーザー登録"}, seen)
            Assert.True(IO.File.Exists(WorkCopy))
            Assert.Equal(3, DataArea.UserCount)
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

End Class
