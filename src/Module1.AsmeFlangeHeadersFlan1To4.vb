''' <summary>
''' Fills the pipe data form's header labels for the flange size selected by MainSize, reading each
''' value from row MainSize of the shared ActiveDba tables. Flan1_Headers works out the flange
''' weight from its dimensions, Flan3_Headers reads it from column 29, and Flan2_Headers and
''' Flan4_Headers read it from column 28; all four then show the bolt data and stack the bottom
''' labels in the same way. Callers must set MainSize, Face, FaceIndex and ASMEClass before calling.
''' Any exception sets ActiveSub to ActiveTab and goes to ErrorCatch, so a failed step leaves the
''' labels partly updated.
''' </summary>
Module Module1

    ''' <summary>
    ''' Column offset for the facing: it is added to 39 for the stud bolt and nut weight and to 22
    ''' for the stud length, so each facing reads its own column.
    ''' </summary>
    Public FaceIndex As Integer

    ''' <summary>
    ''' In Flan1_Headers this holds the disc weight, then the summed total, and at the end the
    ''' rounded text shown in Label2.
    ''' </summary>
    Public Flange_wt As String
    ''' <summary>
    ''' Untyped piece weights that only Flan1_Headers fills and then adds into Flange_wt.
    ''' </summary>
    Public Flange_Parell
    Public Flange_Triangle
    Public Flange_Holes_wt
    ''' <summary>
    ''' Flange dimensions copied from the table rows by Flan1_Headers; the weight formulas divide
    ''' volumes by 1e9 and multiply by 7850, so millimetre inputs give kilograms at a density of
    ''' 7850 kg per cubic metre.
    ''' </summary>
    Public Flg_OD
    Public Flg_Thk
    Public Flg_Bore
    Public Flg_hub_len
    Public Flg_hub_max_dia
    Public Flg_Stub_OD
    Public Flg_hole_dia
    Public Flg_hole_qty
    ''' <summary>
    ''' All three are String; Face is compared with "RTJ" to choose the ring-joint lines, and
    ''' TempTab is the tab that DropSubTab restores.
    ''' </summary>
    Public ASMEClass, TempTab, Face As String

    ''' <summary>
    ''' TempTab must already hold the parent tab, or ActiveTab is set to whatever TempTab last held.
    ''' </summary>
    Public Sub DropSubTab() 'THIS SUB DROPS FROM CURRENT LOADED SERVICE TO PARENT
        Try
            ActiveTab = TempTab

        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()

        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other header subs, this one builds the flange weight from the geometry and adds
    ''' the schedule to the title.
    ''' </summary>
    Public Sub Flan1_Headers()
        Try
            frmPipeData.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face & " Sch-" & Sch
            ' Most dimensions come from table 3 of the row, but the bore comes from table 4,
            ' column 6.
            Flg_OD = Val(ActiveDba(3, MainSize, 3))
            Flg_Thk = Val(ActiveDba(3, MainSize, 4))
            Flg_Bore = Val(ActiveDba(4, MainSize, 6))
            ' Hub length is the overall length in column 9 minus the disc thickness, for example
            ' 100 - 30 = 70.
            Flg_hub_len = Val(ActiveDba(3, MainSize, 9)) - Val(ActiveDba(3, MainSize, 4))
            Flg_hub_max_dia = Val(ActiveDba(3, MainSize, 5))
            Flg_Stub_OD = Val(ActiveDba(3, MainSize, 6))
            Flg_hole_dia = Val(ActiveDba(3, MainSize, 30))
            Flg_hole_qty = Val(ActiveDba(3, MainSize, 20))

            ' Disc ring volume is pi/4 x (OD² - Bore²) x Thk, using 3.14 for pi; for OD 200, bore
            ' 100 and thickness 20 this gives 628000 - 157000 = 471000 mm³, and 0.000471 x 7850 is
            ' about 3.70.
            Flange_wt = (((((((3.14 * Flg_OD ^ 2) / 4) * Flg_Thk) - (((3.14 * Flg_Bore ^ 2) / 4) * Flg_Thk))) / 1000000000) * 7850)

            ' Straight part of the hub: a tube from the stub OD down to the bore, as long as the
            ' hub.
            Flange_Parell = (((((((3.14 * Flg_Stub_OD ^ 2) / 4) * Flg_hub_len) - (((3.14 * Flg_Bore ^ 2) / 4) * Flg_hub_len))) / 1000000000) * 7850)

            ' The taper from hub max diameter down to stub OD is taken as half of the full annulus
            ' over the hub length, so it counts as a triangle in section.
            Flange_Triangle = (((((((3.14 * Flg_hub_max_dia ^ 2) / 4) * Flg_hub_len) - (((3.14 * Flg_Stub_OD ^ 2) / 4) * Flg_hub_len))) / 1000000000) * 7850) / 2

            Flange_Holes_wt = (((((((3.14 * Flg_hole_dia ^ 2) / 4) * Flg_Thk) * Flg_hole_qty)) / 1000000000) * 7850)

            Flange_wt = Flange_wt + Flange_Parell + Flange_Triangle - Flange_Holes_wt

            ' WeightFactor scales the result to the display units before rounding to two decimals.
            Flange_wt = CStr(Math.Round(Flange_wt * WeightFactor, 2))

            ' Writes display text back into the shared row: column 48 gets the hole count from
            ' column 20 plus " Holes", and column 49 gets the diameter from column 25 with an inch
            ' mark.
            ActiveDba(1, MainSize, 48) = ActiveDba(1, MainSize, 20) + " Holes"
            ActiveDba(1, MainSize, 49) = ActiveDba(1, MainSize, 25) + Chr(34) + " Dia"

            frmPipeData.Label2.Text = "Flange Wt =  " & Flange_wt & " " & WeightSign
            ' With FaceIndex 1 this reads column 40.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 39 + FaceIndex)) * WeightFactor, 2)
            frmPipeData.Label3.Text = "S/Bolts and Nuts =  " & TempString & " " & WeightSign

            ' Labels are stacked upward from the status strip with an 8-pixel gap, and each one
            ' uses the Top of the label below it, so Label6, Label5 and Label4 must be placed in
            ' that order.
            frmPipeData.Label6.Top = frmPipeData.StatusStrip1.Top - frmPipeData.Label6.Height - 8

            frmPipeData.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSize, 21) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 26) & ")  x " & ActiveDba(1, MainSize, 22 + FaceIndex) & Inchsign & " Long"

            ' Clearing first stops ring-joint text from an earlier RTJ call from staying on screen
            ' when another face is chosen.
            If Face <> "RTJ" Then
                frmPipeData.Label5.Text = ""
            End If

            frmPipeData.Label5.Top = frmPipeData.Label6.Top - frmPipeData.Label5.Height - 8
            If Face = "RTJ" Then
                frmPipeData.Label5.Text = "RTJ Distance Between Flgs : " & ActiveDba(1, MainSize, 16) & Inchsign
            End If

            If Face <> "RTJ" Then
                frmPipeData.Label4.Text = ""
            End If

            frmPipeData.Label4.Top = frmPipeData.Label5.Top - frmPipeData.Label4.Height - 8
            If Face = "RTJ" Then
                frmPipeData.Label4.Text = "RTJ Ring No : " & ActiveDba(1, MainSize, 15)
            End If

            ' Label7 takes the right half of the status strip width with an 8-pixel right margin,
            ' on the same row as Label6.
            frmPipeData.Label7.Text = ActivitySpecLong
            frmPipeData.Label7.Top = frmPipeData.StatusStrip1.Top - frmPipeData.Label7.Height - 8
            frmPipeData.Label7.Width = frmPipeData.StatusStrip1.Width / 2
            frmPipeData.Label7.Left = frmPipeData.StatusStrip1.Left + frmPipeData.StatusStrip1.Width - frmPipeData.Label7.Width - 8

        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Same layout as Flan1_Headers, but the flange weight is read from column 28 and the title has
    ''' no schedule.
    ''' </summary>
    Public Sub Flan2_Headers()
        Try
            frmPipeData.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face

            ActiveDba(1, MainSize, 48) = ActiveDba(1, MainSize, 20) + " Holes"
            ActiveDba(1, MainSize, 49) = ActiveDba(1, MainSize, 25) + Chr(34) + " Dia"

            TempString = Math.Round(Val(ActiveDba(1, MainSize, 28)) * WeightFactor, 2)
            frmPipeData.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 39 + FaceIndex)) * WeightFactor, 2)
            frmPipeData.Label3.Text = "S/Bolts and Nuts =  " & TempString & " " & WeightSign

            frmPipeData.Label6.Top = frmPipeData.StatusStrip1.Top - frmPipeData.Label6.Height - 8
            frmPipeData.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSize, 21) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 26) & ")  x " & ActiveDba(1, MainSize, 22 + FaceIndex) & Inchsign & " Long"

            If Face <> "RTJ" Then
                frmPipeData.Label5.Text = ""
            End If
            frmPipeData.Label5.Top = frmPipeData.Label6.Top - frmPipeData.Label5.Height - 8
            If Face = "RTJ" Then
                frmPipeData.Label5.Text = "RTJ Distance Between Flgs : " & ActiveDba(1, MainSize, 16) & Inchsign
            End If

            If Face <> "RTJ" Then
                frmPipeData.Label4.Text = ""
            End If
            frmPipeData.Label4.Top = frmPipeData.Label5.Top - frmPipeData.Label4.Height - 8
            If Face = "RTJ" Then
                frmPipeData.Label4.Text = "RTJ Ring No : " & ActiveDba(1, MainSize, 15)
            End If

            frmPipeData.Label7.Text = ActivitySpecLong
            frmPipeData.Label7.Top = frmPipeData.StatusStrip1.Top - frmPipeData.Label7.Height - 8
            frmPipeData.Label7.Width = frmPipeData.StatusStrip1.Width / 2
            frmPipeData.Label7.Left = frmPipeData.StatusStrip1.Left + frmPipeData.StatusStrip1.Width - frmPipeData.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Same as Flan2_Headers except that the flange weight comes from column 29.
    ''' </summary>
    Public Sub Flan3_Headers()
        Try
            frmPipeData.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face

            ActiveDba(1, MainSize, 48) = ActiveDba(1, MainSize, 20) + " Holes"
            ActiveDba(1, MainSize, 49) = ActiveDba(1, MainSize, 25) + Chr(34) + " Dia"

            TempString = Math.Round(Val(ActiveDba(1, MainSize, 29)) * WeightFactor, 2)
            frmPipeData.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 39 + FaceIndex)) * WeightFactor, 2)
            frmPipeData.Label3.Text = "S/Bolts and Nuts =  " & TempString & " " & WeightSign

            frmPipeData.Label6.Top = frmPipeData.StatusStrip1.Top - frmPipeData.Label6.Height - 8
            frmPipeData.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSize, 21) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 26) & ")  x " & ActiveDba(1, MainSize, 22 + FaceIndex) & Inchsign & " Long"

            If Face <> "RTJ" Then
                frmPipeData.Label5.Text = ""
            End If
            frmPipeData.Label5.Top = frmPipeData.Label6.Top - frmPipeData.Label5.Height - 8
            If Face = "RTJ" Then
                frmPipeData.Label5.Text = "RTJ Distance Between Flgs : " & ActiveDba(1, MainSize, 16) & Inchsign
            End If

            If Face <> "RTJ" Then
                frmPipeData.Label4.Text = ""
            End If
            frmPipeData.Label4.Top = frmPipeData.Label5.Top - frmPipeData.Label4.Height - 8
            If Face = "RTJ" Then
                frmPipeData.Label4.Text = "RTJ Ring No : " & ActiveDba(1, MainSize, 15)
            End If

            frmPipeData.Label7.Text = ActivitySpecLong
            frmPipeData.Label7.Top = frmPipeData.StatusStrip1.Top - frmPipeData.Label7.Height - 8
            frmPipeData.Label7.Width = frmPipeData.StatusStrip1.Width / 2
            frmPipeData.Label7.Left = frmPipeData.StatusStrip1.Left + frmPipeData.StatusStrip1.Width - frmPipeData.Label7.Width - 8

        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Rounds the shared TempString in place to two decimals; Val turns text that is not a number
    ''' into 0, so such input becomes "0".
    ''' </summary>
    Public Sub FormatDim()
        Try
            TempString = Math.Round(Val(TempString), 2)
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
    ''' <summary>
    ''' Math.Round rounds half to even here, so "2.5" becomes 2 and "3.5" becomes 4.
    ''' </summary>
    Public Sub FormatDim_Zero_Dec_Places()
        Try
            TempString = Math.Round(Val(TempString), 0)
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as Flan2_Headers, including the weight from column 28.
    ''' </summary>
    Public Sub Flan4_Headers()
        Try
            frmPipeData.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face

            ActiveDba(1, MainSize, 48) = ActiveDba(1, MainSize, 20) + " Holes"
            ActiveDba(1, MainSize, 49) = ActiveDba(1, MainSize, 25) + Chr(34) + " Dia"

            TempString = Math.Round(Val(ActiveDba(1, MainSize, 28)) * WeightFactor, 2)
            frmPipeData.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 39 + FaceIndex)) * WeightFactor, 2)
            frmPipeData.Label3.Text = "S/Bolts and Nuts =  " & TempString & " " & WeightSign

            frmPipeData.Label6.Top = frmPipeData.StatusStrip1.Top - frmPipeData.Label6.Height - 8
            frmPipeData.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSize, 21) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 26) & ")  x " & ActiveDba(1, MainSize, 22 + FaceIndex) & Inchsign & " Long"

            If Face <> "RTJ" Then
                frmPipeData.Label5.Text = ""
            End If
            frmPipeData.Label5.Top = frmPipeData.Label6.Top - frmPipeData.Label5.Height - 8
            If Face = "RTJ" Then
                frmPipeData.Label5.Text = "RTJ Distance Between Flgs : " & ActiveDba(1, MainSize, 16) & Inchsign
            End If

            If Face <> "RTJ" Then
                frmPipeData.Label4.Text = ""
            End If
            frmPipeData.Label4.Top = frmPipeData.Label5.Top - frmPipeData.Label4.Height - 8
            If Face = "RTJ" Then
                frmPipeData.Label4.Text = "RTJ Ring No : " & ActiveDba(1, MainSize, 15)
            End If

            frmPipeData.Label7.Text = ActivitySpecLong
            frmPipeData.Label7.Top = frmPipeData.StatusStrip1.Top - frmPipeData.Label7.Height - 8
            frmPipeData.Label7.Width = frmPipeData.StatusStrip1.Width / 2
            frmPipeData.Label7.Left = frmPipeData.StatusStrip1.Left + frmPipeData.StatusStrip1.Width - frmPipeData.Label7.Width - 8

        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

End Module
