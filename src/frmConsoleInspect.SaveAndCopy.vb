' Saves the form's window bounds, grid column widths and period settings to the registry under
' RegKey when the form closes, and makes a working copy of the database file in the application's
' startup folder. Both parts use RegKey: the close handler writes settings there, while DBCopy
' removes the stored database path entry when the source file is missing or the copy throws.
' DBCopy reads DBPathORG and, on success, points DBPath at the working copy and stamps CopyTime.
' Code that opens DBPath after a True result therefore uses the copy, not the source.
Partial Class frmConsoleInspect
    Inherits System.Windows.Forms.Form

#Region "初期設定"

    ''' <summary>
    ''' The Handles clause ties this to the form's own FormClosed event, whatever the method is
    ''' named.
    ''' </summary>
    Private Sub frmConsolePremium_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This key also holds DatabasePath, which DBCopy deletes when the source database is
        ' missing or the copy fails.
        ' These are the bounds at the moment of closing, so a minimized or maximized window saves
        ' those bounds rather than its normal ones.
        Call RegAccess.SetReg(RegKey, RegFormTop, Top.ToString)
        Call RegAccess.SetReg(RegKey, RegFormLeft, Left.ToString)
        Call RegAccess.SetReg(RegKey, RegFormWidth, Width.ToString)
        Call RegAccess.SetReg(RegKey, RegFormHeight, Height.ToString)

        ' Widths are read by fixed column index and stored as pixel strings, so a width of 120 is
        ' saved as "120". DGVPrint, DGVBusyoData and DGVPrinterBusyoData need at least five
        ' columns, and the other grids need two or three. With fewer columns the indexer throws,
        ' and no later values in this handler are saved.
        Call RegAccess.SetReg(RegKey, RegDGVUserPrinterCol0, DGVUserPrinter.Columns(0).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVUserPrinterCol1, DGVUserPrinter.Columns(1).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVUserPrinterCol2, DGVUserPrinter.Columns(2).Width.ToString)

        Call RegAccess.SetReg(RegKey, RegDGVComputerPrinterCol0, DGVComputerPrinter.Columns(0).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVComputerPrinterCol1, DGVComputerPrinter.Columns(1).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVComputerPrinterCol2, DGVComputerPrinter.Columns(2).Width.ToString)

        Call RegAccess.SetReg(RegKey, RegDGVPrintCol0, DGVPrint.Columns(0).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVPrintCol1, DGVPrint.Columns(1).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVPrintCol2, DGVPrint.Columns(2).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVPrintCol3, DGVPrint.Columns(3).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVPrintCol4, DGVPrint.Columns(4).Width.ToString)

        Call RegAccess.SetReg(RegKey, RegDGVUserDataCol0, DGVUserData.Columns(0).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVUserDataCol1, DGVUserData.Columns(1).Width.ToString)

        Call RegAccess.SetReg(RegKey, RegDGVPrinterCol0, DGVPrinter.Columns(0).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVPrinterCol1, DGVPrinter.Columns(1).Width.ToString)

        Call RegAccess.SetReg(RegKey, RegDGVComputerDataCol0, DGVComputerData.Columns(0).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVComputerDataCol1, DGVComputerData.Columns(1).Width.ToString)

        Call RegAccess.SetReg(RegKey, RegDGVBusyoDataCol0, DGVBusyoData.Columns(0).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVBusyoDataCol1, DGVBusyoData.Columns(1).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVBusyoDataCol2, DGVBusyoData.Columns(2).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVBusyoDataCol3, DGVBusyoData.Columns(3).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVBusyoDataCol4, DGVBusyoData.Columns(4).Width.ToString)

        Call RegAccess.SetReg(RegKey, RegDGVPrinterBusyoDataCol0, DGVPrinterBusyoData.Columns(0).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVPrinterBusyoDataCol1, DGVPrinterBusyoData.Columns(1).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVPrinterBusyoDataCol2, DGVPrinterBusyoData.Columns(2).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVPrinterBusyoDataCol3, DGVPrinterBusyoData.Columns(3).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVPrinterBusyoDataCol4, DGVPrinterBusyoData.Columns(4).Width.ToString)

        Call RegAccess.SetReg(RegKey, RegDGVSectionCol0, DGVSection.Columns(0).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVSectionCol1, DGVSection.Columns(1).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVSectionCol2, DGVSection.Columns(2).Width.ToString)

        Call RegAccess.SetReg(RegKey, RegDGVPrinterSumCol0, DGVPrinterSum.Columns(0).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVPrinterSumCol1, DGVPrinterSum.Columns(1).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVPrinterSumCol2, DGVPrinterSum.Columns(2).Width.ToString)

        Call RegAccess.SetReg(RegKey, RegDGVUserCol0, DGVUser.Columns(0).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVUserCol1, DGVUser.Columns(1).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVUserCol2, DGVUser.Columns(2).Width.ToString)

        Call RegAccess.SetReg(RegKey, RegDGVComputerCol0, DGVComputer.Columns(0).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVComputerCol1, DGVComputer.Columns(1).Width.ToString)
        Call RegAccess.SetReg(RegKey, RegDGVComputerCol2, DGVComputer.Columns(2).Width.ToString)

        ' Display index, period bounds and calculation year and month are saved as their ToString
        ' text, in the same key as the layout values.
        Call RegAccess.SetReg(RegKey, RegDispIndex, DispIndex.ToString)
        Call RegAccess.SetReg(RegKey, RegDispToY, DispToY.ToString)
        Call RegAccess.SetReg(RegKey, RegDispToM, DispToM.ToString)
        Call RegAccess.SetReg(RegKey, RegDispFromY, DispFromY.ToString)
        Call RegAccess.SetReg(RegKey, RegDispFromM, DispFromM.ToString)

        Call RegAccess.SetReg(RegKey, RegCalcY, CalcY.ToString)
        Call RegAccess.SetReg(RegKey, RegCalcM, CalcM.ToString)

    End Sub

    ''' <summary>
    ''' データベース複写
    ''' </summary>
    Private Function DBCopy() As Boolean
        ' Assigning to the function name sets the return value. It starts as True, and only the
        ' failure paths below set it to False.
        DBCopy = True
TryNext:
        Try
            If System.IO.File.Exists(DBPathORG) = True Then '従業員台帳ファイルがある
                ' The working copy always has the same file name in the startup folder, so DBPath
                ' is redirected away from the source only when the source exists.
                DBPath = Application.StartupPath & "\Work_epmDatabase.mdb"
                ' Overwrite is True, so a working copy left by an earlier call or run is replaced
                ' instead of making the copy fail.
                System.IO.File.Copy(DBPathORG, DBPath, True)
                ' CopyTime is set only after File.Copy returns, so on this path it marks a
                ' finished copy.
                CopyTime = Now
            Else                                                'ない場合
                DBCopy = False
                DBPathORG = ""
                ' Clearing DBPathORG and deleting the registry entry together stops a missing
                ' source path from being kept for the next start.
                Call RegAccess.DeleteReg(RegKey, RegDBPath)   'コピー元の従業員台帳ファイルがない場合は検察用設定情報レジストリ削除
            End If
        Catch ex As Exception   '実行時例外
            DBCopy = False
            DBPathORG = ""
            Call RegAccess.DeleteReg(RegKey, RegDBPath)
            ' On this path CopyTime is stamped even though no copy was made.
            CopyTime = Now
            ' Jumping back reruns the whole check with DBPathORG now cleared. Nothing sets the
            ' result back to True, so the function still returns False.
            GoTo TryNext
        End Try
        Return DBCopy
    End Function

#End Region

End Class
