' The exit menu item and Button1 both stop the whole application at once through End, instead of
' just closing this form.
Option Explicit On
Imports System.Globalization.CultureInfo '追加
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class frmConsoleInspect
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' End stops the process at once, so other open forms go with it.
    ''' </summary>
    Private Sub 終了XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了XToolStripMenuItem.Click
        End
    End Sub
    '''閉じる

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        End
    End Sub

End Class
