Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The temperature input of the pressure-temperature ratings tab (Ptem1), in the pattern of
    ''' frmDataInput_Fxly. Metric units read and set TempMet in degrees C, any other units TempImp
    ''' in degrees F, as Calc_Ptem does.
    ''' </summary>
    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Top = frmPipedata.Top + (frmPipedata.Height / 2) - (Me.Height * 0.5)
        Me.Left = frmPipedata.Left + (frmPipedata.Width / 2) - (Me.Width * 0.5)

        If Units = "Metric" Then
            Me.Text = "Temperature " & Chr(176) & "C"
            TextBox1.Text = Math.Round(TempMet, 0)
        Else
            Me.Text = "Temperature " & Chr(176) & "F"
            TextBox1.Text = Math.Round(TempImp, 0)
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles OK. The range runs from 0, where the chart's temperature axis starts, to the last
    ''' temperature of the rating table loaded by Ptem1. A value out of range is blanked, which
    ''' throws as in frmDataInput_Fxly, so the Catch shows the allowed range and the dialog stays
    ''' open; non-numeric text throws in Int.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Try

            If Units = "Metric" Then
                TempMet = Int(TextBox1.Text)
                If TempMet > Val(ActiveDba(1, LineQtyDbase1, 1)) Or TempMet < 0 Then TempMet = ""
            Else
                TempImp = Int(TextBox1.Text)
                If TempImp > Val(ActiveDba(1, LineQtyDbase1, 1)) Or TempImp < 0 Then TempImp = ""
            End If

            SaveSettings()

            Clicker()

            Me.Close()

        Catch

            MsgBox("Please enter a numerical value between 0 and +" & ActiveDba(1, LineQtyDbase1, 1))

        End Try

    End Sub

End Class
