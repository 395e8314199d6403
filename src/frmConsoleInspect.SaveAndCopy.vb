Partial Class frmConsoleInspect
    Inherits System.Windows.Forms.Form

#Region "初期設定"

    ''' <summary>
    ''' Saves window bounds, column widths and period settings as strings under one registry key
    ''' when the form closes. Whatever reads them back must parse each value.
    ''' </summary>
    Private Sub frmConsolePremium_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This key also holds DatabasePath, which DBCopy deletes when the source database is
        ' missing or the copy fails.
        Dim SubKey As String = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Dim Name As String = "Top"
        ' These are the bounds at the moment of closing, so a minimized or maximized window saves
        ' those bounds rather than its normal ones.
        Dim Value As String = Top.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "Left"
        Value = Left.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "Width"
        Value = Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "Height"
        Value = Height.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVUserPrinterCol0"
        ' Columns(n) throws if the grid has fewer columns than the index used here. An exception
        ' stops this handler, so none of the values after it are written.
        Value = DGVUserPrinter.Columns(0).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVUserPrinterCol1"
        Value = DGVUserPrinter.Columns(1).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVUserPrinterCol2"
        Value = DGVUserPrinter.Columns(2).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVComputerPrinterCol0"
        Value = DGVComputerPrinter.Columns(0).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVComputerPrinterCol1"
        Value = DGVComputerPrinter.Columns(1).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVComputerPrinterCol2"
        Value = DGVComputerPrinter.Columns(2).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrintCol0"
        Value = DGVPrint.Columns(0).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrintCol1"
        Value = DGVPrint.Columns(1).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrintCol2"
        Value = DGVPrint.Columns(2).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrintCol3"
        Value = DGVPrint.Columns(3).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrintCol4"
        Value = DGVPrint.Columns(4).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVUserDataCol0"
        Value = DGVUserData.Columns(0).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVUserDataCol1"
        Value = DGVUserData.Columns(1).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrinterCol0"
        Value = DGVPrinter.Columns(0).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrinterCol1"
        Value = DGVPrinter.Columns(1).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVComputerDataCol0"
        Value = DGVComputerData.Columns(0).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVComputerDataCol1"
        Value = DGVComputerData.Columns(1).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)


        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVBusyoDataCol0"
        Value = DGVBusyoData.Columns(0).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVBusyoDataCol1"
        Value = DGVBusyoData.Columns(1).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVBusyoDataCol2"
        Value = DGVBusyoData.Columns(2).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVBusyoDataCol3"
        Value = DGVBusyoData.Columns(3).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVBusyoDataCol4"
        Value = DGVBusyoData.Columns(4).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrinterBusyoDataCol0"
        Value = DGVPrinterBusyoData.Columns(0).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrinterBusyoDataCol1"
        Value = DGVPrinterBusyoData.Columns(1).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrinterBusyoDataCol2"
        Value = DGVPrinterBusyoData.Columns(2).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrinterBusyoDataCol3"
        Value = DGVPrinterBusyoData.Columns(3).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrinterBusyoDataCol4"
        Value = DGVPrinterBusyoData.Columns(4).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVSectionCol0"
        Value = DGVSection.Columns(0).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVSectionCol1"
        Value = DGVSection.Columns(1).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVSectionCol2"
        Value = DGVSection.Columns(2).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrinterSumCol0"
        Value = DGVPrinterSum.Columns(0).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrinterSumCol1"
        Value = DGVPrinterSum.Columns(1).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVPrinterSumCol2"
        Value = DGVPrinterSum.Columns(2).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVUserCol0"
        Value = DGVUser.Columns(0).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVUserCol1"
        Value = DGVUser.Columns(1).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVUserCol2"
        Value = DGVUser.Columns(2).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVComputerCol0"
        Value = DGVComputer.Columns(0).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVComputerCol1"
        Value = DGVComputer.Columns(1).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DGVComputerCol2"
        Value = DGVComputer.Columns(2).Width.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DispIndex"
        ' DispIndex and the Disp* year and month values are saved as they stand, with no range
        ' check.
        Value = DispIndex.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DispToY"
        Value = DispToY.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DispToM"
        Value = DispToM.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DispFromY"
        Value = DispFromY.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "DispFromM"
        Value = DispFromM.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        ' CalcY and CalcM are stored separately from the display period, so the two periods
        ' persist independently.
        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "CalcY"
        Value = CalcY.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

        SubKey = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
        Name = "CalcM"
        Value = CalcM.ToString
        Call RegAccess.SetReg(SubKey, Name, Value)

    End Sub

    ''' <summary>
    ''' データベース複写
    ''' </summary>
    Private Function DBCopy() As Boolean
        ' This is the only place the result is set to True. Because it sits above TryNext, a retry
        ' after a failure never resets it, and any False assigned below is what the function
        ' returns.
        DBCopy = True
TryNext:
        Try
            ' DBPathORG is the source database path. Only the working copy made from it is
            ' assigned to DBPath.
            If System.IO.File.Exists(DBPathORG) = True Then '従業員台帳ファイルがある
                ' The working file is always placed in the application's startup folder under a
                ' fixed name. That folder must be writable, or File.Copy throws and the Catch
                ' branch runs.
                DBPath = Application.StartupPath & "\Work_epmDatabase.mdb"
                ' The overwrite flag replaces any working copy left from an earlier run, so DBPath
                ' always reflects the source as of this call.
                System.IO.File.Copy(DBPathORG, DBPath, True)
                ' CopyTime records when the working copy was last refreshed from the source.
                CopyTime = Now
            Else                                                'ない場合
                ' When the source is missing, DBPath is left as it was, so it may still point to
                ' an older working copy.
                DBCopy = False
                DBPathORG = ""
                Call RegAccess.DeleteReg("SOFTWARE\EcoPrintManagement\InspectProgramSetting", "DatabasePath")   'コピー元の従業員台帳ファイルがない場合は検察用設定情報レジストリ削除
            End If
        Catch ex As Exception   '実行時例外
            ' A failed copy is treated like a missing source: the result is False, the in-memory
            ' path is cleared and the saved DatabasePath is removed, so it is not reused next
            ' time.
            DBCopy = False
            DBPathORG = ""
            Call RegAccess.DeleteReg("SOFTWARE\EcoPrintManagement\InspectProgramSetting", "DatabasePath")
            ' CopyTime is updated even though no copy was made.
            CopyTime = Now
            ' Jumps back and repeats the existence check with DBPathORG already cleared. The
            ' result stays False because it is not reset after TryNext.
            GoTo TryNext
        End Try
        Return DBCopy
    End Function

#End Region

End Class
