Public Class frmRegister

    ''' <summary>
    ''' Takes the key as typed, checks its form (CheckFormat), then compares it with the KeyCode the
    ''' program makes (MakeKeyCode, Check). Only a key that passes is saved and opens the main
    ''' window; any other key leaves the start-up gate shut.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            InputKeyCode = TextBox1.Text
            FormatValid = True
            CheckFormat()
            If FormatValid = False Then
                MsgBox("Please enter the licence key in the form dddd-dddd-dddd-dddd")
                Exit Sub
            End If
            MakeKeyCode()
            Check()
            AdjudicateNormalLicense()
            If StartUpCheckGood = True Then
                SaveNormalLicense()
                frmPipedata.Show()
            ElseIf IsBadReg = False Then
                MsgBox("This licence key is not valid.")
            End If
        Catch
            ActiveSub = "frmRegister"
            ErrorCatch()
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
