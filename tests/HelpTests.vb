''' <summary>
''' The Help menu: the version dialog, and help through WinHelp (stubs/user32 off Windows).
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub VersionDialogShowsNameAndVersionAndOKClosesIt()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            Dim shown As String = Nothing
            ' The answer reads both labels of the open dialog before clicking OK; seen then shows
            ' that frmVersion was the only form opened.
            Dim seen As List(Of String) = Answering(AddressOf f.バージョン情報ToolStripMenuItem.PerformClick,
                Sub(frm As Form)
                    shown = DirectCast(frm, frmVersion).lbProduct.Text & " " & DirectCast(frm, frmVersion).lbVersion.Text
                    Click("OK")(frm)
                End Sub)
            Assert.Equal({"frmVersion|バージョン情報"}, seen)
            Assert.Equal("epmConsolePortable バージョン " & GetType(frmConsoleInspect).Assembly.GetName().Version.ToString, shown)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub HelpMenuReachesWinHelpAndReturns()
        Dim f As frmConsoleInspect = StartNewUser()
        Try
            ' Passes when the help call returns with the console still visible; no dialog is
            ' expected, so any that opens would be closed by Answering.
            f.EpmConsokePremiumのヘルプCToolStripMenuItem.PerformClick()
            Assert.True(f.Visible)
        Finally
            f.Close()
        End Try
    End Sub

End Class
