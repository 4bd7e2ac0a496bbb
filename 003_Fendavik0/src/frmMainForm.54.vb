Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

End Class
