''' <summary>
''' Sets the shared TextFilePath to the about-text file on load, then calls LoadTextFile, which
''' takes no argument.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextFilePath = "DataBase/Gensets/About.txt"
        LoadTextFile()
    End Sub
End Class
