Public Class frmSplash
    Inherits System.Windows.Forms.Form

    Friend WithEvents RichTextBox1 As New System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As New System.Windows.Forms.Label
End Class
