''' <summary>
''' Form with no code of its own; frmPipedata creates instances, puts parameter text in TextBox1 and
''' shows them modally.
''' </summary>
Public Class frmParameters
    Inherits System.Windows.Forms.Form

End Class
