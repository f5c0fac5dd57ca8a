Partial Class frmPipedata
    Inherits System.Windows.Forms.Form

End Class
