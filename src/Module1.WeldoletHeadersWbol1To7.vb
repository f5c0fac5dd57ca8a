''' <summary>
''' Fills the header labels of frmPipedata for seven related cases and writes derived dimensions
''' back into ActiveDba, with every routine following one pattern. Each routine builds a size
''' caption from the main-size and small-size rows of ActiveDba's first table. It shows a weight
''' read from the second table at SmallSize and scaled by WeightFactor, and stores one computed
''' dimension in the main-size row. It then clears Label3 to Label6 and places Label7 above the
''' status strip. If anything throws, the remaining steps are skipped and ErrorCatch runs with
''' ActiveSub set to ActiveTab.
''' </summary>
Module Module1

    ''' <summary>
    ''' Row index into ActiveDba for the smaller size. Every routine here reads it, but this module
    ''' never assigns it, so it must be set before any routine is called.
    ''' </summary>
    Public SmallSize As Integer
    ''' <summary>
    ''' Ends the caption in Wbol2 to Wbol7, while Wbol1 ends its caption with "Sch-" and Sch
    ''' instead.
    ''' </summary>
    Public Rating As String
    ''' <summary>
    ''' Untyped scratch value, so it holds the Double results of the divisions and square roots
    ''' below. It is recomputed before each use, so nothing carries over between calls.
    ''' </summary>
    Public AnyInt


    Sub Wbol1_Headers()
        Try

            ' Joins the ListCol entries of the main and small rows with " x ", so main "100",
            ' small "50" and sign "mm" give "100mm x 50mm" between DN and NPS.
            frmPipedata.Label1.Text = DN & (ActiveDba(1, MainSize, ListCol)) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & "Sch" & "-" & Sch

            ' Weight comes from column 6 of the small-size row and is rounded to two places. For
            ' example, 1.5 with WeightFactor 2 shows 3, and non-numeric text gives 0 because Val
            ' returns 0.
            TempString = Math.Round((Val(ActiveDba(2, SmallSize, 6)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            ' Half of main column 3 plus small column 3. For example, 60 and 50 give 30 + 50,
            ' which Str turns into " 80" with a leading space.
            ActiveDba(1, MainSize, 10) = Str(Val(ActiveDba(1, MainSize, 3)) / 2 + Val(ActiveDba(2, SmallSize, 3)))
            ' Columns 4 and 5 of the small row are copied as text into columns 11 and 12 of the
            ' main row.
            ActiveDba(1, MainSize, 11) = ActiveDba(2, SmallSize, 4)
            ActiveDba(1, MainSize, 12) = ActiveDba(2, SmallSize, 5)

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            ' Keeps Label7 8 pixels above the status strip with its right edge 8 pixels in from
            ' the strip's right end. For example, a strip at left 0 with width 800 gives width 400
            ' and left 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch

            ' Any exception, such as an out-of-range ActiveDba index, lands here, so labels set
            ' before the failure keep their new text.
            ActiveSub = ActiveTab
            ErrorCatch()

        End Try

    End Sub
    Sub Wbol2_Headers()
        Try

            frmPipedata.Label1.Text = DN & (ActiveDba(1, MainSize, ListCol)) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            ' The weight is read from column 8 here instead of column 6.
            TempString = Math.Round((Val(ActiveDba(2, SmallSize, 8)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign

            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
            ' Adds sqrt((R + r)^2 - R^2) to small column 3, with R from column 5 of the third
            ' table and r as half of main column 3. For example, R 100, main 60 and small 50 give
            ' sqrt(16900 - 10000) ≈ 83.07, for a total of ≈ 133.07. When R is 0, this reduces to r
            ' plus small column 3.
            TempString = Val(ActiveDba(2, SmallSize, 3)) + ((((Val(ActiveDba(3, MainSize, 5)) + AnyInt) ^ 2) - (Val(ActiveDba(3, MainSize, 5)) ^ 2)) ^ 0.5)

            ' The call sits between computing TempString and storing it, so column 10 receives
            ' TempString as it stands after the call.
            Call FormatDim_Zero_Dec_Places()
            ActiveDba(1, MainSize, 10) = TempString

            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
            ' Column 9 gets the same formula, assigned directly as a number with no formatting
            ' call in between.
            ActiveDba(1, MainSize, 9) = Val(ActiveDba(2, SmallSize, 3)) + ((((Val(ActiveDba(3, MainSize, 5)) + AnyInt) ^ 2) - (Val(ActiveDba(3, MainSize, 5)) ^ 2)) ^ 0.5)


            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch

            ActiveSub = ActiveTab
            ErrorCatch()

        End Try

    End Sub
    Sub Wbol3_Headers()

        Try

            frmPipedata.Label1.Text = DN & (ActiveDba(1, MainSize, ListCol)) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round((Val(ActiveDba(2, SmallSize, 8)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign

            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
            ' sqrt(2a^2) equals a·√2, so a main column 3 of 60 gives a = 30, which becomes ≈
            ' 42.43, and adding small column 3 of 50 gives ≈ 92.43.
            AnyInt = (((AnyInt ^ 2) * 2) ^ 0.5)
            TempString = Str(AnyInt + Val(ActiveDba(2, SmallSize, 3)))


            Call FormatDim_Zero_Dec_Places()
            ActiveDba(1, MainSize, 10) = TempString
            ' Column 20 of the main row is set to the fixed text "45*" every time this routine
            ' runs.
            ActiveDba(1, MainSize, 20) = "45*"

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch

            ActiveSub = ActiveTab
            ErrorCatch()

        End Try

    End Sub
    Sub Wbol4_Headers()

        Try
            frmPipedata.Label1.Text = DN & (ActiveDba(1, MainSize, ListCol)) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            ' The weight is read from column 7 of the small row.
            TempString = Math.Round((Val(ActiveDba(2, SmallSize, 7)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign

            ' Uses the same sum as Wbol1, but stores it in column 7, while columns 4 and 5 are
            ' copied into 10 and 11.
            ActiveDba(1, MainSize, 7) = Str(Val(ActiveDba(1, MainSize, 3)) / 2 + Val(ActiveDba(2, SmallSize, 3)))
            ActiveDba(1, MainSize, 10) = ActiveDba(2, SmallSize, 4)
            ActiveDba(1, MainSize, 11) = ActiveDba(2, SmallSize, 5)

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch

            ActiveSub = ActiveTab
            ErrorCatch()

        End Try

    End Sub
    Sub Wbol5_Headers()
        Try

            frmPipedata.Label1.Text = DN & (ActiveDba(1, MainSize, ListCol)) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round((Val(ActiveDba(2, SmallSize, 8)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
            ' Uses the same root formula as Wbol2, but here the result goes only to column 9.
            ActiveDba(1, MainSize, 9) = Val(ActiveDba(2, SmallSize, 3)) + ((((Val(ActiveDba(3, MainSize, 5)) + AnyInt) ^ 2) - (Val(ActiveDba(3, MainSize, 5)) ^ 2)) ^ 0.5)

            ' Column 9 passes through TempString around the formatting call and is written back,
            ' so it ends up as TempString leaves the call.
            TempString = ActiveDba(1, MainSize, 9)
            Call FormatDim_Zero_Dec_Places()
            ActiveDba(1, MainSize, 9) = TempString

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch

            ActiveSub = ActiveTab
            ErrorCatch()

        End Try

    End Sub
    Sub Wbol6_Headers()

        Try
            frmPipedata.Label1.Text = DN & (ActiveDba(1, MainSize, ListCol)) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            ' Apart from its name, this routine runs the same steps as Wbol3, including the a·√2
            ' sum and "45*" in column 20.
            TempString = Math.Round((Val(ActiveDba(2, SmallSize, 8)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign

            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
            AnyInt = (((AnyInt ^ 2) * 2) ^ 0.5)
            TempString = Str(AnyInt + Val(ActiveDba(2, SmallSize, 3)))


            Call FormatDim_Zero_Dec_Places()
            ActiveDba(1, MainSize, 10) = TempString
            ActiveDba(1, MainSize, 20) = "45*"

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch

            ActiveSub = ActiveTab
            ErrorCatch()

        End Try

    End Sub
    Sub Wbol7_Headers()

        Try
            frmPipedata.Label1.Text = DN & (ActiveDba(1, MainSize, ListCol)) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            ' The weight is read from column 12 here, and the remaining steps match Wbol4.
            TempString = Math.Round((Val(ActiveDba(2, SmallSize, 12)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign

            ActiveDba(1, MainSize, 7) = Str(Val(ActiveDba(1, MainSize, 3)) / 2 + Val(ActiveDba(2, SmallSize, 3)))
            ActiveDba(1, MainSize, 10) = ActiveDba(2, SmallSize, 4)
            ActiveDba(1, MainSize, 11) = ActiveDba(2, SmallSize, 5)

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch

            ActiveSub = ActiveTab
            ErrorCatch()

        End Try

    End Sub

End Module
