Public Class frmSearch

    Private Sub frmSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadSearchFile()
    End Sub

    ''' <summary>
    ''' Each change of the typed text runs Find again. An empty text lists nothing, since Find
    ''' would match every row.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        SearchString = TextBox1.Text
        If SearchString = "" Then
            ListBox1.Items.Clear()
        Else
            Find()
        End If
    End Sub

    ''' <summary>
    ''' List item k holds the tab SearchTab(k + 1).
    ''' </summary>
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        Try
            If ListBox1.SelectedIndex < 0 Then Exit Sub
            ActiveTab = SearchTab(ListBox1.SelectedIndex + 1)
            SaveActiveTab()
            Clicker()
        Catch
            ActiveSub = "frmSearch"
            ErrorCatch()
        End Try
    End Sub

    Private Sub frmSearch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SearchFormOpen = False
    End Sub
End Class
