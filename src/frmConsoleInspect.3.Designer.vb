Partial Class frmConsoleInspect
    Inherits System.Windows.Forms.Form

End Class
