' Loads printer and section master tables from the database into shared arrays on DataArea, builds
' the month labels of the summary grids, resizes the tabs and grids with the form, and fills the
' tab-specific selection lists from the loaded tables. The master loaders must run before
' Tab_Selected, because that handler reads ParentPrinterTable, SectionTable and their counts to
' fill its combo boxes. Every DataArea table is used from index 1, so loops run from 1 to the
' matching count. CB1Edit derives the start of the display period from DispToY and DispToM, so
' those must already be set.
Partial Public Class frmConsoleInspect
    Inherits System.Windows.Forms.Form

  Private Sub PrinterInfoGet()
    Dim Ini As Integer
    Dim Cnt As Integer
    Dim RecCount As Integer
    Dim ParentCnt As Integer

    ' Counts are cleared first, so an empty table leaves zero printers and zero parent printers.
    DataArea.PrinterCount = 0
    DataArea.ParentPrinterCount = 0

    ' Any failed database step ends the program. The last argument is a code that identifies which
    ' step failed.
    If DBFunctionInspect.DBOpen(DBFunctionInspect.cn1, DataArea.DBPath, "11") = False Then End

    If DBFunctionInspect.RecordCountGet(DBFunctionInspect.cn1, DBFunctionInspect.cmd1, DBFunctionInspect.dr1, DataArea.DBPath, "tblPrintingMachineInfo", "", RecCount, "12") = False Then End
    If RecCount >= 1 Then
      Ini = 0
      ParentCnt = 0
      ' Ini is passed to RecordGet and, after the call, is used as the array index for the row
      ' just read, so RecordGet sets the index that each row lands at.
      For Cnt = 1 To RecCount
        If DBFunctionInspect.RecordGet(DBFunctionInspect.cn1, DBFunctionInspect.cmd1, DBFunctionInspect.dr1, DataArea.DBPath, "tblPrintingMachineInfo", "", Ini, "13") = False Then End

        ' Each column falls back to 0 or an empty string when it is NULL, so a partly filled row
        ' still loads. Column order is ID, name, parent ID, group ID, common name.
        DataArea.PrinterTableWk.PrinterID = 0
        If DBFunctionInspect.dr1.IsDBNull(0) = False Then
          DataArea.PrinterTableWk.PrinterID = DBFunctionInspect.dr1.GetInt32(0)
        End If
        DataArea.PrinterTableWk.PrinterName = ""
        If DBFunctionInspect.dr1.IsDBNull(1) = False Then
          DataArea.PrinterTableWk.PrinterName = DBFunctionInspect.dr1.GetString(1)
        End If
        DataArea.PrinterTableWk.ParentPrinterID = 0
        If DBFunctionInspect.dr1.IsDBNull(2) = False Then
          DataArea.PrinterTableWk.ParentPrinterID = DBFunctionInspect.dr1.GetInt32(2)
        End If
        DataArea.PrinterTableWk.GroupPrinterID = 0
        If DBFunctionInspect.dr1.IsDBNull(3) = False Then
          DataArea.PrinterTableWk.GroupPrinterID = DBFunctionInspect.dr1.GetInt32(3)
        End If
        DataArea.PrinterTableWk.CommonPrinterName = ""
        If DBFunctionInspect.dr1.IsDBNull(4) = False Then
          DataArea.PrinterTableWk.CommonPrinterName = DBFunctionInspect.dr1.GetString(4)
        End If

        ' At index 1 the array is created fresh, which drops the contents of any earlier load.
        ' Later rows grow it with Preserve so earlier entries stay.
        If Ini = 1 Then
          ReDim DataArea.PrinterTable(Ini)
        Else
          ReDim Preserve DataArea.PrinterTable(Ini)
        End If
        DataArea.PrinterTable(Ini) = DataArea.PrinterTableWk

        ' A parent ID of 0 marks a top-level printer. These rows also go into ParentPrinterTable
        ' under their own counter, and that table is what the printer combo boxes list.
        If DataArea.PrinterTableWk.ParentPrinterID = 0 Then
          ParentCnt = ParentCnt + 1
          If ParentCnt = 1 Then
            ReDim DataArea.ParentPrinterTable(ParentCnt)
          Else
            ReDim Preserve DataArea.ParentPrinterTable(ParentCnt)
          End If
          DataArea.ParentPrinterTable(ParentCnt) = DataArea.PrinterTableWk
        End If

      Next Cnt
      ' The final Ini, not RecCount, becomes PrinterCount, so the count matches the highest index
      ' filled.
      DataArea.PrinterCount = Ini
      DataArea.ParentPrinterCount = ParentCnt
    End If
    If DBFunctionInspect.DBClose(DBFunctionInspect.cn1, "14") = False Then End
  End Sub

  Private Sub SectionInfoget()
    Dim Ini As Integer
    Dim Cnt As Integer

    ' Works the same way as PrinterInfoGet, except that the record count is stored straight into
    ' DataArea.SectionCount.
    If DBFunctionInspect.DBOpen(DBFunctionInspect.cn1, DataArea.DBPath, "91") = False Then End

    If DBFunctionInspect.RecordCountGet(DBFunctionInspect.cn1, DBFunctionInspect.cmd1, DBFunctionInspect.dr1, DataArea.DBPath, "tblSectionInfo", "", DataArea.SectionCount, "92") = False Then End

    If DataArea.SectionCount >= 1 Then

      Ini = 0
      For Cnt = 1 To DataArea.SectionCount

        If DBFunctionInspect.RecordGet(DBFunctionInspect.cn1, DBFunctionInspect.cmd1, DBFunctionInspect.dr1, DataArea.DBPath, "tblSectionInfo", "", Ini, "93") = False Then End

        ' NULL columns default to 0 or an empty string. Column order is ID, name, parent ID,
        ' level, full name.
        DataArea.SectionTableWk.SectionID = 0
        If DBFunctionInspect.dr1.IsDBNull(0) = False Then
          DataArea.SectionTableWk.SectionID = DBFunctionInspect.dr1.GetInt32(0)
        End If
        DataArea.SectionTableWk.SectionName = ""
        If DBFunctionInspect.dr1.IsDBNull(1) = False Then
          DataArea.SectionTableWk.SectionName = DBFunctionInspect.dr1.GetString(1)
        End If
        DataArea.SectionTableWk.ParentSectionID = 0
        If DBFunctionInspect.dr1.IsDBNull(2) = False Then
          DataArea.SectionTableWk.ParentSectionID = DBFunctionInspect.dr1.GetInt32(2)
        End If
        DataArea.SectionTableWk.SectionLevel = 0
        If DBFunctionInspect.dr1.IsDBNull(3) = False Then
          DataArea.SectionTableWk.SectionLevel = DBFunctionInspect.dr1.GetInt32(3)
        End If
        DataArea.SectionTableWk.SectionFullName = ""
        If DBFunctionInspect.dr1.IsDBNull(4) = False Then
          DataArea.SectionTableWk.SectionFullName = DBFunctionInspect.dr1.GetString(4)
        End If

        If Ini = 1 Then
          ReDim DataArea.SectionTable(Ini)
        Else
          ReDim Preserve DataArea.SectionTable(Ini)
        End If
        DataArea.SectionTable(Ini) = DataArea.SectionTableWk
      Next Cnt
    End If

    If DBFunctionInspect.DBClose(DBFunctionInspect.cn1, "94") = False Then End
  End Sub

  Private Sub DGVUserFrameMake()
    Dim D As DataGridView = Me.DGVUser
    Dim Ini As Integer
    Dim Cal As Integer

    ' Thirteen rows: twelve months starting at CalcM, then a cumulative row. For example, CalcM =
    ' 4 gives 4月 through 12月, then 1月 to 3月. Subtracting 12 once is enough while CalcM is 1 to 12.
    D.RowCount = 13
    For Ini = 0 To 11
      Cal = DataArea.CalcM + Ini
      If Cal > 12 Then Cal = Cal - 12
      D(0, Ini).Value = Cal.ToString.PadLeft(4) + "月"
    Next Ini
    D(0, 12).Value = "累計".PadLeft(4)
    ' Clearing D only drops the local reference. The grid itself is untouched.
    D = Nothing

  End Sub

  Private Sub DGVComputerFrameMake()
    Dim D As DataGridView = Me.DGVComputer
    Dim Ini As Integer
    Dim Cal As Integer

    ' Same month layout as DGVUserFrameMake: twelve months starting at CalcM, with the total in
    ' row 12.
    D.RowCount = 13
    For Ini = 0 To 11
      Cal = DataArea.CalcM + Ini
      If Cal > 12 Then Cal = Cal - 12
      D(0, Ini).Value = Cal.ToString.PadLeft(4) + "月"
    Next Ini
    D(0, 12).Value = "累計".PadLeft(4)
    D = Nothing

  End Sub

  Private Sub DGVSectionFrameMake()
    Dim D As DataGridView = Me.DGVSection
    Dim Ini As Integer
    Dim Cal As Integer

    ' Same month layout as DGVUserFrameMake, applied to the section grid.
    D.RowCount = 13
    For Ini = 0 To 11
      Cal = DataArea.CalcM + Ini
      If Cal > 12 Then Cal = Cal - 12
      D(0, Ini).Value = Cal.ToString.PadLeft(4) + "月"
    Next Ini
    D(0, 12).Value = "累計".PadLeft(4)
    D = Nothing
  End Sub

  Private Sub DGVPrinterSumFrameMake()
    Dim D As DataGridView = Me.DGVPrinterSum
    Dim Ini As Integer
    Dim Cal As Integer

    ' Same month layout as DGVUserFrameMake, applied to the printer-sum grid.
    D.RowCount = 13
    For Ini = 0 To 11
      Cal = DataArea.CalcM + Ini
      If Cal > 12 Then Cal = Cal - 12
      D(0, Ini).Value = Cal.ToString.PadLeft(4) + "月"
    Next Ini
    D(0, 12).Value = "累計".PadLeft(4)
    D = Nothing

  End Sub

  '###########################################################

  '###########################################################

  Private Sub frmConsolePremium_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
    ' Sizes are fixed offsets from the form size. For a 600-high form, the tab is 465, the pages
    ' 440, most grids 434, and DGVPrinterBusyoData 408, leaving 26 for the control above it.
    Button1.Top = Me.Height - 65
    Tab.Height = Me.Height - 98 - 37
    Tab.Width = Me.Width - 8
    TP1.Height = Tab.Height - 25
    TP2.Height = Tab.Height - 25
    TPA.Height = Tab.Height - 25
    TPB.Height = Tab.Height - 25
    TPC.Height = Tab.Height - 25
    TPD.Height = Tab.Height - 25
    TPE.Height = Tab.Height - 25
    TPF.Height = Tab.Height - 25
    TPG.Height = Tab.Height - 25
    TPH.Height = Tab.Height - 25
    TP3.Height = Tab.Height - 25
    TP4.Height = Tab.Height - 25
    ' These two grids follow TP1 and the rest follow TP3. All pages get the same size, so the
    ' results are equal.
    DGVUserPrinter.Height = TP1.Height - 6
    DGVComputerPrinter.Height = TP1.Height - 6

    DGVUser.Height = TP3.Height - 6
    DGVComputer.Height = TP3.Height - 6
    DGVPrint.Height = TP3.Height - 6
    DGVUserData.Height = TP3.Height - 6
    DGVPrinter.Height = TP3.Height - 6
    DGVComputerData.Height = TP3.Height - 6
    DGVSection.Height = TP3.Height - 6
    DGVPrinterSum.Height = TP3.Height - 6
    DGVBusyoData.Height = TP3.Height - 6

    DGVPrinterBusyoData.Height = TP3.Height - 6 - 26


    ' For an 800-wide form, the tab is 792, the pages 784, the grids 778, and panels P1 and P2
    ' 792.
    TP1.Width = Tab.Width - 8
    TP2.Width = Tab.Width - 8
    TPA.Width = Tab.Width - 8
    TPB.Width = Tab.Width - 8
    TPC.Width = Tab.Width - 8
    TPD.Width = Tab.Width - 8
    TPE.Width = Tab.Width - 8
    TPF.Width = Tab.Width - 8
    TPG.Width = Tab.Width - 8
    TPH.Width = Tab.Width - 8
    TP3.Width = Tab.Width - 8
    TP4.Width = Tab.Width - 8
    DGVUserPrinter.Width = TP1.Width - 6
    DGVComputerPrinter.Width = TP1.Width - 6

    DGVUser.Width = TP3.Width - 6
    DGVComputer.Width = TP3.Width - 6
    DGVPrint.Width = TP3.Width - 6
    DGVUserData.Width = TP3.Width - 6
    DGVPrinter.Width = TP3.Width - 6
    DGVComputerData.Width = TP3.Width - 6
    DGVSection.Width = TP3.Width - 6
    DGVPrinterSum.Width = TP3.Width - 6
    DGVBusyoData.Width = TP3.Width - 6
    DGVPrinterBusyoData.Width = TP3.Width - 6

    P1.Width = Me.Width - 8
    P2.Width = Me.Width - 8


  End Sub

  Private Sub Tab_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles Tab.Selected
    Dim i As Integer
    lbKind.Visible = True
    cbKind.Visible = True
    ' Tabs below 8 show panel P1 and tabs 8 and above show P2. Within 6 to 7, only tab 7 refills
    ' CBPrinter with parent printers.
    If Tab.SelectedIndex < 6 Then
      P1.Visible = True
      P2.Visible = False
    ElseIf Tab.SelectedIndex >= 6 And Tab.SelectedIndex < 8 Then
      P1.Visible = True
      P2.Visible = False
      If Tab.SelectedIndex <> 6 Then
        CBPrinter.Items.Clear()
        For i = 1 To DataArea.ParentPrinterCount
          CBPrinter.Items.Add(DataArea.ParentPrinterTable(i).CommonPrinterName)
        Next i
        ' A value of -1 means no selection, so a choice left from an earlier visit is not reused.
        DataArea.ChozenPrinterBusyoDataNo = -1
      End If
    Else
      P1.Visible = False
      P2.Visible = True
      ' Each case relists cbKind from the matching DataArea table and resets its chosen index to
      ' -1. Any other index only clears the text.
      Select Case Tab.SelectedIndex
        Case 8

          lbKind.Text = "部署"
          cbKind.Items.Clear()
          For i = 1 To DataArea.SectionCount
            cbKind.Items.Add(DataArea.SectionTable(i).SectionFullName)
          Next i
          btnCalc.Text = "集計"
          DataArea.ChozenBusyoNo = -1

        Case 9

          lbKind.Text = "プリンタ"
          cbKind.Items.Clear()
          For i = 1 To DataArea.ParentPrinterCount
            cbKind.Items.Add(DataArea.ParentPrinterTable(i).CommonPrinterName)
          Next i
          btnCalc.Text = "集計"
          DataArea.ChozenPrinterNo = -1

        Case 10

          lbKind.Text = "ユーザ"
          cbKind.Items.Clear()
          For i = 1 To DataArea.UserCount
            cbKind.Items.Add(DataArea.UserTable(i).UserName & "(" & DataArea.UserTable(i).UserRealName & ")")
          Next i
          btnCalc.Text = "集計"
          DataArea.ChozenUserNo = -1

        Case 11

          cbKind.Items.Clear()
          lbKind.Text = "コンピュータ"
          ' Until computer names have been fetched, the list stays empty and the button offers to
          ' fetch them instead of totalling.
          If DataArea.ComputerNameGetFlag = False Then
            btnCalc.Text = "コンピュータ名取出し"
          Else
            btnCalc.Text = "集計"
            If DataArea.ComputerNameCount > 0 Then
              For i = 1 To DataArea.ComputerNameCount
                cbKind.Items.Add(DataArea.ComputerNameTable(i))
              Next i
            End If
          End If
          DataArea.ChozenComputerNo = -1
      End Select
      cbKind.Text = ""
    End If

    ' DispData is stored one higher than the tab index, so the first tab is 1.
    DataArea.DispData = Tab.SelectedIndex + 1

  End Sub

  Private Sub CB1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB1.SelectedIndexChanged
    DataArea.DispIndex = CB1.SelectedIndex
    CB1Edit()
  End Sub

  ''' <summary>
  ''' Derives the start of the display period from the end month (DispToY/DispToM) and the CB1
  ''' index.
  ''' </summary>
  Private Sub CB1Edit()

    ' Index 13 hides the start fields and fixes the start at January 1900.
    If CB1.SelectedIndex = 13 Then
      lbFromY.Visible = False
      Label2.Visible = False
      lbFromM.Visible = False
      Label3.Text = "　～"
      DataArea.DispFromY = 1900
      DataArea.DispFromM = 1
    Else
      lbFromY.Visible = True
      Label2.Visible = True
      lbFromM.Visible = True
      Label3.Text = "月～"
      If CB1.SelectedIndex <> 12 Then
        ' Indices 0 to 11 cover index + 1 months ending at the To month. For example, To month 3
        ' with index 5 gives -2, which wraps to month 10 of the previous year. One wrap is enough
        ' because the index is at most 11.
        DataArea.DispFromM = DataArea.DispToM - CB1.SelectedIndex
        DataArea.DispFromY = DataArea.DispToY
        If DataArea.DispFromM < 1 Then
          DataArea.DispFromM = DataArea.DispFromM + 12
          DataArea.DispFromY = DataArea.DispFromY - 1
        End If
        lbFromY.Text = DataArea.DispFromY.ToString
        lbFromM.Text = DataArea.DispFromM.ToString
      Else
        ' Index 12 spans 24 months. With To month 5, the start is month 6 two years back. With To
        ' month 12, it is month 1 of the previous year.
        DataArea.DispFromM = DataArea.DispToM - 23
        If DataArea.DispToM <> 12 Then
          DataArea.DispFromM = DataArea.DispFromM + 24
          DataArea.DispFromY = DataArea.DispToY - 2
        Else
          DataArea.DispFromM = 1
          DataArea.DispFromY = DataArea.DispToY - 1
        End If
        lbFromY.Text = DataArea.DispFromY.ToString
        lbFromM.Text = DataArea.DispFromM.ToString
      End If
    End If
  End Sub

End Class
