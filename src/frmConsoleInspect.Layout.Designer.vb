Partial Class frmConsoleInspect
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle35 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle36 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle37 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle13 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle17 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle18 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle19 = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsoleInspect))
        Me.Tab = New System.Windows.Forms.TabControl
        Me.TP1 = New System.Windows.Forms.TabPage
        Me.DGVUserPrinter = New System.Windows.Forms.DataGridView
        Me.Col1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TP2 = New System.Windows.Forms.TabPage
        Me.DGVComputerPrinter = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TPA = New System.Windows.Forms.TabPage
        Me.DGVPrint = New System.Windows.Forms.DataGridView
        Me.ColA1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColA2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColA3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColA4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColA5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TPB = New System.Windows.Forms.TabPage
        Me.DGVUserData = New System.Windows.Forms.DataGridView
        Me.ColB1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColB2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TPC = New System.Windows.Forms.TabPage
        Me.DGVPrinter = New System.Windows.Forms.DataGridView
        Me.ColC1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColC2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TPD = New System.Windows.Forms.TabPage
        Me.DGVComputerData = New System.Windows.Forms.DataGridView
        Me.ColD1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColD2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TPE = New System.Windows.Forms.TabPage
        Me.DGVBusyoData = New System.Windows.Forms.DataGridView
        Me.ColE1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColE2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColE3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColE4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColE5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TPF = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.CBPrinter = New System.Windows.Forms.ComboBox
        Me.DGVPrinterBusyoData = New System.Windows.Forms.DataGridView
        Me.ColF1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColF4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColF2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColF5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColF3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TPG = New System.Windows.Forms.TabPage
        Me.DGVSection = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TPH = New System.Windows.Forms.TabPage
        Me.DGVPrinterSum = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TP3 = New System.Windows.Forms.TabPage
        Me.DGVUser = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TP4 = New System.Windows.Forms.TabPage
        Me.DGVComputer = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MS = New System.Windows.Forms.MenuStrip
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.印刷プレビューPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.印刷ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.プリンタの設定ZToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.CSV出力VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.終了XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EpmConsokePremiumのヘルプCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Button1 = New System.Windows.Forms.Button
        Me.BtnMDwn = New System.Windows.Forms.Button
        Me.btnMUp = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbToM = New System.Windows.Forms.Label
        Me.btnYDwn = New System.Windows.Forms.Button
        Me.btnYUp = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.lbToY = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.P1 = New System.Windows.Forms.Panel
        Me.btnReRead = New System.Windows.Forms.Button
        Me.lbFromM = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbFromY = New System.Windows.Forms.Label
        Me.CB1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.P2 = New System.Windows.Forms.Panel
        Me.btnCalc = New System.Windows.Forms.Button
        Me.lbKind = New System.Windows.Forms.Label
        Me.btnFMDwn = New System.Windows.Forms.Button
        Me.btnFMUp = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblM = New System.Windows.Forms.Label
        Me.btnFYDwn = New System.Windows.Forms.Button
        Me.btnFYUp = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblY = New System.Windows.Forms.Label
        Me.cbKind = New System.Windows.Forms.ComboBox
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.SFD = New System.Windows.Forms.SaveFileDialog
        Me.Tab.SuspendLayout()
        Me.TP1.SuspendLayout()
        CType(Me.DGVUserPrinter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP2.SuspendLayout()
        CType(Me.DGVComputerPrinter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TPA.SuspendLayout()
        CType(Me.DGVPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TPB.SuspendLayout()
        CType(Me.DGVUserData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TPC.SuspendLayout()
        CType(Me.DGVPrinter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TPD.SuspendLayout()
        CType(Me.DGVComputerData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TPE.SuspendLayout()
        CType(Me.DGVBusyoData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TPF.SuspendLayout()
        CType(Me.DGVPrinterBusyoData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TPG.SuspendLayout()
        CType(Me.DGVSection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TPH.SuspendLayout()
        CType(Me.DGVPrinterSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP3.SuspendLayout()
        CType(Me.DGVUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP4.SuspendLayout()
        CType(Me.DGVComputer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MS.SuspendLayout()
        Me.P1.SuspendLayout()
        Me.P2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TP1)
        Me.Tab.Controls.Add(Me.TP2)
        Me.Tab.Controls.Add(Me.TPA)
        Me.Tab.Controls.Add(Me.TPB)
        Me.Tab.Controls.Add(Me.TPC)
        Me.Tab.Controls.Add(Me.TPD)
        Me.Tab.Controls.Add(Me.TPE)
        Me.Tab.Controls.Add(Me.TPF)
        Me.Tab.Controls.Add(Me.TPG)
        Me.Tab.Controls.Add(Me.TPH)
        Me.Tab.Controls.Add(Me.TP3)
        Me.Tab.Controls.Add(Me.TP4)
        Me.Tab.Location = New System.Drawing.Point(0, 63)
        Me.Tab.Multiline = True
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(661, 247)
        Me.Tab.TabIndex = 12
        '
        'TP1
        '
        Me.TP1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TP1.Controls.Add(Me.DGVUserPrinter)
        Me.TP1.Location = New System.Drawing.Point(4, 38)
        Me.TP1.Name = "TP1"
        Me.TP1.Size = New System.Drawing.Size(653, 205)
        Me.TP1.TabIndex = 0
        Me.TP1.Text = "ユーザ別×プリンタ別データ"
        '
        'DGVUserPrinter
        '
        Me.DGVUserPrinter.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGVUserPrinter.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVUserPrinter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVUserPrinter.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col1, Me.Col2, Me.Col})
        Me.DGVUserPrinter.Location = New System.Drawing.Point(3, 3)
        Me.DGVUserPrinter.Name = "DGVUserPrinter"
        Me.DGVUserPrinter.ReadOnly = True
        Me.DGVUserPrinter.RowTemplate.Height = 21
        Me.DGVUserPrinter.Size = New System.Drawing.Size(642, 216)
        Me.DGVUserPrinter.TabIndex = 0
        '
        'Col1
        '
        Me.Col1.HeaderText = "ユーザ名"
        Me.Col1.Name = "Col1"
        Me.Col1.ReadOnly = True
        Me.Col1.Width = 200
        '
        'Col2
        '
        Me.Col2.HeaderText = "プリンタ名（グループ名）"
        Me.Col2.Name = "Col2"
        Me.Col2.ReadOnly = True
        Me.Col2.Width = 250
        '
        'Col
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Col.DefaultCellStyle = DataGridViewCellStyle3
        Me.Col.HeaderText = "枚数"
        Me.Col.Name = "Col"
        Me.Col.ReadOnly = True
        '
        'TP2
        '
        Me.TP2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TP2.Controls.Add(Me.DGVComputerPrinter)
        Me.TP2.Location = New System.Drawing.Point(4, 38)
        Me.TP2.Name = "TP2"
        Me.TP2.Padding = New System.Windows.Forms.Padding(3)
        Me.TP2.Size = New System.Drawing.Size(653, 205)
        Me.TP2.TabIndex = 1
        Me.TP2.Text = "コンピュータ別×プリンタ別データ"
        '
        'DGVComputerPrinter
        '
        Me.DGVComputerPrinter.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGVComputerPrinter.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVComputerPrinter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVComputerPrinter.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9})
        Me.DGVComputerPrinter.Location = New System.Drawing.Point(3, 3)
        Me.DGVComputerPrinter.Name = "DGVComputerPrinter"
        Me.DGVComputerPrinter.ReadOnly = True
        Me.DGVComputerPrinter.RowTemplate.Height = 21
        Me.DGVComputerPrinter.Size = New System.Drawing.Size(614, 216)
        Me.DGVComputerPrinter.TabIndex = 1
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "コンピュータ名"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 200
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "プリンタ名（グループ名）"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 250
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn9.HeaderText = "枚数"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'TPA
        '
        Me.TPA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TPA.Controls.Add(Me.DGVPrint)
        Me.TPA.Location = New System.Drawing.Point(4, 38)
        Me.TPA.Name = "TPA"
        Me.TPA.Size = New System.Drawing.Size(653, 205)
        Me.TPA.TabIndex = 4
        Me.TPA.Text = "印刷データ"
        '
        'DGVPrint
        '
        Me.DGVPrint.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGVPrint.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVPrint.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVPrint.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColA1, Me.ColA2, Me.ColA3, Me.ColA4, Me.ColA5})
        Me.DGVPrint.Location = New System.Drawing.Point(3, 3)
        Me.DGVPrint.Name = "DGVPrint"
        Me.DGVPrint.RowTemplate.Height = 21
        Me.DGVPrint.Size = New System.Drawing.Size(573, 150)
        Me.DGVPrint.TabIndex = 0
        '
        'ColA1
        '
        Me.ColA1.HeaderText = "ユーザ名"
        Me.ColA1.Name = "ColA1"
        Me.ColA1.ReadOnly = True
        '
        'ColA2
        '
        Me.ColA2.HeaderText = "プリンタ名"
        Me.ColA2.Name = "ColA2"
        Me.ColA2.ReadOnly = True
        '
        'ColA3
        '
        Me.ColA3.HeaderText = "コンピュータ名"
        Me.ColA3.Name = "ColA3"
        Me.ColA3.ReadOnly = True
        '
        'ColA4
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColA4.DefaultCellStyle = DataGridViewCellStyle16
        Me.ColA4.HeaderText = "枚数"
        Me.ColA4.Name = "ColA4"
        Me.ColA4.ReadOnly = True
        '
        'ColA5
        '
        Me.ColA5.HeaderText = "印刷日時"
        Me.ColA5.Name = "ColA5"
        Me.ColA5.ReadOnly = True
        '
        'TPB
        '
        Me.TPB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TPB.Controls.Add(Me.DGVUserData)
        Me.TPB.Location = New System.Drawing.Point(4, 38)
        Me.TPB.Name = "TPB"
        Me.TPB.Size = New System.Drawing.Size(653, 205)
        Me.TPB.TabIndex = 5
        Me.TPB.Text = "ユーザ別データ"
        '
        'DGVUserData
        '
        Me.DGVUserData.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGVUserData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVUserData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVUserData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColB1, Me.ColB2})
        Me.DGVUserData.Location = New System.Drawing.Point(3, 3)
        Me.DGVUserData.Name = "DGVUserData"
        Me.DGVUserData.RowTemplate.Height = 21
        Me.DGVUserData.Size = New System.Drawing.Size(263, 150)
        Me.DGVUserData.TabIndex = 0
        '
        'ColB1
        '
        Me.ColB1.HeaderText = "ユーザ名"
        Me.ColB1.Name = "ColB1"
        Me.ColB1.ReadOnly = True
        '
        'ColB2
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColB2.DefaultCellStyle = DataGridViewCellStyle25
        Me.ColB2.HeaderText = "枚数"
        Me.ColB2.Name = "ColB2"
        Me.ColB2.ReadOnly = True
        '
        'TPC
        '
        Me.TPC.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TPC.Controls.Add(Me.DGVPrinter)
        Me.TPC.Location = New System.Drawing.Point(4, 38)
        Me.TPC.Name = "TPC"
        Me.TPC.Size = New System.Drawing.Size(653, 205)
        Me.TPC.TabIndex = 6
        Me.TPC.Text = "プリンタ別データ"
        '
        'DGVPrinter
        '
        Me.DGVPrinter.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGVPrinter.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVPrinter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVPrinter.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColC1, Me.ColC2})
        Me.DGVPrinter.Location = New System.Drawing.Point(3, 3)
        Me.DGVPrinter.Name = "DGVPrinter"
        Me.DGVPrinter.RowTemplate.Height = 21
        Me.DGVPrinter.Size = New System.Drawing.Size(263, 150)
        Me.DGVPrinter.TabIndex = 1
        '
        'ColC1
        '
        Me.ColC1.HeaderText = "プリンタ名"
        Me.ColC1.Name = "ColC1"
        Me.ColC1.ReadOnly = True
        '
        'ColC2
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColC2.DefaultCellStyle = DataGridViewCellStyle26
        Me.ColC2.HeaderText = "枚数"
        Me.ColC2.Name = "ColC2"
        Me.ColC2.ReadOnly = True
        '
        'TPD
        '
        Me.TPD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TPD.Controls.Add(Me.DGVComputerData)
        Me.TPD.Location = New System.Drawing.Point(4, 38)
        Me.TPD.Name = "TPD"
        Me.TPD.Size = New System.Drawing.Size(653, 205)
        Me.TPD.TabIndex = 7
        Me.TPD.Text = "コンピュータ別データ"
        '
        'DGVComputerData
        '
        Me.DGVComputerData.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGVComputerData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVComputerData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVComputerData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColD1, Me.ColD2})
        Me.DGVComputerData.Location = New System.Drawing.Point(3, 3)
        Me.DGVComputerData.Name = "DGVComputerData"
        Me.DGVComputerData.RowTemplate.Height = 21
        Me.DGVComputerData.Size = New System.Drawing.Size(263, 150)
        Me.DGVComputerData.TabIndex = 2
        '
        'ColD1
        '
        Me.ColD1.HeaderText = "コンピュータ名"
        Me.ColD1.Name = "ColD1"
        Me.ColD1.ReadOnly = True
        '
        'ColD2
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColD2.DefaultCellStyle = DataGridViewCellStyle27
        Me.ColD2.HeaderText = "枚数"
        Me.ColD2.Name = "ColD2"
        Me.ColD2.ReadOnly = True
        '
        'TPE
        '
        Me.TPE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TPE.Controls.Add(Me.DGVBusyoData)
        Me.TPE.Location = New System.Drawing.Point(4, 38)
        Me.TPE.Name = "TPE"
        Me.TPE.Size = New System.Drawing.Size(653, 205)
        Me.TPE.TabIndex = 8
        Me.TPE.Text = "部署別データ"
        '
        'DGVBusyoData
        '
        Me.DGVBusyoData.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGVBusyoData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVBusyoData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVBusyoData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColE1, Me.ColE2, Me.ColE3, Me.ColE4, Me.ColE5})
        Me.DGVBusyoData.Location = New System.Drawing.Point(3, 3)
        Me.DGVBusyoData.Name = "DGVBusyoData"
        Me.DGVBusyoData.RowTemplate.Height = 21
        Me.DGVBusyoData.Size = New System.Drawing.Size(642, 150)
        Me.DGVBusyoData.TabIndex = 3
        '
        'ColE1
        '
        Me.ColE1.HeaderText = "部署名"
        Me.ColE1.Name = "ColE1"
        Me.ColE1.ReadOnly = True
        Me.ColE1.Width = 120
        '
        'ColE2
        '
        Me.ColE2.HeaderText = "部署階層"
        Me.ColE2.Name = "ColE2"
        Me.ColE2.ReadOnly = True
        Me.ColE2.Width = 120
        '
        'ColE3
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColE3.DefaultCellStyle = DataGridViewCellStyle32
        Me.ColE3.HeaderText = "枚数(該当部署)"
        Me.ColE3.Name = "ColE3"
        Me.ColE3.ReadOnly = True
        Me.ColE3.Width = 120
        '
        'ColE4
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColE4.DefaultCellStyle = DataGridViewCellStyle33
        Me.ColE4.HeaderText = "枚数(下位のみ)"
        Me.ColE4.Name = "ColE4"
        Me.ColE4.ReadOnly = True
        Me.ColE4.Width = 120
        '
        'ColE5
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColE5.DefaultCellStyle = DataGridViewCellStyle34
        Me.ColE5.HeaderText = "枚数（全体)"
        Me.ColE5.Name = "ColE5"
        Me.ColE5.ReadOnly = True
        Me.ColE5.Width = 120
        '
        'TPF
        '
        Me.TPF.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TPF.Controls.Add(Me.Label7)
        Me.TPF.Controls.Add(Me.CBPrinter)
        Me.TPF.Controls.Add(Me.DGVPrinterBusyoData)
        Me.TPF.Location = New System.Drawing.Point(4, 38)
        Me.TPF.Name = "TPF"
        Me.TPF.Size = New System.Drawing.Size(653, 205)
        Me.TPF.TabIndex = 9
        Me.TPF.Text = "プリンタ別部署別データ"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(6, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 14)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "プリンタ"
        '
        'CBPrinter
        '
        Me.CBPrinter.FormattingEnabled = True
        Me.CBPrinter.Items.AddRange(New Object() {"１ヶ月分", "２ヶ月分", "３ヶ月分", "４ヶ月分", "５ヶ月分", "６ヶ月分", "７ヶ月分", "８ヶ月分", "９ヶ月分", "１０ヶ月分", "１１ヶ月分", "１年分", "２年分", "すべて"})
        Me.CBPrinter.Location = New System.Drawing.Point(51, 3)
        Me.CBPrinter.Name = "CBPrinter"
        Me.CBPrinter.Size = New System.Drawing.Size(234, 20)
        Me.CBPrinter.TabIndex = 18
        '
        'DGVPrinterBusyoData
        '
        Me.DGVPrinterBusyoData.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGVPrinterBusyoData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVPrinterBusyoData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVPrinterBusyoData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColF1, Me.ColF4, Me.ColF2, Me.ColF5, Me.ColF3})
        Me.DGVPrinterBusyoData.Location = New System.Drawing.Point(3, 29)
        Me.DGVPrinterBusyoData.Name = "DGVPrinterBusyoData"
        Me.DGVPrinterBusyoData.RowTemplate.Height = 21
        Me.DGVPrinterBusyoData.Size = New System.Drawing.Size(647, 150)
        Me.DGVPrinterBusyoData.TabIndex = 4
        '
        'ColF1
        '
        Me.ColF1.HeaderText = "部署名"
        Me.ColF1.Name = "ColF1"
        Me.ColF1.ReadOnly = True
        Me.ColF1.Width = 120
        '
        'ColF4
        '
        Me.ColF4.HeaderText = "部署階層"
        Me.ColF4.Name = "ColF4"
        Me.ColF4.ReadOnly = True
        Me.ColF4.Width = 120
        '
        'ColF2
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColF2.DefaultCellStyle = DataGridViewCellStyle35
        Me.ColF2.HeaderText = "枚数(該当部署)"
        Me.ColF2.Name = "ColF2"
        Me.ColF2.ReadOnly = True
        Me.ColF2.Width = 120
        '
        'ColF5
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColF5.DefaultCellStyle = DataGridViewCellStyle36
        Me.ColF5.HeaderText = "枚数(下位のみ)"
        Me.ColF5.Name = "ColF5"
        Me.ColF5.ReadOnly = True
        Me.ColF5.Width = 120
        '
        'ColF3
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColF3.DefaultCellStyle = DataGridViewCellStyle37
        Me.ColF3.HeaderText = "枚数(全体)"
        Me.ColF3.Name = "ColF3"
        Me.ColF3.ReadOnly = True
        Me.ColF3.Width = 120
        '
        'TPG
        '
        Me.TPG.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TPG.Controls.Add(Me.DGVSection)
        Me.TPG.Location = New System.Drawing.Point(4, 38)
        Me.TPG.Name = "TPG"
        Me.TPG.Size = New System.Drawing.Size(653, 205)
        Me.TPG.TabIndex = 10
        Me.TPG.Text = "部署別集計"
        '
        'DGVSection
        '
        Me.DGVSection.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGVSection.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVSection.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVSection.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.DGVSection.Location = New System.Drawing.Point(3, 3)
        Me.DGVSection.Name = "DGVSection"
        Me.DGVSection.AllowUserToAddRows = False
        Me.DGVSection.ReadOnly = True
        Me.DGVSection.RowTemplate.Height = 21
        Me.DGVSection.Size = New System.Drawing.Size(471, 216)
        Me.DGVSection.TabIndex = 3
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn10.HeaderText = "　月"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn10.Width = 50
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn11.HeaderText = "　今年度枚数"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn12.HeaderText = "　前年度枚数"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'TPH
        '
        Me.TPH.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TPH.Controls.Add(Me.DGVPrinterSum)
        Me.TPH.Location = New System.Drawing.Point(4, 38)
        Me.TPH.Name = "TPH"
        Me.TPH.Size = New System.Drawing.Size(653, 205)
        Me.TPH.TabIndex = 11
        Me.TPH.Text = "プリンタ別集計"
        '
        'DGVPrinterSum
        '
        Me.DGVPrinterSum.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGVPrinterSum.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVPrinterSum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVPrinterSum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15})
        Me.DGVPrinterSum.Location = New System.Drawing.Point(3, 3)
        Me.DGVPrinterSum.Name = "DGVPrinterSum"
        Me.DGVPrinterSum.AllowUserToAddRows = False
        Me.DGVPrinterSum.ReadOnly = True
        Me.DGVPrinterSum.RowTemplate.Height = 21
        Me.DGVPrinterSum.Size = New System.Drawing.Size(471, 216)
        Me.DGVPrinterSum.TabIndex = 3
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn13.HeaderText = "　月"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn13.Width = 50
        '
        'DataGridViewTextBoxColumn14
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N0"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn14.HeaderText = "　今年度枚数"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N0"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn15.HeaderText = "　前年度枚数"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'TP3
        '
        Me.TP3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TP3.Controls.Add(Me.DGVUser)
        Me.TP3.Location = New System.Drawing.Point(4, 38)
        Me.TP3.Name = "TP3"
        Me.TP3.Size = New System.Drawing.Size(653, 205)
        Me.TP3.TabIndex = 2
        Me.TP3.Text = "ユーザ別集計"
        '
        'DGVUser
        '
        Me.DGVUser.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGVUser.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVUser.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVUser.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.DGVUser.Location = New System.Drawing.Point(3, 3)
        Me.DGVUser.Name = "DGVUser"
        Me.DGVUser.AllowUserToAddRows = False
        Me.DGVUser.ReadOnly = True
        Me.DGVUser.RowTemplate.Height = 21
        Me.DGVUser.Size = New System.Drawing.Size(471, 216)
        Me.DGVUser.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn1.HeaderText = "　月"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N0"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn2.HeaderText = "　今年度枚数"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N0"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn3.HeaderText = "　前年度枚数"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'TP4
        '
        Me.TP4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TP4.Controls.Add(Me.DGVComputer)
        Me.TP4.Location = New System.Drawing.Point(4, 38)
        Me.TP4.Name = "TP4"
        Me.TP4.Size = New System.Drawing.Size(653, 205)
        Me.TP4.TabIndex = 3
        Me.TP4.Text = "コンピュータ別集計"
        '
        'DGVComputer
        '
        Me.DGVComputer.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGVComputer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVComputer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVComputer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.DGVComputer.Location = New System.Drawing.Point(3, 3)
        Me.DGVComputer.Name = "DGVComputer"
        Me.DGVComputer.AllowUserToAddRows = False
        Me.DGVComputer.ReadOnly = True
        Me.DGVComputer.RowTemplate.Height = 21
        Me.DGVComputer.Size = New System.Drawing.Size(471, 216)
        Me.DGVComputer.TabIndex = 2
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn4.HeaderText = "　月"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N0"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn5.HeaderText = "　今年度枚数"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N0"
        DataGridViewCellStyle19.NullValue = Nothing
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn6.HeaderText = "　前年度枚数"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'MS
        '
        Me.MS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.ヘルプHToolStripMenuItem})
        Me.MS.Location = New System.Drawing.Point(0, 0)
        Me.MS.Name = "MS"
        Me.MS.Size = New System.Drawing.Size(661, 24)
        Me.MS.TabIndex = 1
        Me.MS.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.印刷プレビューPToolStripMenuItem, Me.印刷ToolStripMenuItem, Me.プリンタの設定ZToolStripMenuItem, Me.ToolStripMenuItem1, Me.CSV出力VToolStripMenuItem, Me.ToolStripMenuItem2, Me.終了XToolStripMenuItem})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        '印刷プレビューPToolStripMenuItem
        '
        Me.印刷プレビューPToolStripMenuItem.Name = "印刷プレビューPToolStripMenuItem"
        Me.印刷プレビューPToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.印刷プレビューPToolStripMenuItem.Text = "プレビュー(&Z)"
        '
        '印刷ToolStripMenuItem
        '
        Me.印刷ToolStripMenuItem.Name = "印刷ToolStripMenuItem"
        Me.印刷ToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.印刷ToolStripMenuItem.Text = "印刷(&P)"
        '
        'プリンタの設定ZToolStripMenuItem
        '
        Me.プリンタの設定ZToolStripMenuItem.Name = "プリンタの設定ZToolStripMenuItem"
        Me.プリンタの設定ZToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.プリンタの設定ZToolStripMenuItem.Text = "プリンタの設定(&R)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(150, 6)
        '
        'CSV出力VToolStripMenuItem
        '
        Me.CSV出力VToolStripMenuItem.Name = "CSV出力VToolStripMenuItem"
        Me.CSV出力VToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.CSV出力VToolStripMenuItem.Text = "CSV出力(&V)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(150, 6)
        '
        '終了XToolStripMenuItem
        '
        Me.終了XToolStripMenuItem.Name = "終了XToolStripMenuItem"
        Me.終了XToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.終了XToolStripMenuItem.Text = "終了(&X)"
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EpmConsokePremiumのヘルプCToolStripMenuItem, Me.バージョン情報ToolStripMenuItem})
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'EpmConsokePremiumのヘルプCToolStripMenuItem
        '
        Me.EpmConsokePremiumのヘルプCToolStripMenuItem.Name = "EpmConsokePremiumのヘルプCToolStripMenuItem"
        Me.EpmConsokePremiumのヘルプCToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.EpmConsokePremiumのヘルプCToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.EpmConsokePremiumのヘルプCToolStripMenuItem.Text = "epmConsolePortableのヘルプ(&C)"
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報(&A)"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 353)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 25)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "終了"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'BtnMDwn
        '
        Me.BtnMDwn.Font = New System.Drawing.Font("MS UI Gothic", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnMDwn.Location = New System.Drawing.Point(351, 16)
        Me.BtnMDwn.Name = "BtnMDwn"
        Me.BtnMDwn.Size = New System.Drawing.Size(20, 13)
        Me.BtnMDwn.TabIndex = 4
        Me.BtnMDwn.Text = "▼"
        Me.BtnMDwn.UseVisualStyleBackColor = True
        '
        'btnMUp
        '
        Me.btnMUp.Font = New System.Drawing.Font("MS UI Gothic", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMUp.Location = New System.Drawing.Point(351, 4)
        Me.btnMUp.Name = "btnMUp"
        Me.btnMUp.Size = New System.Drawing.Size(20, 13)
        Me.btnMUp.TabIndex = 3
        Me.btnMUp.Text = "▲"
        Me.btnMUp.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(327, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(18, 12)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "月"
        '
        'lbToM
        '
        Me.lbToM.AutoSize = True
        Me.lbToM.Location = New System.Drawing.Point(314, 11)
        Me.lbToM.Name = "lbToM"
        Me.lbToM.Size = New System.Drawing.Size(17, 12)
        Me.lbToM.TabIndex = 13
        Me.lbToM.Text = "12"
        '
        'btnYDwn
        '
        Me.btnYDwn.Font = New System.Drawing.Font("MS UI Gothic", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnYDwn.Location = New System.Drawing.Point(288, 16)
        Me.btnYDwn.Name = "btnYDwn"
        Me.btnYDwn.Size = New System.Drawing.Size(20, 13)
        Me.btnYDwn.TabIndex = 2
        Me.btnYDwn.Text = "▼"
        Me.btnYDwn.UseVisualStyleBackColor = True
        '
        'btnYUp
        '
        Me.btnYUp.Font = New System.Drawing.Font("MS UI Gothic", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnYUp.Location = New System.Drawing.Point(288, 4)
        Me.btnYUp.Name = "btnYUp"
        Me.btnYUp.Size = New System.Drawing.Size(20, 13)
        Me.btnYUp.TabIndex = 1
        Me.btnYUp.Text = "▲"
        Me.btnYUp.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(265, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(19, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "年"
        '
        'lbToY
        '
        Me.lbToY.AutoSize = True
        Me.lbToY.Location = New System.Drawing.Point(240, 11)
        Me.lbToY.Name = "lbToY"
        Me.lbToY.Size = New System.Drawing.Size(29, 12)
        Me.lbToY.TabIndex = 9
        Me.lbToY.Text = "2010"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(204, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(30, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "月～"
        '
        'P1
        '
        Me.P1.AutoSize = True
        Me.P1.BackColor = System.Drawing.Color.Gainsboro
        Me.P1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P1.Controls.Add(Me.btnReRead)
        Me.P1.Controls.Add(Me.BtnMDwn)
        Me.P1.Controls.Add(Me.btnMUp)
        Me.P1.Controls.Add(Me.Label5)
        Me.P1.Controls.Add(Me.lbToM)
        Me.P1.Controls.Add(Me.btnYDwn)
        Me.P1.Controls.Add(Me.btnYUp)
        Me.P1.Controls.Add(Me.Label4)
        Me.P1.Controls.Add(Me.lbToY)
        Me.P1.Controls.Add(Me.Label3)
        Me.P1.Controls.Add(Me.lbFromM)
        Me.P1.Controls.Add(Me.Label2)
        Me.P1.Controls.Add(Me.lbFromY)
        Me.P1.Controls.Add(Me.CB1)
        Me.P1.Controls.Add(Me.Label1)
        Me.P1.Location = New System.Drawing.Point(0, 27)
        Me.P1.Name = "P1"
        Me.P1.Padding = New System.Windows.Forms.Padding(3)
        Me.P1.Size = New System.Drawing.Size(661, 37)
        Me.P1.TabIndex = 6
        '
        'btnReRead
        '
        Me.btnReRead.Location = New System.Drawing.Point(383, 8)
        Me.btnReRead.Name = "btnReRead"
        Me.btnReRead.Size = New System.Drawing.Size(130, 20)
        Me.btnReRead.TabIndex = 5
        Me.btnReRead.Text = "集計"
        Me.btnReRead.UseVisualStyleBackColor = True
        '
        'lbFromM
        '
        Me.lbFromM.AutoSize = True
        Me.lbFromM.Location = New System.Drawing.Point(191, 11)
        Me.lbFromM.Name = "lbFromM"
        Me.lbFromM.Size = New System.Drawing.Size(17, 12)
        Me.lbFromM.TabIndex = 7
        Me.lbFromM.Text = "12"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(167, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(19, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "年"
        '
        'lbFromY
        '
        Me.lbFromY.AutoSize = True
        Me.lbFromY.Location = New System.Drawing.Point(141, 11)
        Me.lbFromY.Name = "lbFromY"
        Me.lbFromY.Size = New System.Drawing.Size(29, 12)
        Me.lbFromY.TabIndex = 5
        Me.lbFromY.Text = "2009"
        '
        'CB1
        '
        Me.CB1.FormattingEnabled = True
        Me.CB1.Items.AddRange(New Object() {"１ヶ月分", "２ヶ月分", "３ヶ月分", "４ヶ月分", "５ヶ月分", "６ヶ月分", "７ヶ月分", "８ヶ月分", "９ヶ月分", "１０ヶ月分", "１１ヶ月分", "１年分", "２年分", "すべて"})
        Me.CB1.Location = New System.Drawing.Point(6, 7)
        Me.CB1.MaxDropDownItems = 14
        Me.CB1.Name = "CB1"
        Me.CB1.Size = New System.Drawing.Size(77, 20)
        Me.CB1.TabIndex = 0
        Me.CB1.Text = "１ヶ月分"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(89, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(48, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "表示する"
        '
        'P2
        '
        Me.P2.AutoSize = True
        Me.P2.BackColor = System.Drawing.Color.Gainsboro
        Me.P2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P2.Controls.Add(Me.btnCalc)
        Me.P2.Controls.Add(Me.lbKind)
        Me.P2.Controls.Add(Me.btnFMDwn)
        Me.P2.Controls.Add(Me.btnFMUp)
        Me.P2.Controls.Add(Me.Label6)
        Me.P2.Controls.Add(Me.lblM)
        Me.P2.Controls.Add(Me.btnFYDwn)
        Me.P2.Controls.Add(Me.btnFYUp)
        Me.P2.Controls.Add(Me.Label8)
        Me.P2.Controls.Add(Me.lblY)
        Me.P2.Controls.Add(Me.cbKind)
        Me.P2.Location = New System.Drawing.Point(0, 316)
        Me.P2.Name = "P2"
        Me.P2.Padding = New System.Windows.Forms.Padding(3)
        Me.P2.Size = New System.Drawing.Size(661, 37)
        Me.P2.TabIndex = 7
        Me.P2.Visible = False
        '
        'btnCalc
        '
        Me.btnCalc.Location = New System.Drawing.Point(511, 6)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(130, 20)
        Me.btnCalc.TabIndex = 11
        Me.btnCalc.Text = "集計"
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'lbKind
        '
        Me.lbKind.AutoSize = True
        Me.lbKind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbKind.Location = New System.Drawing.Point(9, 10)
        Me.lbKind.Name = "lbKind"
        Me.lbKind.Size = New System.Drawing.Size(59, 14)
        Me.lbKind.TabIndex = 17
        Me.lbKind.Text = "コンピュータ"
        '
        'btnFMDwn
        '
        Me.btnFMDwn.Font = New System.Drawing.Font("MS UI Gothic", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFMDwn.Location = New System.Drawing.Point(481, 16)
        Me.btnFMDwn.Name = "btnFMDwn"
        Me.btnFMDwn.Size = New System.Drawing.Size(20, 13)
        Me.btnFMDwn.TabIndex = 10
        Me.btnFMDwn.Text = "▼"
        Me.btnFMDwn.UseVisualStyleBackColor = True
        '
        'btnFMUp
        '
        Me.btnFMUp.Font = New System.Drawing.Font("MS UI Gothic", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFMUp.Location = New System.Drawing.Point(481, 4)
        Me.btnFMUp.Name = "btnFMUp"
        Me.btnFMUp.Size = New System.Drawing.Size(20, 13)
        Me.btnFMUp.TabIndex = 9
        Me.btnFMUp.Text = "▲"
        Me.btnFMUp.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(414, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.Label6.Size = New System.Drawing.Size(42, 12)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "開始月"
        '
        'lblM
        '
        Me.lblM.AutoSize = True
        Me.lblM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblM.Location = New System.Drawing.Point(458, 10)
        Me.lblM.Name = "lblM"
        Me.lblM.Size = New System.Drawing.Size(19, 14)
        Me.lblM.TabIndex = 13
        Me.lblM.Text = "12"
        '
        'btnFYDwn
        '
        Me.btnFYDwn.Font = New System.Drawing.Font("MS UI Gothic", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFYDwn.Location = New System.Drawing.Point(386, 16)
        Me.btnFYDwn.Name = "btnFYDwn"
        Me.btnFYDwn.Size = New System.Drawing.Size(20, 13)
        Me.btnFYDwn.TabIndex = 8
        Me.btnFYDwn.Text = "▼"
        Me.btnFYDwn.UseVisualStyleBackColor = True
        '
        'btnFYUp
        '
        Me.btnFYUp.Font = New System.Drawing.Font("MS UI Gothic", 5.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFYUp.Location = New System.Drawing.Point(386, 4)
        Me.btnFYUp.Name = "btnFYUp"
        Me.btnFYUp.Size = New System.Drawing.Size(20, 13)
        Me.btnFYUp.TabIndex = 7
        Me.btnFYUp.Text = "▲"
        Me.btnFYUp.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(349, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Label8.Size = New System.Drawing.Size(31, 12)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "年度"
        '
        'lblY
        '
        Me.lblY.AutoSize = True
        Me.lblY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblY.Location = New System.Drawing.Point(316, 10)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(31, 14)
        Me.lblY.TabIndex = 9
        Me.lblY.Text = "2010"
        '
        'cbKind
        '
        Me.cbKind.FormattingEnabled = True
        Me.cbKind.Items.AddRange(New Object() {"１ヶ月分", "２ヶ月分", "３ヶ月分", "４ヶ月分", "５ヶ月分", "６ヶ月分", "７ヶ月分", "８ヶ月分", "９ヶ月分", "１０ヶ月分", "１１ヶ月分", "１年分", "２年分", "すべて"})
        Me.cbKind.Location = New System.Drawing.Point(74, 7)
        Me.cbKind.Name = "cbKind"
        Me.cbKind.Size = New System.Drawing.Size(234, 20)
        Me.cbKind.TabIndex = 6
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'SFD
        '
        Me.SFD.DefaultExt = "csv"
        '
        'frmConsoleInspect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(661, 384)
        Me.Controls.Add(Me.P2)
        Me.Controls.Add(Me.P1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Tab)
        Me.Controls.Add(Me.MS)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MS
        Me.Name = "frmConsoleInspect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Eco Print Management Console Portable"
        Me.Tab.ResumeLayout(False)
        Me.TP1.ResumeLayout(False)
        CType(Me.DGVUserPrinter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP2.ResumeLayout(False)
        CType(Me.DGVComputerPrinter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TPA.ResumeLayout(False)
        CType(Me.DGVPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TPB.ResumeLayout(False)
        CType(Me.DGVUserData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TPC.ResumeLayout(False)
        CType(Me.DGVPrinter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TPD.ResumeLayout(False)
        CType(Me.DGVComputerData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TPE.ResumeLayout(False)
        CType(Me.DGVBusyoData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TPF.ResumeLayout(False)
        Me.TPF.PerformLayout()
        CType(Me.DGVPrinterBusyoData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TPG.ResumeLayout(False)
        CType(Me.DGVSection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TPH.ResumeLayout(False)
        CType(Me.DGVPrinterSum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP3.ResumeLayout(False)
        CType(Me.DGVUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP4.ResumeLayout(False)
        CType(Me.DGVComputer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MS.ResumeLayout(False)
        Me.MS.PerformLayout()
        Me.P1.ResumeLayout(False)
        Me.P1.PerformLayout()
        Me.P2.ResumeLayout(False)
        Me.P2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
