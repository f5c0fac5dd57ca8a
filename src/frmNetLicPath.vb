Public Class frmNetLicPath

    Private Sub frmNetLicPath_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = NetLicPath
    End Sub

    ''' <summary>
    ''' Saves the path of the licence file (its first line is the key) and runs the network
    ''' licence check; a file whose key fails is forgotten again by AdjudicateNetLic.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            NetLicPath = TextBox1.Text
            SaveNetlicPath()
            CheckNetLicFile()
            If StartUpCheckGood = True Then
                frmPipedata.Show()
            Else
                MsgBox("The network licence file does not hold a valid licence key.")
            End If
        Catch
            ActiveSub = "frmNetLicPath"
            ErrorCatch()
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
