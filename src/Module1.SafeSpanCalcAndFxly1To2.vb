' Works out a safe support span for the pipe size selected in the loaded table and writes rounded
' span values back into that row, and it also prepares two flexibility screens. Calc_Safe_Span
' picks material constants, reads the outside diameter and wall from columns 3 and 4, then runs
' the insulation, pipe weight, water weight and inertia helpers. It takes the smaller of a
' stress-based span and a deflection-based span into Ans3. Span2_Headers turns Ans3 into columns 7
' to 14. Every intermediate result travels through module-level fields, so the helpers must run in
' the order Calc_Safe_Span calls them.
Imports Microsoft.VisualBasic.ControlChars

Module Module1

    Public AnyInt2
    Public Material, TempSign As String
    Public AmbTemp, DesTemp As Single
    Public LimitedBy As String
    Public DefMax
    Public e As Single
    Public Total_Wt_Mtr
    Public InsulationDensity, OD1, OD2, Area, Volume As Single
    Public Insul_Wt_Mtr
    Public I, Kg_Per_WtrMtr, Kg_Per_Mtr, vol
    Public YoungsModulus_Imperial, LimitingStress_Imperial, Density_Imperial
    Public YoungsModulus, LimitingStress, Density

    Public FullorEmpty, Ans1, Ans2, Ans3 As String
    ''' <summary>
    ''' Index into InsThkMenuItem that selects the insulation thickness used by CalcInsulWt.
    ''' </summary>
    Public InsThkIndex As Integer
    Public xx


    ''' <summary>
    ''' Fills the label headers and overwrites columns 7 to 14 of the selected row with spans scaled
    ''' from Ans3.
    ''' </summary>
    Sub Span2_Headers()

        'Label windows
        frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & "  Sch-" & Sch & " " & Title 'Change the header
        ' Column 7 is copied to TempString before the lines below overwrite it.
        TempString = ActiveDba(1, MainSize, 7)
        FormatDim()
        frmPipedata.Label2.Text = ""
        ' Must run first, because every column below is derived from the Ans3 it produces.
        Calc_Safe_Span()

        ' Int((x + 100) / 100) * 100 always moves up to the next multiple of 100, even from an
        ' exact multiple. For Ans3 = 3000, 3000 * 0.85 = 2550, then 2650 / 100 = 26.5, Int gives
        ' 26, and the result is 2600.
        ActiveDba(1, MainSize, 7) = Str(Int((Val(Ans3) * 0.85 + 100) / 100) * 100)
        ActiveDba(1, MainSize, 8) = Str(Int((Val(Ans3) * 0.85 + 100) / 100) * 100)
        ActiveDba(1, MainSize, 9) = Str(Int((Val(Ans3) * 0.75 + 100) / 100) * 100)
        ActiveDba(1, MainSize, 10) = Str(Int((Val(Ans3) * 0.64 + 100) / 100) * 100)
        ActiveDba(1, MainSize, 11) = Str(Int((Val(Ans3) * 0.9 + 100) / 100) * 100)
        ActiveDba(1, MainSize, 12) = Str(Int((Val(Ans3) * 0.7 + 100) / 100) * 100)
        ActiveDba(1, MainSize, 13) = Str(Int((Val(Ans3) * 0.4 + 100) / 100) * 100) & Inchsign & " Max"
        ' Column 14 comes from column 2 times 5, not from Ans3, with the same rounding up to the
        ' next 100.
        ActiveDba(1, MainSize, 14) = Str(Int((Val(ActiveDba(1, MainSize, 2)) * 5 + 100) / 100) * 100) & Inchsign & " Max" 'Changed this to be % of width

        'You will have to adjust the distances here as they are in m/m.

        If Units = "Imperial" Then
            ' Ans3 is a String, so the division converts it and stores the result back as text.
            ' The columns are then rebuilt in steps of 10 inches: 3000 mm is 118.11 in, times 0.85
            ' gives 100.39, and the result is 110.
            Ans3 = Ans3 / 25.4 'Convert to Inches
            ActiveDba(1, MainSize, 7) = Str(Int((Val(Ans3) * 0.85 + 10) / 10) * 10)
            ActiveDba(1, MainSize, 8) = Str(Int((Val(Ans3) * 0.85 + 10) / 10) * 10)
            ActiveDba(1, MainSize, 9) = Str(Int((Val(Ans3) * 0.75 + 10) / 10) * 10)
            ActiveDba(1, MainSize, 10) = Str(Int((Val(Ans3) * 0.64 + 10) / 10) * 10)
            ActiveDba(1, MainSize, 11) = Str(Int((Val(Ans3) * 0.9 + 10) / 10) * 10)
            ActiveDba(1, MainSize, 12) = Str(Int((Val(Ans3) * 0.7 + 10) / 10) * 10)
            ActiveDba(1, MainSize, 13) = Str(Int((Val(Ans3) * 0.4 + 10) / 10) * 10) & Inchsign & " Max"
            ' Val stops at the first character that is not part of a number, so Val("1/4") would
            ' give 1. The fraction strings are therefore mapped to decimals by hand, and whole
            ' sizes pass through unchanged.
            AnyInt2 = ActiveDba(1, MainSize, 1) 'Width in Inches
            If ActiveDba(1, MainSize, 1) = "1/4" Then AnyInt2 = 0.25
            If ActiveDba(1, MainSize, 1) = "3/8" Then AnyInt2 = 0.375
            If ActiveDba(1, MainSize, 1) = "1/2" Then AnyInt2 = 0.5
            If ActiveDba(1, MainSize, 1) = "3/4" Then AnyInt2 = 0.75
            If ActiveDba(1, MainSize, 1) = "1+1/4" Then AnyInt2 = 1.25
            If ActiveDba(1, MainSize, 1) = "1+1/2" Then AnyInt2 = 1.5
            If ActiveDba(1, MainSize, 1) = "2+1/2" Then AnyInt2 = 2.5
            If ActiveDba(1, MainSize, 1) = "3+1/2" Then AnyInt2 = 3.5
            ' Six times the nominal size, truncated to a whole number; for "1+1/4" this is 1.25 *
            ' 6 = 7.5, written as 7.
            ActiveDba(1, MainSize, 14) = Str(Int((Val(AnyInt2) * 6 + 0) / 1) * 1) & Inchsign & " Max" 'Changed this to be % of width
        End If

        frmPipedata.Label3.Text = ""
        frmPipedata.Label4.Text = ""
        frmPipedata.Label5.Text = ""
        frmPipedata.Label6.Text = "" 'leg comment
        frmPipedata.LinkLabel1.Visible = True
        ' Places the link 8 pixels above the status strip, offset by Label6's height.
        frmPipedata.LinkLabel1.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
        frmPipedata.LinkLabel1.Text = "Process Area Span parameters"
        frmPipedata.Label7.Text = ""
        frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
        frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
        ' Label7 takes the right half of the status strip, 8 pixels in from its right edge.
        frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

    End Sub

    ''' <summary>
    ''' Sets Ans1 to the stress-limited span and Ans2 to the deflection-limited span, then copies
    ''' the smaller, rounded to a whole number, into Ans3 and names the governing criterion in
    ''' LimitedBy.
    ''' </summary>
    Sub Calc_Safe_Span()
        Try
            ' If Material matches neither string, the constants keep whatever values an earlier
            ' call left.
            If Material = "Carbon Steel" Then
                YoungsModulus = 203395
                LimitingStress = 22 'Note that the allowable stress of this material is adjusted by a factor based on ambient temperature
                Density = 7850
                'For Imperial Units
                YoungsModulus_Imperial = 13169
                LimitingStress_Imperial = 1.4
                Density_Imperial = 490
            End If
            If Material = "Stainless Steel" Then 'https://www.azom.com/article.aspx?ArticleID=2180
                YoungsModulus = 195121 'Range = 190000 - 210000
                LimitingStress = 24 'Note that the allowable stress of this material is adjusted by a factor based on ambient temperature
                Density = 8000
                'For Imperial Units
                YoungsModulus_Imperial = 12633
                LimitingStress_Imperial = 1.6
                Density_Imperial = 499
            End If

            OD = Val(ActiveDba(1, MainSize, 3))
            ' Inside diameter is the outside diameter minus twice the wall; for an OD of 60.3 and
            ' a wall of 3.91 it is 52.48.
            ID = Val(ActiveDba(1, MainSize, 3)) - Val(ActiveDba(1, MainSize, 4)) * 2

            CalcInsulWt() 'Need to do this before the following as these calcs already include the Insul-WtMtr

            ClacWeightPerMtr_ForSafeSpan()
            ClacWeightPerMtrAndWtr_ForSafeSpan()
            ' These helpers read the OD, ID and Density fields, so they must follow the material
            ' selection and the two lines above.
            CalcMomentOfInertia_ForSafeSpan()

            ' If FullorEmpty is neither "Empty" nor "Full", Total_Wt_Mtr keeps its value from the
            ' previous call.
            If FullorEmpty = "Empty" Then
                Total_Wt_Mtr = Kg_Per_Mtr + Insul_Wt_Mtr
            End If
            If FullorEmpty = "Full" Then
                Total_Wt_Mtr = Kg_Per_Mtr + Kg_Per_WtrMtr + Insul_Wt_Mtr
            End If

            Rad = OD / 2

            xx = (LimitingStress / 10 * 10) * I / ((Total_Wt_Mtr / 1000) * (Rad))
            'I = in mm ^4
            'Total_wt_mtr = in kg/m3
            'Rad = in mm
            AnyInt = xx ^ 0.5
            Ans1 = Str(AnyInt)
            'Ans1 is based on Code value of Allowable Limiting Stress 

            'Start of code from
            'https://www.themanufacturer.com/articles/calculating-piping-span-based-on-deflection-and-stress/

            e = YoungsModulus * 0.1019716212978
            'e = Youngs Modulus in kg/mm2

            DefMax = 8
            ' The allowed deflection rises from 8 to 13 for outside diameters above 65.
            If OD > 65 Then DefMax = 13
            ' The span to the fourth power is DefMax * 1920 * e * I / (19 * weight per mm), and
            ' the next line takes the fourth root.
            xx = (((DefMax * 1920 * e) * I) / ((19 * Total_Wt_Mtr) / 1000))
            Ans2 = (xx) ^ (0.25)
            'Ans2 is based on Allowable Limiting Deflection criteria of "user" (ie. 8mm per mtr)
            'End of code from
            'https://www.themanufacturer.com/articles/calculating-piping-span-based-on-deflection-and-stress/


            If Val(Ans2) < Val(Ans1) Then
                Ans3 = Str(Math.Round(Val(Ans2) * 100 / 100))
                LimitedBy = "Deflection"
            Else
                Ans3 = Str(Math.Round(Val(Ans1) * 100 / 100))
                LimitedBy = "Stress"
            End If

        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Sets Insul_Wt_Mtr to the weight per metre of an insulation annulus around the pipe outside
    ''' diameter.
    ''' </summary>
    Sub CalcInsulWt()
        Try
            'Units = metres
            'Density = kg/m3
            'mass = density multiplied by the volume
            InsulationDensity = 0.000000145
            'Get Insulation Thickness from List.

            OD1 = Val(ActiveDba(1, MainSize, 3))

            AnyInt = Val(InsThkMenuItem(Val(InsThkIndex))) * 2

            ' The outer diameter adds twice the chosen thickness, scaled by DimFactor; a zero
            ' thickness makes OD2 equal OD1 and the insulation weight zero.
            OD2 = Val(ActiveDba(1, MainSize, 3)) + (Val(InsThkMenuItem(Val(InsThkIndex))) * 2) * DimFactor 'Becomes the thickness of insulation
            Area = (((3.1416 * OD2 ^ 2) / 4) - ((3.1416 * OD1 ^ 2) / 4))
            ' With diameters in mm, the annulus area times 1000 mm is the volume of one metre of
            ' length in mm^3.
            Volume = Area * 1000 'cubic m's
            Insul_Wt_Mtr = Volume * InsulationDensity 'kg/m
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    Sub ClacWeightPerMtr_ForSafeSpan()
        Try
            ' Wall cross-section times 1000 gives mm^3 per metre; multiplying by a density in
            ' kg/m^3 and dividing by 1e9 gives kg per metre.
            vol = (((3.1415927 * OD ^ 2) / 4) - ((3.1415927 * ID ^ 2) / 4)) * 1000
            Kg_Per_Mtr = (vol * Density) / 1000000000 'Changed to kg m/3
            ' Rounds the weight to two decimals.
            Kg_Per_Mtr = Math.Round((Kg_Per_Mtr * 100)) / 100
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    Sub ClacWeightPerMtrAndWtr_ForSafeSpan()

        Try
            ' The bore area in mm^2 divided by 1000 is litres per metre, and 1.024 kg per litre
            ' turns that into water weight.
            Kg_Per_WtrMtr = (((3.1415927 * ID ^ 2) / 4) / 1000) * 1.024
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    Sub CalcMomentOfInertia_ForSafeSpan()
        Try
            ' 0.0491 approximates pi / 64, giving the hollow-circle moment of inertia in the units
            ' of OD and ID.
            I = 0.0491 * (OD ^ 4 - ID ^ 4)
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Configures the pipe table, loads it, keeps MainSize within the loaded row count, labels the
    ''' buttons, and builds the headers only when the size cell holds data.
    ''' </summary>
    Sub Fxly1()
        Try
            SubTab = "Fxly1a"
            TabbCount = 1
            TabbQty = 1
            MinMainSize = 3
            DataBaseName1 = "PipeSTD"
            DataFolder1 = "Pipe"
            Sensor1 = 4
            LoadDataBase1()
            ' A stored size beyond the loaded rows is clamped to the last row, and the setting is
            ' saved before refreshing.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Material"
            frmPipedata.Btn3.ToolTipText = "Ambient Temperature"
            frmPipedata.Btn4.ToolTipText = "Design Temperature"
            frmPipedata.Btn5.ToolTipText = "Distance To Anchor"
            DesigBtns()

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeSchedule()
                Exit Sub
                'Checks to see if there is anything to process.
                'If cell is empty or N/A then bail out
            End If


            Fxly1_Headers()
            GotoForm()

        Catch : ActiveSub = ActiveTab : ErrorCatch() : End Try
    End Sub

    ''' <summary>
    ''' Identical to Fxly1 except for SubTab, the fifth tooltip and the header routine it calls.
    ''' </summary>
    Sub Fxly2()
        Try
            SubTab = "Fxly2a"
            TabbCount = 1
            TabbQty = 1
            MinMainSize = 3
            DataBaseName1 = "PipeSTD"
            DataFolder1 = "Pipe"
            Sensor1 = 4
            LoadDataBase1()
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Material"
            frmPipedata.Btn3.ToolTipText = "Ambient Temperature"
            frmPipedata.Btn4.ToolTipText = "Design Temperature"
            frmPipedata.Btn5.ToolTipText = "Distance Between Anchors"
            DesigBtns()

            ' An empty or "N/A" cell in column 4 shows the size error and skips the headers and
            ' the form.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeSchedule()
                Exit Sub
            End If


            Fxly2_Headers()
            GotoForm()

        Catch : ActiveSub = ActiveTab : ErrorCatch() : End Try
    End Sub

    ''' <summary>
    ''' Column 14 takes Length, column 16 takes Ans1 and column 17 takes Ans2, each as it stands
    ''' after Calc_Leg runs.
    ''' </summary>
    Sub Fxly1_Headers()

        'Label windows
        frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Material
        ' Chr(176) is the degree sign in the default Windows code page.
        frmPipedata.Label2.Text = "Ambient Temp: " & AmbTemp & Chr(176) & TempSign
        frmPipedata.Label3.Text = "Design Temp: " & DesTemp & Chr(176) & TempSign
        Calc_Leg()
        ActiveDba(1, MainSize, 14) = Length
        ActiveDba(1, MainSize, 16) = Int(Ans1)
        ' Ans2 is rounded to two decimals here, while Fxly2_Headers writes it as it stands.
        ActiveDba(1, MainSize, 17) = Math.Round(Val(Ans2), 2)
        ActiveDba(1, MainSize, 18) = "Anchor"
        ActiveDba(1, MainSize, 19) = "First Guide"
        ActiveDba(1, MainSize, 20) = "Dim A"
        frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
        frmPipedata.Label6.Text = "Calculates required distance to first guide"
        frmPipedata.Label7.Text = ActivitySpecLong
        frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
        frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
        frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

    End Sub

    ''' <summary>
    ''' Same layout as Fxly1_Headers, but it calls Calc_LoopLeg before the row is filled.
    ''' </summary>
    Sub Fxly2_Headers()
        'Label windows
        frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Material
        frmPipedata.Label2.Text = "Ambient Temp: " & AmbTemp & Chr(176) & TempSign
        frmPipedata.Label3.Text = "Design Temp: " & DesTemp & Chr(176) & TempSign
        Calc_LoopLeg()
        ActiveDba(1, MainSize, 14) = Length
        ActiveDba(1, MainSize, 16) = Int(Ans1)
        ActiveDba(1, MainSize, 17) = Ans2
        ActiveDba(1, MainSize, 15) = "Anchor"
        ActiveDba(1, MainSize, 19) = "First Guide"
        ActiveDba(1, MainSize, 20) = "Dim A"
        frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
        frmPipedata.Label6.Text = "Calculates required loop size"
        frmPipedata.Label7.Text = ActivitySpecLong
        frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
        frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
        frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
    End Sub


End Module
