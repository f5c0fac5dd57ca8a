Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox5 As New System.Windows.Forms.TextBox
End Class
