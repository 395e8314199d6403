<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PreView
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtPreView = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtPreView
        '
        Me.txtPreView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPreView.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!)
        Me.txtPreView.Multiline = True
        Me.txtPreView.ReadOnly = True
        Me.txtPreView.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPreView.WordWrap = False
        '
        'PreView
        '
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.Controls.Add(Me.txtPreView)
        Me.Name = "PreView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "プレビュー"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtPreView As System.Windows.Forms.TextBox
End Class
