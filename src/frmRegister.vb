Public Class frmRegister
    Inherits System.Windows.Forms.Form

End Class
