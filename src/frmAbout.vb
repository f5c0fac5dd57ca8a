Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox5 As New System.Windows.Forms.TextBox

    Public Sub New()
        Me.Text = "About"
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(420, 240)
        TextBox5.Multiline = True
        TextBox5.ReadOnly = True
        TextBox5.ScrollBars = ScrollBars.Vertical
        TextBox5.SetBounds(8, 8, 404, 224)
        Me.Controls.Add(TextBox5)
    End Sub

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextFilePath = "DataBase/Gensets/About.txt"
        LoadTextFile()
    End Sub
End Class
