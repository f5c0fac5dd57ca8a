Public Class frmNetLicPath
    Inherits System.Windows.Forms.Form

End Class
