' Fills the header labels of frmPipedata for a family of threaded-fitting tables, reading the
' shared ActiveDba array at row 1 and index MainSize. Each Sub writes a title line into Label1 and
' clears Label3 to Label6. It then shows either a weight line or nothing in Label2, and pins
' Label7 to the lower right of StatusStrip1. The weight subs differ mainly in which column holds
' the weight: 8, 6, 7 or 5. Ftsc17_Headers and Ftsc25_Headers also write heading text back into
' ActiveDba, so they change the shared table as well as the form. Any exception sets ActiveSub
' from ActiveTab and goes to ErrorCatch.
Partial Module Module1
#Region "Ftsc17 ... Ftsc25"
    ''' <summary>
    ''' Headers for a table whose weight sits in column 8 and whose column 9 is relabelled.
    ''' </summary>
    Public Sub Ftsc17_Headers()
        Try
            ' Label1 joins DN, the size cell at column ListCol, ListUnitsSign and NPS with no
            ' separator, then adds Title and Rating, each after one space.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' Val reads only the leading numeric part of the cell, so an empty or non-numeric cell
            ' gives 0 and shows "Weight =  0". The value is scaled by WeightFactor and rounded to
            ' two decimals, for example 3.5 * 2.20462 = 7.71617, shown as 7.72.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 8)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            ' Overwrites the stored cell with heading text; this changes ActiveDba itself, not
            ' just what the form shows.
            ActiveDba(1, MainSize, 9) = "Across Flats"

            ' Labels 3 to 6 are blanked so text left from a previously shown table does not
            ' remain.
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = "ASME Unadopted"

            ' Puts the bottom of Label7 8 pixels above the status strip; for a strip Top of 500
            ' and a label Height of 20, Top becomes 472.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            ' Width must be set before Left, because the next line uses the new width. A strip 800
            ' wide gives a label 400 wide.
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            ' Aligns the right edge of the label 8 pixels inside the right edge of the strip. With
            ' strip Left 0, Width 800 and label Width 400, Left is 0 + 800 - 400 - 8 = 392.
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' errormessage. Find out which sub called this module, and tell errorcatch that name
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same layout as Ftsc17_Headers, but no table cell is rewritten.
    ''' </summary>
    Public Sub Ftsc18_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            ' Here the weight is read from column 6.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 6)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = "ASME Unadopted"

            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' ActiveTab, not the name of this Sub, is what is handed on in ActiveSub before
            ' ErrorCatch runs.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Ftsc19_Headers to Ftsc23_Headers share one body, each taking the weight from column 7.
    ''' </summary>
    Public Sub Ftsc19_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            ' The column 7 value is scaled and rounded the same way as in Ftsc17_Headers.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 7)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = "ASME Unadopted"

            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same body as Ftsc19_Headers, weight from column 7.
    ''' </summary>
    Public Sub Ftsc20_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round((Val(ActiveDba(1, MainSize, 7)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = "ASME Unadopted"

            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same body as Ftsc19_Headers, weight from column 7.
    ''' </summary>
    Public Sub Ftsc21_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round((Val(ActiveDba(1, MainSize, 7)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = "ASME Unadopted"

            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' errormessage. Find out which sub called this module, and tell errorcatch that name
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same body as Ftsc19_Headers, weight from column 7.
    ''' </summary>
    Public Sub Ftsc22_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round((Val(ActiveDba(1, MainSize, 7)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = "ASME Unadopted"

            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' errormessage. Find out which sub called this module, and tell errorcatch that name
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same body as Ftsc19_Headers, weight from column 7.
    ''' </summary>
    Public Sub Ftsc23_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round((Val(ActiveDba(1, MainSize, 7)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = "ASME Unadopted"

            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' errormessage. Find out which sub called this module, and tell errorcatch that name
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same layout as the others, with the weight taken from column 5.
    ''' </summary>
    Public Sub Ftsc24_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            ' A cell holding "12.5abc" is read by Val as 12.5, so trailing text in the cell is
            ' ignored rather than raising an error.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 5)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = "ASME Unadopted"

            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same body as Ftsc24_Headers, weight from column 5.
    ''' </summary>
    Public Sub Ftsc25_Headersx()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round((Val(ActiveDba(1, MainSize, 5)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = "ASME Unadopted"

            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Shows no weight and writes three column headings into the table.
    ''' </summary>
    Public Sub Ftsc25_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' Columns 7 to 9 of row 1 at MainSize are replaced with heading text, so any values
            ' previously held there are overwritten.
            ActiveDba(1, MainSize, 7) = "Thread Engagement"
            ActiveDba(1, MainSize, 8) = "Internal Thread"
            ActiveDba(1, MainSize, 9) = "External Thread"

            ' Label2 is blanked instead of showing a weight line, so no weight from an earlier
            ' table stays visible.
            frmPipedata.Label2.Text = ""

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            ' Label7 shows the contents of ActivitySpecLong instead of the fixed text the other
            ' subs use; it is placed the same way.
            frmPipedata.Label7.Text = ActivitySpecLong

            ' The same placement arithmetic as in Ftsc17_Headers, so Label7 stays bottom right
            ' even though its text differs.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' Failures here are reported the same way as in the other subs.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
#End Region

End Module
