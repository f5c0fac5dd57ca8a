Partial Module Module1
#Region "Ftsc17 ... Ftsc25"
    ''' <summary>
    ''' Each FtscNN_Headers routine fills the same header labels. They differ only in which column
    ''' holds the weight and in any cells they overwrite.
    ''' </summary>
    Public Sub Ftsc17_Headers()
        Try
            ' ListCol picks which column of the selected row is shown between DN and the unit
            ' sign.
            frmCyvibex.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' Val reads only a leading number with a "." decimal point, whatever the culture, and
            ' gives 0 for blank or non-numeric text, so a missing weight shows as 0. For example,
            ' "10" with a factor of 2.20462 gives 22.0462, which rounds to 22.05. Storing the
            ' result in a String formats it in the current culture.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 8)) * WeightFactor), 2)
            frmCyvibex.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            ' This comes after the weight read and replaces the stored value of column 9 for this
            ' row.
            ActiveDba(1, MainSize, 9) = "Across Flats"

            ' Cleared so that text from a previously shown fitting does not stay on screen.
            frmCyvibex.Label3.Text = ""
            frmCyvibex.Label4.Text = ""
            frmCyvibex.Label5.Text = ""
            frmCyvibex.Label6.Text = ""
            frmCyvibex.Label7.Text = "ASME Unadopted"

            ' Keeps the note 8 pixels above the status strip. Any change to the note's height must
            ' happen before this line.
            frmCyvibex.Label7.Top = frmCyvibex.StatusStrip1.Top - frmCyvibex.Label7.Height - 8
            ' Width is set before Left because Left is computed from it. A strip width of 801
            ' gives 400.5, which rounds to 400 when assigned.
            frmCyvibex.Label7.Width = frmCyvibex.StatusStrip1.Width / 2
            ' Right-aligns the note 8 pixels in from the strip's right edge. For a strip at Left 0
            ' with Width 800, the note is 400 wide at Left 392.
            frmCyvibex.Label7.Left = frmCyvibex.StatusStrip1.Left + frmCyvibex.StatusStrip1.Width - frmCyvibex.Label7.Width - 8
        Catch
            ' errormessage. Find out which sub called this module, and tell errorcatch that name
            ActiveSub = ActiveTab
            ' An exception on any earlier line skips the rest, so the labels can be left partly
            ' updated.
            ErrorCatch()
        End Try
    End Sub

    Public Sub Ftsc18_Headers()
        Try
            frmCyvibex.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            ' This fitting type keeps its weight in column 6.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 6)) * WeightFactor), 2)
            frmCyvibex.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmCyvibex.Label3.Text = ""
            frmCyvibex.Label4.Text = ""
            frmCyvibex.Label5.Text = ""
            frmCyvibex.Label6.Text = ""
            frmCyvibex.Label7.Text = "ASME Unadopted"

            frmCyvibex.Label7.Top = frmCyvibex.StatusStrip1.Top - frmCyvibex.Label7.Height - 8
            frmCyvibex.Label7.Width = frmCyvibex.StatusStrip1.Width / 2
            frmCyvibex.Label7.Left = frmCyvibex.StatusStrip1.Left + frmCyvibex.StatusStrip1.Width - frmCyvibex.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Ftsc19_Headers()
        Try
            frmCyvibex.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            ' This fitting type keeps its weight in column 7.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 7)) * WeightFactor), 2)
            frmCyvibex.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmCyvibex.Label3.Text = ""
            frmCyvibex.Label4.Text = ""
            frmCyvibex.Label5.Text = ""
            frmCyvibex.Label6.Text = ""
            frmCyvibex.Label7.Text = "ASME Unadopted"

            frmCyvibex.Label7.Top = frmCyvibex.StatusStrip1.Top - frmCyvibex.Label7.Height - 8
            frmCyvibex.Label7.Width = frmCyvibex.StatusStrip1.Width / 2
            frmCyvibex.Label7.Left = frmCyvibex.StatusStrip1.Left + frmCyvibex.StatusStrip1.Width - frmCyvibex.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Ftsc20_Headers()
        Try
            frmCyvibex.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round((Val(ActiveDba(1, MainSize, 7)) * WeightFactor), 2)
            frmCyvibex.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmCyvibex.Label3.Text = ""
            frmCyvibex.Label4.Text = ""
            frmCyvibex.Label5.Text = ""
            frmCyvibex.Label6.Text = ""
            frmCyvibex.Label7.Text = "ASME Unadopted"

            frmCyvibex.Label7.Top = frmCyvibex.StatusStrip1.Top - frmCyvibex.Label7.Height - 8
            frmCyvibex.Label7.Width = frmCyvibex.StatusStrip1.Width / 2
            frmCyvibex.Label7.Left = frmCyvibex.StatusStrip1.Left + frmCyvibex.StatusStrip1.Width - frmCyvibex.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Ftsc21_Headers()
        Try
            frmCyvibex.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round((Val(ActiveDba(1, MainSize, 7)) * WeightFactor), 2)
            frmCyvibex.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmCyvibex.Label3.Text = ""
            frmCyvibex.Label4.Text = ""
            frmCyvibex.Label5.Text = ""
            frmCyvibex.Label6.Text = ""
            frmCyvibex.Label7.Text = "ASME Unadopted"

            frmCyvibex.Label7.Top = frmCyvibex.StatusStrip1.Top - frmCyvibex.Label7.Height - 8
            frmCyvibex.Label7.Width = frmCyvibex.StatusStrip1.Width / 2
            frmCyvibex.Label7.Left = frmCyvibex.StatusStrip1.Left + frmCyvibex.StatusStrip1.Width - frmCyvibex.Label7.Width - 8
        Catch
            ' errormessage. Find out which sub called this module, and tell errorcatch that name
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Ftsc22_Headers()
        Try
            frmCyvibex.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round((Val(ActiveDba(1, MainSize, 7)) * WeightFactor), 2)
            frmCyvibex.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmCyvibex.Label3.Text = ""
            frmCyvibex.Label4.Text = ""
            frmCyvibex.Label5.Text = ""
            frmCyvibex.Label6.Text = ""
            frmCyvibex.Label7.Text = "ASME Unadopted"

            frmCyvibex.Label7.Top = frmCyvibex.StatusStrip1.Top - frmCyvibex.Label7.Height - 8
            frmCyvibex.Label7.Width = frmCyvibex.StatusStrip1.Width / 2
            frmCyvibex.Label7.Left = frmCyvibex.StatusStrip1.Left + frmCyvibex.StatusStrip1.Width - frmCyvibex.Label7.Width - 8
        Catch
            ' errormessage. Find out which sub called this module, and tell errorcatch that name
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Ftsc23_Headers()
        Try
            frmCyvibex.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round((Val(ActiveDba(1, MainSize, 7)) * WeightFactor), 2)
            frmCyvibex.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmCyvibex.Label3.Text = ""
            frmCyvibex.Label4.Text = ""
            frmCyvibex.Label5.Text = ""
            frmCyvibex.Label6.Text = ""
            frmCyvibex.Label7.Text = "ASME Unadopted"

            frmCyvibex.Label7.Top = frmCyvibex.StatusStrip1.Top - frmCyvibex.Label7.Height - 8
            frmCyvibex.Label7.Width = frmCyvibex.StatusStrip1.Width / 2
            frmCyvibex.Label7.Left = frmCyvibex.StatusStrip1.Left + frmCyvibex.StatusStrip1.Width - frmCyvibex.Label7.Width - 8
        Catch
            ' errormessage. Find out which sub called this module, and tell errorcatch that name
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Ftsc24_Headers()
        Try
            frmCyvibex.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            ' This fitting type keeps its weight in column 5.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 5)) * WeightFactor), 2)
            frmCyvibex.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmCyvibex.Label3.Text = ""
            frmCyvibex.Label4.Text = ""
            frmCyvibex.Label5.Text = ""
            frmCyvibex.Label6.Text = ""
            frmCyvibex.Label7.Text = "ASME Unadopted"

            frmCyvibex.Label7.Top = frmCyvibex.StatusStrip1.Top - frmCyvibex.Label7.Height - 8
            frmCyvibex.Label7.Width = frmCyvibex.StatusStrip1.Width / 2
            frmCyvibex.Label7.Left = frmCyvibex.StatusStrip1.Left + frmCyvibex.StatusStrip1.Width - frmCyvibex.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Ftsc25_Headersx()
        Try
            frmCyvibex.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round((Val(ActiveDba(1, MainSize, 5)) * WeightFactor), 2)
            frmCyvibex.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            frmCyvibex.Label3.Text = ""
            frmCyvibex.Label4.Text = ""
            frmCyvibex.Label5.Text = ""
            frmCyvibex.Label6.Text = ""
            frmCyvibex.Label7.Text = "ASME Unadopted"

            frmCyvibex.Label7.Top = frmCyvibex.StatusStrip1.Top - frmCyvibex.Label7.Height - 8
            frmCyvibex.Label7.Width = frmCyvibex.StatusStrip1.Width / 2
            frmCyvibex.Label7.Left = frmCyvibex.StatusStrip1.Left + frmCyvibex.StatusStrip1.Width - frmCyvibex.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Shows no weight. The note comes from ActivitySpecLong instead of the fixed text.
    ''' </summary>
    Public Sub Ftsc25_Headers()
        Try
            frmCyvibex.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' These three assignments replace the stored values in columns 7 to 9 of the selected
            ' row, and the change persists in ActiveDba.
            ActiveDba(1, MainSize, 7) = "Thread Engagement"
            ActiveDba(1, MainSize, 8) = "Internal Thread"
            ActiveDba(1, MainSize, 9) = "External Thread"

            ' Cleared because this type has no weight line, so the previous weight would otherwise
            ' remain.
            frmCyvibex.Label2.Text = ""

            frmCyvibex.Label3.Text = ""
            frmCyvibex.Label4.Text = ""
            frmCyvibex.Label5.Text = ""
            frmCyvibex.Label6.Text = ""
            frmCyvibex.Label7.Text = ActivitySpecLong

            frmCyvibex.Label7.Top = frmCyvibex.StatusStrip1.Top - frmCyvibex.Label7.Height - 8
            frmCyvibex.Label7.Width = frmCyvibex.StatusStrip1.Width / 2
            frmCyvibex.Label7.Left = frmCyvibex.StatusStrip1.Left + frmCyvibex.StatusStrip1.Width - frmCyvibex.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
#End Region

End Module
