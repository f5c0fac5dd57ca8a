' Fills the header labels of frmPipedata for fitting tables Ftsc8 through Ftsc16, reading the
' selected rows of the shared ActiveDba array. Every sub writes a size and title line to Label1
' and a rounded weight scaled by WeightFactor to Label2, blanks Label3 to Label6, and pins a
' caption in Label7 to the lower right just above StatusStrip1. The subs depend on MainSize,
' SmallSize and ListCol already pointing at the wanted rows and column, and they overwrite the
' shared A and TempString. Ftsc14 and Ftsc15 also write derived values back into the MainSize row,
' so those cells change each time their headers are drawn. Any exception records ActiveTab in
' ActiveSub and passes control to ErrorCatch.
Partial Module Module1

    ''' <summary>
    ''' Single-size header: the size text comes from the ListCol column of the MainSize row and the
    ''' weight from its column 6.
    ''' </summary>
    Public Sub Ftsc8_Headers()

        Try

            ' DN, ListUnitsSign, NPS, Title and Rating are joined with only the two single spaces
            ' added, so any other separators must already be inside those values.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' Val reads only the leading numeric part of the cell, so "12 kg" gives 12 and an
            ' empty or non-numeric cell gives 0, which shows as a weight of 0 rather than raising.
            ' Example: a cell of "10" with WeightFactor 0.4536 gives 4.536, shown as 4.54.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 6)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            ' Label3 to Label6 are shared by every header routine, so they are cleared here to
            ' stop text from a previously drawn header staying on screen.
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 is placed after its text is set, using its current Height, so that its bottom
            ' edge sits 8 pixels above the top of StatusStrip1.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            ' The right edge ends 8 pixels inside the right edge of StatusStrip1. Example: a strip
            ' with Left 0, Width 800 and Top 500, and a label Height of 20, give Width 400, Left
            ' 392 and Top 472.
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch
            ' ActiveSub is set before ErrorCatch is called, so the value is already in place when
            ' it runs. Labels written before the failing line keep their new text.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same steps and columns as Ftsc8_Headers, so a change to one of these layouts
    ''' usually needs the same change in the others.
    ''' </summary>
    Public Sub Ftsc9_Headers() 'draw labels
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 6)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            ' The width is half of StatusStrip1.Width. An odd strip width gives a fractional
            ' value, which is converted when it is assigned to the integer Width property.
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Identical to Ftsc8_Headers. The caption comes from ActivitySpecLong, so it shows whatever
    ''' that shared value holds at call time.
    ''' </summary>
    Public Sub Ftsc10_Headers()

        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 6)) * WeightFactor), 2)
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

    ''' <summary>
    ''' The body is identical to the routines above, and nothing here depends on SmallSize.
    ''' </summary>
    Public Sub Ftsc11_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 6)) * WeightFactor), 2)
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

    Public Sub Ftsc12_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 6)) * WeightFactor), 2)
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

    Public Sub Ftsc13_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 6)) * WeightFactor), 2)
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

    ''' <summary>
    ''' Reducing header: the second size is the wall text from row 2, column 1 + SmallSize, so
    ''' SmallSize must keep that column inside the array bounds or the Catch path runs.
    ''' </summary>
    Public Sub Ftsc14_Headers()
        Try

            A = ActiveDba(1, 2, 1 + SmallSize) 'wall
            ' Only these six exact fraction spellings are turned into decimals, so "0+3/8" becomes
            ' "0.375". Any other text, such as "1+1/4", is shown unchanged.
            If A = "0+1/8" Then A = "0.125"
            If A = "0+1/4" Then A = "0.25"
            If A = "0+3/8" Then A = "0.375"
            If A = "0+1/2" Then A = "0.5"
            If A = "0+3/4" Then A = "0.75"
            If A = "1+1/2" Then A = "1.5"
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & A & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' The weight here comes from column 4 of the MainSize row instead of column 6.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 4)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            ' Writes back into the shared array: column 15 of the MainSize row takes the value in
            ' its column SmallSize + 1, and later readers of column 15 see that value after each
            ' redraw.
            ActiveDba(1, MainSize, 15) = ActiveDba(1, MainSize, SmallSize + 1)
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            ' The caption is a fixed string here instead of ActivitySpecLong.
            frmPipedata.Label7.Text = "ASME Unadopted"
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Ftsc15_Headers()
        Try
            ' Uses the same fraction conversion as Ftsc14_Headers, but reads column 2 + SmallSize
            ' of row 2.
            A = ActiveDba(1, 2, 2 + SmallSize) 'wall
            If A = "0+1/8" Then A = "0.125"
            If A = "0+1/4" Then A = "0.25"
            If A = "0+3/8" Then A = "0.375"
            If A = "0+1/2" Then A = "0.5"
            If A = "0+3/4" Then A = "0.75"
            If A = "1+1/2" Then A = "1.5"
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & A & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' The weight comes from column 13 of the MainSize row.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 13)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            Any_x = Val(ActiveDba(1, MainSize, 4))
            Any_y = Val(ActiveDba(1, MainSize, 12))
            ' Any_x, Any_y and Any_z are shared module variables, so their values remain after
            ' this sub returns.
            Any_z = (Any_x + Any_y)
            ' Column 14 is copied from row 3 and column 15 from the MainSize row itself, both at
            ' column 2 + SmallSize.
            ActiveDba(1, MainSize, 14) = ActiveDba(1, 3, 2 + SmallSize)
            ActiveDba(1, MainSize, 15) = ActiveDba(1, MainSize, 2 + SmallSize)
            ' Column 16 gets the sum of columns 4, 12 and 2 + SmallSize of the MainSize row.
            ' Example: "1.5", "0.5" and "2" give 4, and Str renders it as " 4", with a leading
            ' space for the sign.
            ActiveDba(1, MainSize, 16) = Str((Any_z + Val(ActiveDba(1, MainSize, 2 + SmallSize))))
            ActiveDba(1, MainSize, 17) = "Across Flats"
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
    ''' The second size comes from the ListCol column of the SmallSize row, with no fraction
    ''' conversion. The weight reads column 5, and nothing is written back into ActiveDba.
    ''' </summary>
    Public Sub Ftsc16_Headers()
        Try
            A = ActiveDba(1, SmallSize, ListCol)
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & A & ListUnitsSign & NPS & " " & Title & " " & Rating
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

End Module
