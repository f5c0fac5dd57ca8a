' Fills the header labels of frmPipedata for the flange row chosen by MainSize, in five variants
' that differ only in the type suffix and in which columns give flange weight (35 to 39), bolt-set
' weight (45 to 49) and stud length (40 to 44). Each variant also writes display text back into
' columns 60 to 62 of that same ActiveDba row, so anything reading those columns sees what the
' last header call produced. MainSize, Units, WeightFactor, DimFactor and the unit signs must
' already be set. Any exception jumps to the Catch, leaving labels set before the failure updated
' and later ones unchanged.
Partial Module Module1

    ''' <summary>
    ''' The Type 01 variant reads flange weight from column 35, bolt weight from column 45 and stud
    ''' length from column 40.
    ''' </summary>
    Sub Fldi1_Headers()
        Try
            ' The size text comes from column ListCol, and the fixed type suffix at the end is the
            ' only on-screen text that tells the five variants apart.
            frmPipedata.Label1.Text = DN + ActiveDba(1, MainSize, ListCol) + ListUnitsSign + NPS + " " + Title + " PN " + DinClass + " (Type 01)"
            ' Val gives 0 for a blank or non-numeric cell, and the result is rounded to two places
            ' before the test below. So blank, zero and tiny weights all show "N/A". For example,
            ' 0.004 times a factor of 1 rounds to 0 and becomes "0".
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 35)) * WeightFactor), 2)
            If TempString = "0" Then
                TempString = "N/A"
            End If
            frmPipedata.Label2.Text = "Flange Wt =  " + TempString + " " + WeightSign
            ' Unlike the flange weight, the bolt weight has no "N/A" case, so a blank cell shows
            ' as "0".
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 45)) * WeightFactor), 2)
            frmPipedata.Label3.Text = "S/Bolts and Nuts =  " + TempString + " " + WeightSign
            ActiveDba(1, MainSize, 62) = ActiveDba(1, MainSize, 5)
            If Units = "Imperial" Then
                ' The inch value goes into column 62, so column 5 keeps millimetres and a second
                ' call does not divide again. For example, 22 becomes 22 / 25.4 = 0.866, stored as
                ' "0.87". A non-numeric cell makes this implicit string-to-number conversion
                ' throw, which jumps to the Catch.
                ActiveDba(1, MainSize, 62) = Math.Round(ActiveDba(1, MainSize, 62) / 25.4, 2)
            End If
            ' Columns 60 and 61 hold the display text for hole count and hole diameter. They are
            ' rebuilt on every call from columns 6 and 62.
            ActiveDba(1, MainSize, 60) = ActiveDba(1, MainSize, 6) + " Holes"
            ActiveDba(1, MainSize, 61) = ActiveDba(1, MainSize, 62) + Inchsign + " Dia"
            ' Label6 is placed so its bottom sits 8 pixels above the status strip. This is
            ' recomputed on each call, so it follows the current form size.
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            ' Multiplying by 100, rounding and dividing by 100 keeps two decimals. With a
            ' DimFactor of 25.4, a length of 140 gives 5.5118, then 551.18, then 551, then 5.51.
            ' Math.Round with one argument rounds halves to even, so 250.5 becomes 250, not 251.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 40)) / DimFactor) * 100) / 100
            ' Column 7 is printed straight after "M" without conversion, while the length beside
            ' it is divided by DimFactor.
            frmPipedata.Label6.Text = "StudBolt Size : M" + ActiveDba(1, MainSize, 7) + " x " + TempString + Inchsign + " Long"
            ' Labels 4 and 5 are cleared so that text left there by another view does not stay
            ' under these headers.
            frmPipedata.Label5.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            ' Label7 takes half the strip width and is right-aligned with an 8-pixel margin. With
            ' Left 0 and Width 800, it gets Width 400 and Left 392. An odd width such as 801 gives
            ' 400.5, which the conversion to an integer rounds to 400.
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' ActiveTab is copied into ActiveSub before ErrorCatch runs, so that ActiveSub holds
            ' the tab that was active when the header failed.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' The Type 05 variant follows the same steps as Fldi1_Headers, using columns 36 (flange
    ''' weight), 46 (bolts) and 41 (stud length).
    ''' </summary>
    Sub Fldi2_Headers()
        Try
            frmPipedata.Label1.Text = DN + ActiveDba(1, MainSize, ListCol) + ListUnitsSign + NPS + " " + Title + " PN " + DinClass + " (Type 05)"
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 36)) * WeightFactor), 2)
            If TempString = "0" Then
                TempString = "N/A"
            End If
            frmPipedata.Label2.Text = "Flange Wt =  " + TempString + " " + WeightSign
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 46)) * WeightFactor), 2)
            frmPipedata.Label3.Text = "S/Bolts and Nuts =  " + TempString + " " + WeightSign
            ' Column 62 is reset from column 5 here as well, so switching between variants for the
            ' same size never stacks conversions.
            ActiveDba(1, MainSize, 62) = ActiveDba(1, MainSize, 5)
            If Units = "Imperial" Then
                ActiveDba(1, MainSize, 62) = Math.Round(ActiveDba(1, MainSize, 62) / 25.4, 2)
            End If
            ActiveDba(1, MainSize, 60) = ActiveDba(1, MainSize, 6) + " Holes"
            ActiveDba(1, MainSize, 61) = ActiveDba(1, MainSize, 62) + Inchsign + " Dia"
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            ' Stud length for this variant comes from column 41. Like the other variants, it shows
            ' a blank cell as 0 rather than "N/A".
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 41)) / DimFactor) * 100) / 100
            frmPipedata.Label6.Text = "StudBolt Size : M" + ActiveDba(1, MainSize, 7) + " x " + TempString + Inchsign + " Long"
            frmPipedata.Label5.Text = ""
            frmPipedata.Label4.Text = ""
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
    ''' The Type 11 variant uses columns 37, 47 and 42, and is otherwise identical to the other
    ''' four.
    ''' </summary>
    Sub Fldi3_Headers()
        Try
            frmPipedata.Label1.Text = DN + ActiveDba(1, MainSize, ListCol) + ListUnitsSign + NPS + " " + Title + " PN " + DinClass + " (Type 11)"
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 37)) * WeightFactor), 2)
            If TempString = "0" Then
                TempString = "N/A"
            End If
            frmPipedata.Label2.Text = "Flange Wt =  " + TempString + " " + WeightSign
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 47)) * WeightFactor), 2)
            frmPipedata.Label3.Text = "S/Bolts and Nuts =  " + TempString + " " + WeightSign
            ActiveDba(1, MainSize, 62) = ActiveDba(1, MainSize, 5)
            If Units = "Imperial" Then
                ActiveDba(1, MainSize, 62) = Math.Round(ActiveDba(1, MainSize, 62) / 25.4, 2)
            End If
            ActiveDba(1, MainSize, 60) = ActiveDba(1, MainSize, 6) + " Holes"
            ' Column 61 takes whatever column 62 holds after the optional conversion, so the unit
            ' sign and the number agree only when Inchsign matches Units.
            ActiveDba(1, MainSize, 61) = ActiveDba(1, MainSize, 62) + Inchsign + " Dia"
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 42)) / DimFactor) * 100) / 100
            frmPipedata.Label6.Text = "StudBolt Size : M" + ActiveDba(1, MainSize, 7) + " x " + TempString + Inchsign + " Long"
            frmPipedata.Label5.Text = ""
            frmPipedata.Label4.Text = ""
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
    ''' The Type 12 variant uses columns 38, 48 and 43.
    ''' </summary>
    Sub Fldi4_Headers()
        Try
            frmPipedata.Label1.Text = DN + ActiveDba(1, MainSize, ListCol) + ListUnitsSign + NPS + " " + Title + " PN " + DinClass + " (Type 12)"
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 38)) * WeightFactor), 2)
            If TempString = "0" Then
                TempString = "N/A"
            End If
            frmPipedata.Label2.Text = "Flange Wt =  " + TempString + " " + WeightSign
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 48)) * WeightFactor), 2)
            frmPipedata.Label3.Text = "S/Bolts and Nuts =  " + TempString + " " + WeightSign
            ActiveDba(1, MainSize, 62) = ActiveDba(1, MainSize, 5)
            If Units = "Imperial" Then
                ActiveDba(1, MainSize, 62) = Math.Round(ActiveDba(1, MainSize, 62) / 25.4, 2)
            End If
            ActiveDba(1, MainSize, 60) = ActiveDba(1, MainSize, 6) + " Holes"
            ActiveDba(1, MainSize, 61) = ActiveDba(1, MainSize, 62) + Inchsign + " Dia"
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            ' The stud length is rounded by hand to two decimals, while the weights above use
            ' Math.Round with two digits. Both give two decimals but follow separate code paths.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 43)) / DimFactor) * 100) / 100
            frmPipedata.Label6.Text = "StudBolt Size : M" + ActiveDba(1, MainSize, 7) + " x " + TempString + Inchsign + " Long"
            frmPipedata.Label5.Text = ""
            frmPipedata.Label4.Text = ""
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
    ''' The Type 13 variant uses columns 39, 49 and 44, the last column in each range of five.
    ''' </summary>
    Sub Fldi5_Headers()
        Try
            frmPipedata.Label1.Text = DN + ActiveDba(1, MainSize, ListCol) + ListUnitsSign + NPS + " " + Title + " PN " + DinClass + " (Type 13)"
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 39)) * WeightFactor), 2)
            If TempString = "0" Then
                TempString = "N/A"
            End If
            frmPipedata.Label2.Text = "Flange Wt =  " + TempString + " " + WeightSign
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 49)) * WeightFactor), 2)
            frmPipedata.Label3.Text = "S/Bolts and Nuts =  " + TempString + " " + WeightSign
            ActiveDba(1, MainSize, 62) = ActiveDba(1, MainSize, 5)
            If Units = "Imperial" Then
                ActiveDba(1, MainSize, 62) = Math.Round(ActiveDba(1, MainSize, 62) / 25.4, 2)
            End If
            ActiveDba(1, MainSize, 60) = ActiveDba(1, MainSize, 6) + " Holes"
            ' The implicit string conversions in this and the earlier assignments throw if a cell
            ' cannot be read as a number. Control then jumps to the Catch, and the labels below
            ' keep their earlier values.
            ActiveDba(1, MainSize, 61) = ActiveDba(1, MainSize, 62) + Inchsign + " Dia"
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 44)) / DimFactor) * 100) / 100
            frmPipedata.Label6.Text = "StudBolt Size : M" + ActiveDba(1, MainSize, 7) + " x " + TempString + Inchsign + " Long"
            frmPipedata.Label5.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' As in every variant, the error path changes no labels and reports through ErrorCatch
            ' only after ActiveSub is set.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
