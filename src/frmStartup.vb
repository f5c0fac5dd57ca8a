Public Class frmStartup

    ''' <summary>
    ''' The gate Main opens when no licence passed. It shows the trial state that Main worked out
    ''' (DaysInstalled, TrialExpired) and lets the trial continue only while it has not expired.
    ''' </summary>
    Private Sub frmStartup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = AppName & " " & VersionNumber
        If TrialExpired = "No" Then
            Label1.Text = "Trial version: day " & DaysInstalled & " of 30."
        Else
            Label1.Text = "The 30-day trial has expired. Please enter a licence key."
        End If
        Button1.Enabled = (TrialExpired = "No")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' frmPipedata_Load closes this form.
        If TrialExpired = "No" Then frmPipedata.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmRegister.Show()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        frmNetLicPath.Show()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        End
    End Sub

End Class
