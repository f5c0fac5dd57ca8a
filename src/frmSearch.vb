Public Class frmSearch
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListBox1 As New System.Windows.Forms.ListBox
End Class
