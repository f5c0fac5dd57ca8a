' Nine header routines fill the label area of frmPipedata for the selected table, each built the
' same way from shared module state. Label1 gets a size, title and rating line, and Label2 gets a
' weight read from a column of ActiveDba at row MainSize, scaled by WeightFactor. Labels 3 to 6
' are blanked, and Label7 gets a spec caption placed at the bottom right, just above StatusStrip1.
' ActiveDba, MainSize, ListCol, the unit signs and the factors must all be set before any routine
' runs. Ftsw8 also writes three cells back into ActiveDba, so it changes shared data as well as
' the display.
Imports System.Math


Partial Module Module1

    ''' <summary>
    ''' Fills the headers using weight column 13 and the caption from ActivitySpecLong; Ftsw2 to
    ''' Ftsw7 repeat exactly these steps.
    ''' </summary>
    Sub Ftsw1_Headers()
        Try
            ' ListCol selects which size column of ActiveDba is shown, and ListUnitsSign is
            ' appended right after it, so both must match the current unit choice.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            ' Val parses only the leading numeric part of the cell, so an empty or non-numeric
            ' cell gives 0 and shows a weight of 0. For example, "3.456" with WeightFactor 2.2
            ' gives 7.6032, which rounds to 7.6.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 13)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            ' Labels 3 to 6 are cleared so that text left by a previously shown table does not
            ' remain under this one.
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            ' The label sits 8 pixels above the status strip. For example, a strip Top of 400 and
            ' a label Height of 20 give Top = 372.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            ' Width / 2 is a Double that converts implicitly to the Integer Width. For example, a
            ' strip width of 601 gives 300.5, which rounds to even and becomes 300.
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            ' Right-aligns the label 8 pixels inside the strip's right edge. For example, Left 0,
            ' strip width 600 and label width 300 give Left = 600 - 300 - 8 = 292.
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ' ActiveSub is set from ActiveTab before ErrorCatch runs, so the error handler sees
            ' which tab was active. Any failure, such as an ActiveDba index out of range, leaves
            ' the labels partly updated.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub


    ''' <summary>
    ''' Same steps as Ftsw1: weight column 13, caption from ActivitySpecLong.
    ''' </summary>
    Sub Ftsw2_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round(Val(ActiveDba(1, MainSize, 13)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as Ftsw1: weight column 13, caption from ActivitySpecLong.
    ''' </summary>
    Sub Ftsw3_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round(Val(ActiveDba(1, MainSize, 13)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as Ftsw1: weight column 13, caption from ActivitySpecLong.
    ''' </summary>
    Sub Ftsw4_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round(Val(ActiveDba(1, MainSize, 13)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as Ftsw1: weight column 13, caption from ActivitySpecLong.
    ''' </summary>
    Sub Ftsw5_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round(Val(ActiveDba(1, MainSize, 13)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as Ftsw1: weight column 13, caption from ActivitySpecLong.
    ''' </summary>
    Sub Ftsw6_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round(Val(ActiveDba(1, MainSize, 13)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as Ftsw1: weight column 13, caption from ActivitySpecLong.
    ''' </summary>
    Sub Ftsw7_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round(Val(ActiveDba(1, MainSize, 13)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' A two-size variant that labels main by small size, takes its weight from column 19 and
    ''' overwrites three ActiveDba cells of the main-size row.
    ''' </summary>
    Sub Ftsw8_Headers()
        Try
            ' Both sizes are read from the same ListCol column, at rows MainSize and SmallSize,
            ' and each is followed by ListUnitsSign.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            ' set the Increaser Eccentric weights which are the same as the buttweld
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 19)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            ' set these values to the buttweld values
            ActiveDba(1, MainSize, 10) = ActiveDba(1, 4, SmallSize + 8)
            ' The source cells use rows 4, 5 and 6 with column SmallSize + 8, not the usual
            ' row-by-size layout. For example, SmallSize 3 reads column 11 of rows 4 to 6 into
            ' columns 10 to 12 of row MainSize. Because this writes into ActiveDba, any later
            ' reader of those columns gets the copied values.
            ActiveDba(1, MainSize, 11) = ActiveDba(1, 5, SmallSize + 8)
            ActiveDba(1, MainSize, 12) = ActiveDba(1, 6, SmallSize + 8)

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            ' A fixed caption replaces ActivitySpecLong for this table. The positioning that
            ' follows is the same as in the other routines.
            frmPipedata.Label7.Text = "ASME Unadopted"
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' A single-size variant that takes its weight from column 7 instead of 13 and uses the same
    ''' fixed caption as Ftsw8.
    ''' </summary>
    Sub Ftsw9_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            ' The same Val rule applies here: a blank or non-numeric column 7 shows a weight of 0.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 7)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = "ASME Unadopted"
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ' The error path is the same as in every other routine, with ActiveSub set first so
            ' that ErrorCatch reports against the active tab.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

End Module
