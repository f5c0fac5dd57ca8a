' Compute and show the header data for several welded-outlet item types: each routine writes a
' size-and-rating caption and a rounded weight to frmPipedata, derives one dimension from the
' shared ActiveDba table and stores it back into row 1 of the main size, then clears the spare
' labels and right-aligns Label7 above the status strip. The routines share module-level state
' (ActiveDba, MainSize, SmallSize, TempString, AnyInt, c) and so rely on the caller having
' selected the sizes and loaded ActiveDba first. Any exception is routed to ErrorCatch with
' ActiveSub set to the current tab.
Partial Module Module1

#Region "Welded Items"

    Sub Wbol8_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign _
            & NPS & " " & Title & " " & Rating
            ' The weight is the table value scaled by WeightFactor and rounded to two places, e.g.
            ' 1.5 × 2.20462 = 3.30693, shown as 3.31.
            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 8)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
            ' The result is v + √((r + h)² − r²), where h is half of main-size column 3, r is
            ' main-size column 5 of table 3, and v is small-size column 3 of table 2. Example: h =
            ' 30, r = 100, v = 40 gives √(16900 − 10000) ≈ 83.07, so about 123.07 before
            ' formatting.
            ActiveDba(1, MainSize, 9) = Val(ActiveDba(2, SmallSize, 3)) + ((((Val(ActiveDba(3, MainSize, 5)) + AnyInt) ^ 2) - (Val(ActiveDba(3, MainSize, 5)) ^ 2)) ^ 0.5)
            ' FormatDim_Zero_Dec_Places works through TempString, so the raw value is loaded into
            ' it before the call and read back after it; only this routine stores into column 9,
            ' while the others use column 10.
            TempString = ActiveDba(1, MainSize, 9)
            FormatDim_Zero_Dec_Places()
            ActiveDba(1, MainSize, 9) = TempString
            ' Labels 3 to 6 are emptied so that text left by a previously shown item does not stay
            ' on screen.
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 sits 8 pixels above the status strip, takes half its width and is
            ' right-aligned with an 8-pixel margin. For a strip at Left 0 and 800 wide, the label
            ' is 400 wide at Left 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ' ActiveSub is set before ErrorCatch runs, so the handler sees which tab failed; the
            ' rest of the routine is skipped.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Sub Wbol9_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign _
            & NPS & " " & Title & " " & Rating
            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 8)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
            ' Half of main-size column 3 times √2, e.g. 30 becomes about 42.43.
            AnyInt = (AnyInt ^ 2 * 2) ^ 0.5
            ' Str puts a leading space before positive numbers, and that string is what goes into
            ' TempString for formatting.
            TempString = Str(AnyInt + Val(ActiveDba(2, SmallSize, 3)))
            FormatDim_Zero_Dec_Places()
            ActiveDba(1, MainSize, 10) = TempString
            ' Column 20 receives the fixed text "45*"; Wbol12 does the same.
            ActiveDba(1, MainSize, 20) = "45*"
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Sub Wbol10_Headers()
        Try
            ' Unlike the other routines, the small size here is taken from table 2 rather than
            ' table 1; Wbol11 does the same.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(2, SmallSize, ListCol) & ListUnitsSign _
            & NPS & " " & Title & " " & ASMEClass & " Sch-" & Sch
            A = ActiveDba(2, MainSize, 6)
            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 6)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            'Begin Modification One
            If ScheduleIndex >= 4 And ScheduleIndex <= 9 Then
                ' c selects which of the small-size columns 3, 4 or 5 is read: ScheduleIndex 4–9
                ' gives 0, 12–13 gives 1 and 17–18 gives 2. For any other index, c is not assigned
                ' here and keeps whatever value it already had.
                c = 0
            End If
            If ScheduleIndex >= 12 And ScheduleIndex <= 13 Then
                c = 1
            End If
            If ScheduleIndex >= 17 And ScheduleIndex <= 18 Then
                c = 2
            End If
            ' The "N/A" test has to come before Val, because Val("N/A") returns 0 and would
            ' otherwise yield a plausible but meaningless dimension.
            If ActiveDba(2, SmallSize, 3 + c) <> "N/A" Then

                ' Half of main-size column 3 plus the chosen small-size column, e.g. 60 / 2 + 15 =
                ' 45.
                ActiveDba(1, MainSize, 10) = (Str((Val(ActiveDba(1, MainSize, 3)) / 2) + Val(ActiveDba(2, SmallSize, 3 + c))))
                TempString = ActiveDba(1, MainSize, 10)
                FormatDim_Zero_Dec_Places()
                ActiveDba(1, MainSize, 10) = TempString

            Else
                ' The marker is passed on so that the column shows "N/A" rather than a number.
                ActiveDba(1, MainSize, 10) = "N/A"
            End If

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Sub Wbol11_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(2, SmallSize, ListCol) & ListUnitsSign _
            & NPS & " " & Title & " " & ASMEClass & " Sch-" & Sch
            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 5)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            'Begin Modification One
            If ScheduleIndex >= 4 And ScheduleIndex <= 13 Then
                c = 0
            End If
            If ScheduleIndex >= 17 And ScheduleIndex <= 18 Then
                c = 1
            End If

            If ActiveDba(2, SmallSize, 3 + c) <> "N/A" Then
                AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
                ' Same form as Wbol8 but minus r: v + √((r + h)² − r²) − r. With h = 30, r = 100,
                ' v = 40 this is 83.07 + 40 − 100 ≈ 23.07.
                ActiveDba(1, MainSize, 10) = Val(ActiveDba(2, SmallSize, 3 + c)) + ((((Val(ActiveDba(3, MainSize, 5)) + AnyInt) ^ 2) - (Val(ActiveDba(3, MainSize, 5)) ^ 2)) ^ 0.5) - Val(ActiveDba(3, MainSize, 5))
                TempString = ActiveDba(1, MainSize, 10)
                FormatDim_Zero_Dec_Places()
                ActiveDba(1, MainSize, 10) = TempString
            Else
                ActiveDba(1, MainSize, 10) = "N/A"
            End If

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Sub Wbol12_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign _
            & NPS & " " & Title & " " & ASMEClass & " Sch-" & Sch
            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 5)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            'Begin Modification One
            If ScheduleIndex >= 4 And ScheduleIndex <= 13 Then
                c = 0
            End If
            If ScheduleIndex >= 17 And ScheduleIndex <= 18 Then
                c = 1
            End If

            If ActiveDba(2, SmallSize, 3 + c) <> "N/A" Then
                ' Same √2 construction as Wbol9, but the small-size column depends on c and is
                ' skipped when it holds "N/A".
                AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
                AnyInt = (AnyInt ^ 2 * 2) ^ 0.5
                ActiveDba(1, MainSize, 10) = Str(AnyInt + Val(ActiveDba(2, SmallSize, 3 + c)))
                TempString = ActiveDba(1, MainSize, 10)
                FormatDim_Zero_Dec_Places()
                ActiveDba(1, MainSize, 10) = TempString
            Else
                ActiveDba(1, MainSize, 10) = "N/A"
            End If
            ' "45*" is written to column 20 whether or not a dimension was computed.
            ActiveDba(1, MainSize, 20) = "45*"
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Sub Wbol13_Headers()
        Try
            ' This caption has no schedule part, and the dimension below always reads small-size
            ' column 3 with no ScheduleIndex offset.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign _
            & NPS & " " & Title & " " & ASMEClass
            ' Weight comes from small-size column 4 here, whereas other routines use column 5, 6
            ' or 8.
            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 4)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            'Begin Modification One

            If ActiveDba(2, SmallSize, 3) <> "N/A" Then

                ' Half of main-size column 3 plus small-size column 3, e.g. 50 / 2 + 12 = 37, then
                ' formatted through TempString.
                ActiveDba(1, MainSize, 10) = (Str((Val(ActiveDba(1, MainSize, 3)) / 2) + Val(ActiveDba(2, SmallSize, 3))))
                TempString = ActiveDba(1, MainSize, 10)
                FormatDim_Zero_Dec_Places()
                ActiveDba(1, MainSize, 10) = TempString

            Else
                ActiveDba(1, MainSize, 10) = "N/A"
            End If

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


#End Region
End Module
