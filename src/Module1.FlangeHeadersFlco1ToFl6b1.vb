' Fills the header labels of frmPipedata for six flange tables by reading the row of the selected
' size from ActiveDba and turning weights, stud bolt and ring data into display text. The three
' Flco routines index rows by MainSize and show ASMEClass. The Flbx and Fl6b routines index by
' MainSizeAPI, show the selected API rating, and write display strings back into other columns of
' that same row. Each routine places labels from the current position and size of StatusStrip1, so
' calling it again after a resize moves them. Any exception sets ActiveSub and then calls
' ErrorCatch.
Imports System.Math

Partial Module Module1

    ''' <summary>
    ''' Builds the header for a table whose weight comes from column 4 and whose stud bolt data
    ''' comes from columns 13, 14, 15 and 17 of the MainSize row.
    ''' </summary>
    Public Sub Flco1_Headers()
        Try
            ' ListCol picks which size column feeds the title, so the same row gives either size
            ' listing.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            ' Val gives 0 for text with no leading number, so an empty cell shows a weight of 0
            ' rather than raising an error. For example, "12.345" with WeightFactor 2 shows 24.69.
            TempString = Round(Val(ActiveDba(1, MainSize, 4)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign
            frmPipedata.Label3.Text = "Weight is for a pair of flanges with bolting and joints."
            ' These labels are cleared because the API header routines fill them and they share
            ' the form. Without this, RTJ text from an API table would stay on screen.
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            ' Puts Label6 8 pixels above the status strip, on the same row as Label7. If the
            ' strip's Top is 500 and the label is 20 high, Top becomes 472.
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            ' Rounds to two decimals by scaling by 100. Math.Round rounds midpoints to even, so
            ' 4.75 with DimFactor 2 gives 237.5, then 238, then 2.38.
            TempString = Round(Val(ActiveDba(1, MainSize, 15)) / DimFactor * 100) / 100
            ' Shows the bolt quantity, the UNC diameter, the metric size from column 17 and the
            ' converted length in one line.
            frmPipedata.Label6.Text = "StudBolts :  Qty " & ActiveDba(1, MainSize, 13) & " - " & ActiveDba(1, MainSize, 14) & """ UNC " _
             & " (or M" & ActiveDba(1, MainSize, 17) & ") " & " x " & TempString & Inchsign & " Long"
            frmPipedata.Label7.Text = "DESTEC"
            ' Label7 takes half the strip's width and is right-aligned with an 8-pixel margin.
            ' With a strip at Left 0 and Width 800, it becomes 400 wide at Left 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' Labels set before the failing statement keep their new text. ActiveSub is assigned
            ' first so ErrorCatch knows which tab's routine failed.
            ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same output as Flco1, reading the same columns.
    ''' </summary>
    Public Sub Flco2_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            TempString = Round(Val(ActiveDba(1, MainSize, 4)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign
            frmPipedata.Label3.Text = "Weight is for a pair of flanges with bolting and joints."
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            TempString = Round(Val(ActiveDba(1, MainSize, 15)) / DimFactor * 100) / 100
            frmPipedata.Label6.Text = "StudBolts :  Qty " & ActiveDba(1, MainSize, 13) & " - " & ActiveDba(1, MainSize, 14) & """ UNC " _
             & " (or M" & ActiveDba(1, MainSize, 17) & ") " & " x " & TempString & Inchsign & " Long"
            frmPipedata.Label7.Text = "DESTEC"
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same as Flco1, except the flange weight is read from column 5 instead of column 4.
    ''' </summary>
    Public Sub Flco3_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            TempString = Round(Val(ActiveDba(1, MainSize, 5)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign
            frmPipedata.Label3.Text = "Weight is for a pair of flanges with bolting and joints."
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            TempString = Round(Val(ActiveDba(1, MainSize, 15)) / DimFactor * 100) / 100
            frmPipedata.Label6.Text = "StudBolts :  Qty " & ActiveDba(1, MainSize, 13) & " - " & ActiveDba(1, MainSize, 14) & """ UNC " _
             & " (or M" & ActiveDba(1, MainSize, 17) & ") " & " x " & TempString & Inchsign & " Long"
            frmPipedata.Label7.Text = "DESTEC"
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the MainSizeAPI row. It shows flange weight from column 20 and stud bolt and nut
    ''' weight from column 22, and writes text into columns 48 to 50 and 53 of that row before
    ''' setting the labels.
    ''' </summary>
    Public Sub Flbx1_Headers()
        Try
            ' The rating text comes from APIRatingMenuItem at APIRatingIndex, so APIRatingIndex
            ' must be a valid index into it.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSizeAPI, ListCol) & ListUnitsSign & NPS & " " & Title & " " & APIRatingMenuItem(APIRatingIndex)
            TempString = Round(Val(ActiveDba(1, MainSizeAPI, 20)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign
            TempString = Round(Val(ActiveDba(1, MainSizeAPI, 22)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "Studbolts and Nuts Wt =  " & TempString & " " & WeightSign
            ' Each target column is rebuilt from its source column on every call, so repeat calls
            ' don't keep adding " Holes" or inch signs. Writing these cells changes the shared
            ' table, and any other view of this row will see them.
            ActiveDba(1, MainSizeAPI, 48) = ActiveDba(1, MainSizeAPI, 11) & " Holes"
            ActiveDba(1, MainSizeAPI, 49) = ActiveDba(1, MainSizeAPI, 13) & Inchsign & " Dia"
            ActiveDba(1, MainSizeAPI, 50) = ActiveDba(1, MainSizeAPI, 9) & Inchsign & " Min"
            ' Written as fixed text on every call, not derived from any other column.
            ActiveDba(1, MainSizeAPI, 53) = "23*"
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSizeAPI, 12) & """ UNC x " & ActiveDba(1, MainSizeAPI, 14) & Inchsign & " Long"
            ' Stacks Label5 above Label6, and Label4 above Label5, each with an 8-pixel gap. With
            ' Label6 at 472 and 20-pixel labels, Label5 sits at 444 and Label4 at 416.
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            ' The distance between flanges is always shown as 0 here, not read from the table.
            frmPipedata.Label5.Text = "RTJ Distance Between Flgs" & " : 0"
            frmPipedata.Label4.Top = frmPipedata.Label5.Top - frmPipedata.Label4.Height - 8
            frmPipedata.Label4.Text = "RTJ Ring No : " & ActiveDba(1, MainSizeAPI, 15)
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same as Flbx1, except that columns 50 to 52 get fixed header words instead of the minimum
    ''' value from column 9.
    ''' </summary>
    Public Sub Flbx2_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSizeAPI, ListCol) & ListUnitsSign & NPS & " " & Title & " " & APIRatingMenuItem(APIRatingIndex)
            TempString = Round(Val(ActiveDba(1, MainSizeAPI, 20)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign
            TempString = Round(Val(ActiveDba(1, MainSizeAPI, 22)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "Studbolts and Nuts Wt =  " & TempString & " " & WeightSign
            ActiveDba(1, MainSizeAPI, 48) = ActiveDba(1, MainSizeAPI, 11) & " Holes"
            ActiveDba(1, MainSizeAPI, 49) = ActiveDba(1, MainSizeAPI, 13) & Inchsign & " Dia"
            ActiveDba(1, MainSizeAPI, 50) = "Max"
            ActiveDba(1, MainSizeAPI, 51) = "Holes"
            ActiveDba(1, MainSizeAPI, 52) = "Dia"
            ActiveDba(1, MainSizeAPI, 53) = "23*"
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSizeAPI, 12) & """ UNC x " & ActiveDba(1, MainSizeAPI, 14) & Inchsign & " Long"
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label5.Text = "RTJ Distance Between Flgs" & " : 0"
            frmPipedata.Label4.Top = frmPipedata.Label5.Top - frmPipedata.Label4.Height - 8
            frmPipedata.Label4.Text = "RTJ Ring No : " & ActiveDba(1, MainSizeAPI, 15)
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' ActiveSub gets "_Headers" appended to the tab name here, unlike the other routines
            ' in this file.
            ActiveSub = ActiveTab & "_Headers" : ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Uses a different column layout from Flbx. Weights come from columns 38 and 41, the ring
    ''' number from 17, bolt size and length from 13 and 34, and the R and RX flange gaps from 27
    ''' and 28.
    ''' </summary>
    Public Sub Fl6b1_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSizeAPI, ListCol) & ListUnitsSign & NPS & " " & Title & " " & APIRatingMenuItem(APIRatingIndex)
            TempString = Round(Val(ActiveDba(1, MainSizeAPI, 38)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign
            TempString = Round(Val(ActiveDba(1, MainSizeAPI, 41)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "Studbolts and Nuts Wt =  " & TempString & " " & WeightSign
            ActiveDba(1, MainSizeAPI, 26) = "23*"
            ' Columns 44 to 47 are rebuilt from columns 30, 31, 42 and 43 on every call, so repeat
            ' calls don't stack the inch signs.
            ActiveDba(1, MainSizeAPI, 44) = ActiveDba(1, MainSizeAPI, 30) & Inchsign
            ActiveDba(1, MainSizeAPI, 45) = ActiveDba(1, MainSizeAPI, 31) & Inchsign
            ActiveDba(1, MainSizeAPI, 46) = ActiveDba(1, MainSizeAPI, 42) & Inchsign
            ActiveDba(1, MainSizeAPI, 47) = ActiveDba(1, MainSizeAPI, 43) & Inchsign
            ' Like the inch-sign columns, these are rebuilt from source columns 12, 14 and 24 on
            ' each call, so their text stays the same however many times the header is drawn.
            ActiveDba(1, MainSizeAPI, 35) = ActiveDba(1, MainSizeAPI, 12) & " Holes"
            ActiveDba(1, MainSizeAPI, 36) = ActiveDba(1, MainSizeAPI, 14) & Inchsign & " Dia"
            ActiveDba(1, MainSizeAPI, 37) = ActiveDba(1, MainSizeAPI, 24) & Inchsign & " Max"
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSizeAPI, 13) & """ UNC x " & ActiveDba(1, MainSizeAPI, 34) & Inchsign & " Long"
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            ' Shows both gaps in one line because the row holds a separate value for R and RX
            ' rings.
            frmPipedata.Label5.Text = "RTJ Distance Between Flgs : " & ActiveDba(1, MainSizeAPI, 27) & Inchsign & " (Ring type 'R'), or " & ActiveDba(1, MainSizeAPI, 28) & Inchsign & " (Ring type 'RX')"
            frmPipedata.Label4.Top = frmPipedata.Label5.Top - frmPipedata.Label4.Height - 8
            frmPipedata.Label4.Text = "RTJ Ring No : " & ActiveDba(1, MainSizeAPI, 17)
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

End Module
