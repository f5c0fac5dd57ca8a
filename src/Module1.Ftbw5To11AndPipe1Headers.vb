' Fills the header labels of frmPipedata for one item, with one routine per item type (Ftbw5 to
' Ftbw11, then Pipe1). Each routine builds a title line in Label1 from the global size, schedule
' and title values, then computes one or two weight lines from columns of ActiveDba at row
' MainSize. Some routines also write derived values back into ActiveDba, so the caller must set
' MainSize, SmallSize, ListCol and Units before calling. Every routine ends by placing
' ActivitySpecLong in Label7 at the lower right, just above StatusStrip1. The Ftbw routines send
' any exception to ErrorCatch; Pipe1_Headers has no handler of its own.
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Module Module1

    Public Sub Ftbw5_Headers()
        Try
            ' Label1 concatenates DN, the ListCol entry for MainSize, the unit sign, NPS, Title
            ' and the schedule, in that order.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & "  Sch-" & Sch
            ' The weight is read from column 7, scaled by WeightFactor and rounded to two places.
            ' For example, "10.5" times 2.2 gives 23.1.
            TempString = System.Math.Round(Val(ActiveDba(1, MainSize, 7)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 sits 8 pixels above the status strip and takes half its width, with its right
            ' edge 8 pixels in from the strip's right edge. For a strip at Left 0 and 800 wide,
            ' the label is 400 wide at Left 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' ActiveSub is set to ActiveTab before ErrorCatch runs, so ErrorCatch sees the current
            ' tab.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub Ftbw6_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & "  Sch-" & Sch
            ' Uses the same steps as Ftbw5_Headers, but the weight comes from column 6 instead of
            ' column 7.
            TempString = System.Math.Round(Val(ActiveDba(1, MainSize, 6)) * WeightFactor, 2)


            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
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
    Public Sub Ftbw7_Headers()
        Try
            ' For reducing items, the title shows both the main size and the small size, joined by
            ' " x ".
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & "  Sch-" & Sch
            ' Column 39 of the main-size row gets the entry at column SmallSize + 2. For example,
            ' SmallSize 3 copies column 5.
            ActiveDba(1, MainSize, 39) = ActiveDba(1, MainSize, SmallSize + 2)
            TempString = ActiveDba(1, MainSize, SmallSize + 41)
            ' A weight of "N/A" is kept as text, because Val("N/A") would give 0 and show a false
            ' weight.
            If TempString = "N/A" Then
            Else
                ' The weight column depends on the small size. For example, SmallSize 3 reads
                ' column 44.
                TempString = System.Math.Round(Val(ActiveDba(1, MainSize, SmallSize + 41)) * WeightFactor, 2)
            End If
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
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
    Public Sub Ftbw8_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & "  Sch-" & Sch

            TempString = System.Math.Round(Val(ActiveDba(1, MainSize, 9)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            ' Column 4 starts as a copy of column 5 and is replaced below when the condition
            ' holds.
            ActiveDba(1, MainSize, 4) = ActiveDba(1, MainSize, 5)
            ' The comparison is skipped if either value is "N/A", and column 4 then keeps the copy
            ' from column 5.
            If ActiveDba(1, MainSize, 7) = "N/A" Or ActiveDba(2, MainSize, 4) = "N/A" Then
            Else
                ' Column 8 is used when row 1 column 7 is less than row 2 column 4. For example,
                ' 150 < 200 selects column 8, while 250 keeps column 5.
                If Val(ActiveDba(1, MainSize, 7)) < Val(ActiveDba(2, MainSize, 4)) Then ActiveDba(1, MainSize, 4) = ActiveDba(1, MainSize, 8)
            End If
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
    Public Sub Ftbw9_Headers()

        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & "  Sch-" & Sch
            TempString = System.Math.Round(Val(ActiveDba(1, MainSize, SmallSize + 41)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            ' All three writes take values from columns that are only read in this routine. Column
            ' 5 is filled from the small-size column, and columns 39 and 44 from row 2 column 4 of
            ' the main and small sizes.
            ActiveDba(1, MainSize, 5) = ActiveDba(1, MainSize, SmallSize + 2)
            ActiveDba(1, MainSize, 39) = ActiveDba(2, MainSize, 4)
            ActiveDba(1, MainSize, 44) = ActiveDba(2, SmallSize, 4)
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
    Public Sub Ftbw10_Headers()


        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & "  Sch-" & Sch
            TempString = System.Math.Round(Val(ActiveDba(1, MainSize, SmallSize + 41)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            ActiveDba(1, MainSize, 39) = ActiveDba(1, MainSize, SmallSize + 2)
            ' Half the difference of the row 2 column 3 values for the main and small sizes. For
            ' example, 219.1 and 114.3 give 52.4. Str adds a leading space for positive numbers.
            TempString = Str((Val(ActiveDba(2, MainSize, 3)) - Val(ActiveDba(2, SmallSize, 3))) / 2)
            ' FormatDim runs between computing TempString and storing it, so column 5 receives
            ' whatever FormatDim leaves in TempString.
            Call FormatDim()
            ActiveDba(1, MainSize, 5) = TempString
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
    Public Sub Ftbw11_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & "  Sch-" & Sch
            ' Each weight is row 2 column 7 times a length from column 6 (long) or column 5
            ' (short), plus 5 percent. In Metric the length is divided by 1000, so 50 with 300
            ' gives 15.75. If Units is neither "Metric" nor "Imperial", columns 11 and 12 are left
            ' unchanged.
            If Units = "Metric" Then
                ActiveDba(1, MainSize, 12) = ActiveDba(2, MainSize, 7) * (ActiveDba(1, MainSize, 6) / 1000) * 1.05
                ActiveDba(1, MainSize, 11) = ActiveDba(2, MainSize, 7) * (ActiveDba(1, MainSize, 5) / 1000) * 1.05
            End If
            If Units = "Imperial" Then
                ' In Imperial, row 2 column 7 is divided by 12 instead. For example, 24 with
                ' length 10 gives 2 × 10 × 1.05 = 21.
                ActiveDba(1, MainSize, 12) = (ActiveDba(2, MainSize, 7) / 12) * (ActiveDba(1, MainSize, 6)) * 1.05
                ActiveDba(1, MainSize, 11) = (ActiveDba(2, MainSize, 7) / 12) * (ActiveDba(1, MainSize, 5)) * 1.05
            End If
            ' Multiplying by 1 leaves the computed weight unscaled, so WeightFactor is not applied
            ' to these two weights.
            TempString = System.Math.Round(Val(ActiveDba(1, MainSize, 12)) * 1, 2)
            frmPipedata.Label2.Text = "Weight Long Pattern = " & TempString & WeightSign
            TempString = System.Math.Round(Val(ActiveDba(1, MainSize, 11)) * 1, 2)
            frmPipedata.Label3.Text = "Weight Short Pattern = " & TempString & WeightSign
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
    Public Sub Pipe1_Headers()
        ' Unlike the other routines, Pipe1 puts the schedule before Title in the title line.
        frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & "  Sch-" & Sch & " " & Title

        TempString = ActiveDba(1, MainSize, 7)
        ' Label2 shows TempString as FormatDim leaves it, not the raw column 7 value.
        FormatDim()

        frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

        TempString = ActiveDba(1, MainSize, 8)
        FormatDim()
        frmPipedata.Label3.Text = "Weight full with water =  " & TempString & " " & WeightSign

        ' Column 5 is rounded in place, to four decimals for Imperial and two for Metric. For
        ' example, 12.3456 becomes 12.35 in Metric.
        If Units = "Imperial" Then
            ActiveDba(1, MainSize, 5) = System.Math.Round(Val(ActiveDba(1, MainSize, 5)) * 10000) / 10000

        End If
        If Units = "Metric" Then
            ActiveDba(1, MainSize, 5) = System.Math.Round(Val(ActiveDba(1, MainSize, 5)) * 100) / 100

        End If

        frmPipedata.Label4.Text = ""
        frmPipedata.Label5.Text = ""
        frmPipedata.Label6.Text = ""
        frmPipedata.Label7.Text = ActivitySpecLong
        frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
        frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
        frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
    End Sub
End Module
