Public Class frmStartup
    Inherits System.Windows.Forms.Form

End Class
