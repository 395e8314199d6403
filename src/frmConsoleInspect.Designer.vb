<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsoleInspect
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TP1 As System.Windows.Forms.TabPage
    Friend WithEvents TP2 As System.Windows.Forms.TabPage
    Friend WithEvents TP3 As System.Windows.Forms.TabPage
    Friend WithEvents MS As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷プレビューPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents プリンタの設定ZToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BtnMDwn As System.Windows.Forms.Button
    Friend WithEvents btnMUp As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbToM As System.Windows.Forms.Label
    Friend WithEvents btnYDwn As System.Windows.Forms.Button
    Friend WithEvents btnYUp As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbToY As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents P1 As System.Windows.Forms.Panel
    Friend WithEvents lbFromM As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbFromY As System.Windows.Forms.Label
    Friend WithEvents CB1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents P2 As System.Windows.Forms.Panel
    Friend WithEvents btnFMDwn As System.Windows.Forms.Button
    Friend WithEvents btnFMUp As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblM As System.Windows.Forms.Label
    Friend WithEvents btnFYDwn As System.Windows.Forms.Button
    Friend WithEvents btnFYUp As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblY As System.Windows.Forms.Label
    Friend WithEvents cbKind As System.Windows.Forms.ComboBox
    Friend WithEvents lbKind As System.Windows.Forms.Label
    Friend WithEvents btnReRead As System.Windows.Forms.Button
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents EpmConsokePremiumのヘルプCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DGVUserPrinter As System.Windows.Forms.DataGridView
    Friend WithEvents TP4 As System.Windows.Forms.TabPage
    Friend WithEvents DGVUser As System.Windows.Forms.DataGridView
    Friend WithEvents Col1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVComputer As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVComputerPrinter As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents CSV出力VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TPA As System.Windows.Forms.TabPage
    Friend WithEvents TPB As System.Windows.Forms.TabPage
    Friend WithEvents TPC As System.Windows.Forms.TabPage
    Friend WithEvents TPD As System.Windows.Forms.TabPage
    Friend WithEvents TPE As System.Windows.Forms.TabPage
    Friend WithEvents TPF As System.Windows.Forms.TabPage
    Friend WithEvents TPG As System.Windows.Forms.TabPage
    Friend WithEvents TPH As System.Windows.Forms.TabPage
    Friend WithEvents DGVPrint As System.Windows.Forms.DataGridView
    Friend WithEvents DGVUserData As System.Windows.Forms.DataGridView
    Friend WithEvents DGVPrinter As System.Windows.Forms.DataGridView
    Friend WithEvents DGVComputerData As System.Windows.Forms.DataGridView
    Friend WithEvents ColA1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColA2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColA3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColA4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColA5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColB1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColB2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColD1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColD2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVSection As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVPrinterSum As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVBusyoData As System.Windows.Forms.DataGridView
    Friend WithEvents DGVPrinterBusyoData As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CBPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents ColF1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColF4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColF2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColF5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColF3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColC1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColC2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColE1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColE2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColE3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColE4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColE5 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
