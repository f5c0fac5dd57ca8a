' Works out thermal-expansion leg and loop figures and a required pipe wall thickness, then picks
' the first pipe schedule whose wall exceeds it. Every routine reads and writes shared module
' variables such as TempSign, Units, Material, MainSize and ActiveDba instead of passing
' arguments. Pwal1 loads the pipe table, then Pwal1_Headers runs PwalCalculate, which loads a
' temperature/stress chart through LoadPwalTempPressChart. FindNearestSchedule needs PwalThick3
' from that calculation, and fills schedule names with DesigiSpecs before loading each schedule
' file through LoadPipingFile. The DesigTempPress1_ routines fill Ptem_Temp/Ptem_Press with eleven
' fixed points.
Imports System.Math
Imports System.IO

Partial Module Module1

    ''' <summary>
    ''' Converts to Celsius and millimetres, then leaves the leg figure in Ans1 and the expansion in
    ''' Ans2, both in the user's units.
    ''' </summary>
    Sub Calc_Leg()
        If TempSign = "F" Then
            ' Fahrenheit to Celsius, e.g. 212 becomes (212-32)/1.8 = 100.
            CalcDestemp = (DesTemp - 32) / 1.8
            CalcAmbTemp = (AmbTemp - 32) / 1.8
        Else
            CalcDestemp = DesTemp
            CalcAmbTemp = AmbTemp
        End If
        If Units = "Imperial" Then
            CalcLength = Length * 25.4
        Else
            CalcLength = Length
        End If
        ' Only these two material strings set Konstant and ExpnFactor; any other material keeps
        ' the values left by an earlier call.
        If Material = "Carbon Steel" Then
            Konstant = 1.25
            ExpnFactor = 1
        End If
        If Material = "Stainless Steel" Then
            Konstant = 1.4
            ExpnFactor = 1.4
        End If
        ' Column 3 of the selected size row, divided by 25.4, so 114.3 gives 4.5.
        OD = Val(ActiveDba(1, MainSize, 3)) / 25.4
        ' Example for carbon steel: OD 4.5, a 100 degree difference and 10000 mm gives
        ' 4.5*100*10000 = 4,500,000, whose square root is 2121.3, times 1.25 = 2651.7.
        Ans1 = Konstant * ((OD * Abs(CalcDestemp - CalcAmbTemp) * CalcLength)) ^ 0.5
        ' 0.012 per metre per degree times length in metres: 100 degrees over 10 m gives 12, or
        ' 16.8 for stainless. Abs keeps the result positive when the design temperature is below
        ' ambient.
        Ans2 = Abs((0.012 * (CalcDestemp - CalcAmbTemp) * (CalcLength / 1000)) * ExpnFactor)
        ' Both results were worked in millimetres, so imperial users get them back in inches.
        If Units = "Imperial" Then
            Ans1 = Ans1 / 25.4
            Ans2 = Ans2 / 25.4
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Calc_Leg but with smaller constants and half the expansion.
    ''' </summary>
    Sub Calc_LoopLeg()
        If TempSign = "F" Then
            CalcDestemp = (DesTemp - 32) / 1.8
            CalcAmbTemp = (AmbTemp - 32) / 1.8
        Else
            CalcDestemp = DesTemp
            CalcAmbTemp = AmbTemp
        End If
        If Units = "Imperial" Then
            CalcLength = Length * 25.4
        Else
            CalcLength = Length
        End If
        If Material = "Carbon Steel" Then
            Konstant = 0.65
            ExpnFactor = 1
        End If
        If Material = "Stainless Steel" Then
            Konstant = 0.7
            ExpnFactor = 1.4
        End If
        OD = Val(ActiveDba(1, MainSize, 3)) / 25.4
        Ans1 = Konstant * ((OD * Abs(CalcDestemp - CalcAmbTemp) * CalcLength)) ^ 0.5
        ' Halved: the 12 from the Calc_Leg example becomes 6 here.
        Ans2 = Abs((0.012 * (CalcDestemp - CalcAmbTemp) * (CalcLength / 1000) / 2) * ExpnFactor)
        If Units = "Imperial" Then
            Ans1 = Ans1 / 25.4
            Ans2 = Ans2 / 25.4
        End If
    End Sub

    ''' <summary>
    ''' Sets which table and folder LoadDataBase1 reads and which column (Sensor1) must hold data
    ''' for the chosen size.
    ''' </summary>
    Sub Pwal1()
        Try
            SubTab = "Pwal1a"
            TabbCount = 1
            TabbQty = 1
            MinMainSize = 3
            DataBaseName1 = "PipeSTD"
            DataFolder1 = "Pipe"
            Sensor1 = 4
            LoadDataBase1()
            ' A size index past the loaded rows is clamped to the last row, saved and re-applied
            ' through Clicker.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Material"
            frmPipedata.Btn3.ToolTipText = "Design Pressure"
            frmPipedata.Btn4.ToolTipText = "Design Temperature"
            frmPipedata.Btn5.ToolTipText = "Corrosion Allowance"
            frmPipedata.Btn6.ToolTipText = "Mill Tolerance"
            DesigBtns()
            ' An empty or "N/A" cell for this size shows an error and exits before GotoForm.
            If ActiveDba(1, MainSize, Sensor1) = "" Or _
               ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeSchedule()
                Exit Sub
            Else
                Pwal1_Headers()
            End If
            GotoForm()
        Catch
            ' Records the current tab as the failing routine for ErrorCatch.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the thickness calculation and writes the formatted result into column 10 of the
    ''' selected size row.
    ''' </summary>
    Sub Pwal1_Headers()
        frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & _
                                NPS & " " & Title
        PwalCalculate()
        TempString = PwalThick3
        FormatDim()
        ActiveDba(1, MainSize, 10) = TempString & Inchsign
        frmPipedata.Label7.Text = ActivitySpecLong
        ' Places Label7 8 pixels above the status strip, half its width, right-aligned with an 8
        ' pixel margin.
        frmPipedata.Label7.Top = _
            frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
        frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
        frmPipedata.Label7.Left = _
            frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
    End Sub

    ''' <summary>
    ''' The chart lookup and formula work in Fahrenheit and psi, so metric inputs are converted
    ''' first.
    ''' </summary>
    Sub PwalCalculate()
        Try
            If TempSign = "C" Then
                CalcDestemp = DesTemp * 1.8 + 32
            Else
                CalcDestemp = DesTemp
            End If
            If Units = "Metric" Then
                ' Divides bar by 0.0689475728 bar per psi, so 10 bar becomes about 145 psi.
                DesignPressureForCalc = DesignPressure / 0.0689475728
            Else
                DesignPressureForCalc = DesignPressure
            End If
            LoadPwalTempPressChart()
            A = A
            ' Finds the first chart row from row 4 whose temperature reaches the design
            ' temperature and interpolates linearly from the row above. If no row reaches it,
            ' AllowableStress keeps its previous value.
            For row As Integer = 4 To TempPressQty Step 1
                A = TempPress(row, 1) 'Temperature
                If Val(TempPress(row, 1)) >= CalcDestemp Then 'Temperature
                    PressureRange = Val(TempPress(row, 2)) - Val(TempPress(row - 1, 2))
                    TempLowerToCurrent = CalcDestemp - Val(TempPress(row - 1, 1)) 'Temperature
                    TemperatureRange = Val(TempPress(row, 1)) - Val(TempPress(row - 1, 1)) 'Temperature
                    LowerPressure = Val(TempPress(row - 1, 2))
                    TemperaturePercent = (TempLowerToCurrent) / TemperatureRange
                    ' Example: rows 100/20 and 200/18 at 150 give range -2, percent 0.5, so 19,
                    ' then times 1000 gives 19000.
                    AllowableStress = (PressureRange * TemperaturePercent) + LowerPressure
                    AllowableStress = Abs(AllowableStress * 1000)
                    Exit For
                End If
            Next row
            dia = Val(ActiveDba(1, MainSize, 3)) / 25.4
            ' Pressure times diameter over twice the stress: 500 psi, 4.5 in and 19000 give
            ' 0.0592.
            PwalThick = Str(Val(DesignPressureForCalc) * dia / (2 * Val(AllowableStress)))
            PwalThick2 = Str(Val(PwalThick) + Val(CorrosionAllowance))
            ' Adding 0.0625 corrosion gives 0.1217; dividing by (1 - 12.5/100) gives 0.1391.
            PwalThick3 = Str(Val(PwalThick2) / (1 - Val(MillTolerance) / 100))
            ' Only warns when two walls would exceed the diameter; the calculation still
            ' continues.
            If dia < Val(PwalThick3) * 2 Then
                Msg = "The bore would be smaller than is possible, please try a larger diameter pipe or lower pressure or temperature"
                MsgBox(Msg)
            End If
            ' Scaled by InvDimFactor and rounded to two places; Str puts a leading space before
            ' positive numbers.
            PwalThick3 = Str(Math.Round(Val(PwalThick3) * InvDimFactor, 2))
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the chart CSV named after the material, storing its first two fields per line in
    ''' TempPress from row 1. TempPressQty becomes the line count. A line with fewer than two fields
    ''' throws, so TempPressQty is not updated.
    ''' </summary>
    Sub LoadPwalTempPressChart()
        Try
            Any_x = 1
            c = 1
            Using reader As System.IO.StreamReader = New System.IO.StreamReader("DataBase/Pwal/" & Material & ".csv")

                Do While reader.Peek() > -1
                    something = reader.ReadLine() ' 'read line and assign it to a variable
                    something2 = something.Split(New Char() {","c}) ' 'split the line.
                    ColCount = 2
                    For b = 0 To ColCount - 1 Step 1
                        A = something2(b) ' 'This will assign data from column one of your file to a Variable.
                        TempPress(c, b + 1) = something2(b)
                    Next
                    c = c + 1
                Loop

            End Using
            TempPressQty = c - 1

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Tries schedules in the iSch order and stops at the first whose listed wall for this size is
    ''' strictly thicker than PwalThick3. If none qualifies, SelectedSchedule stays empty.
    ''' </summary>
    Sub FindNearestSchedule()
        Try
            SelectedSchedule = ""
            DesigiSpecs()
            For x = 1 To 18 Step 1
                ' Carbon steel skips the four "s" schedules.
                If Material = "Carbon Steel" AndAlso _
                    (iSch(x) = "5s" Or iSch(x) = "10s" Or iSch(x) = "40s" Or iSch(x) = "80s") Then
                    c = c + 1
                Else
                    LinesPwal = 1
                    xxc = x
                    LoadPipingFile()
                    For z As Integer = 1 To LinesPwal Step 1
                        A = PwallPipeData(z, 2)
                        A = ActiveDba(1, MainSize, 2)
                        ' Matches rows by comparing column 2 of the schedule file with column 2 of
                        ' the selected size row.
                        If Val(PwallPipeData(z, 2)) = ActiveDba(1, MainSize, 2) And _
                           Val(PwallPipeData(z, 4)) > Val(PwalThick3) Then
                            SelectedSchedule = iSch(x)
                            SelectedThickness = PwallPipeData(z, 4)
                            ' Metric results are turned back to millimetres, e.g. 0.237 becomes
                            ' 6.02.
                            If Units = "Metric" Then
                                SelectedThickness = Trim(Str(Math.Round(Val(SelectedThickness) * 25.4 * 100) / 100))
                                PwalThick3 = PwalThick3 * 25.4
                            End If
                            GoTo FoundSched
                        End If
                    Next z
                End If
            Next x
' Reached after a match and after a search with no match; both restore the three inputs from their
' Orig_ copies.
FoundSched:
            CorrosionAllowance = Orig_CorrosionAllowance
            DesignPressure = Orig_DesignPressure
            DesTemp = Orig_Destemp
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' The order here is the search order FindNearestSchedule uses.
    ''' </summary>
    Sub DesigiSpecs()
        Try
            iSch(1) = "5s"
            iSch(2) = "5"
            iSch(3) = "10s"
            iSch(4) = "10"
            iSch(5) = "20"
            iSch(6) = "30"
            iSch(7) = "40s"
            iSch(8) = "STD"
            iSch(9) = "40"
            iSch(10) = "60"
            iSch(11) = "80s"
            iSch(12) = "XS"
            iSch(13) = "80"
            iSch(14) = "100"
            iSch(15) = "120"
            iSch(16) = "140"
            iSch(17) = "160"
            iSch(18) = "XXS"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the imperial file for schedule iSch(xxc) and stores its first 13 fields per line in
    ''' PwallPipeData. LinesPwal is the number of lines read.
    ''' </summary>
    Sub LoadPipingFile()
        Try
            Any_x = 1
            c = 1
            A = iSch(xxc)
            Using reader As System.IO.StreamReader = New System.IO.StreamReader("DataBase/Pipe/" & "Pipe_Imperial_" & iSch(xxc) & ".csv")

                Do While reader.Peek() > -1
                    something = reader.ReadLine() ' 'read line and assign it to a variable
                    something2 = something.Split(New Char() {","c}) ' 'split the line.
                    ColCount = 13
                    For b = 0 To ColCount - 1 Step 1
                        A = something2(b) ' 'This will assign data from column one of your file to a Variable.
                        PwallPipeData(c, b + 1) = something2(b)
                    Next
                    c = c + 1
                Loop

            End Using
            LinesPwal = c - 1
        Catch
            ActiveSub = "LoadPipingFile"
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Eleven points at 100 degree steps from 0 to 1000; allowed values fall as temperature rises.
    ''' </summary>
    Sub DesigTempPress1_150()
        Try
            Ptem_Temp(1) = 0
            Ptem_Press(1) = 285
            Ptem_Temp(2) = 100
            Ptem_Press(2) = 285
            Ptem_Temp(3) = 200
            Ptem_Press(3) = 260
            Ptem_Temp(4) = 300
            Ptem_Press(4) = 230
            Ptem_Temp(5) = 400
            Ptem_Press(5) = 200
            Ptem_Temp(6) = 500
            Ptem_Press(6) = 170
            Ptem_Temp(7) = 600
            Ptem_Press(7) = 140
            Ptem_Temp(8) = 700
            Ptem_Press(8) = 110
            Ptem_Temp(9) = 800
            Ptem_Press(9) = 80
            Ptem_Temp(10) = 900
            Ptem_Press(10) = 50
            Ptem_Temp(11) = 1000
            Ptem_Press(11) = 20
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same 0 to 1000 layout; values fall from 740 to 85.
    ''' </summary>
    Sub DesigTempPress1_300()
        Try
            Ptem_Temp(1) = 0
            Ptem_Press(1) = 740
            Ptem_Temp(2) = 100
            Ptem_Press(2) = 740
            Ptem_Temp(3) = 200
            Ptem_Press(3) = 680
            Ptem_Temp(4) = 300
            Ptem_Press(4) = 655
            Ptem_Temp(5) = 400
            Ptem_Press(5) = 635
            Ptem_Temp(6) = 500
            Ptem_Press(6) = 605
            Ptem_Temp(7) = 600
            Ptem_Press(7) = 570
            Ptem_Temp(8) = 700
            Ptem_Press(8) = 530
            Ptem_Temp(9) = 800
            Ptem_Press(9) = 410
            Ptem_Temp(10) = 900
            Ptem_Press(10) = 230
            Ptem_Temp(11) = 1000
            Ptem_Press(11) = 85
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same layout; values fall from 1480 to 170.
    ''' </summary>
    Sub DesigTempPress1_600()
        Try
            Ptem_Temp(1) = 0
            Ptem_Press(1) = 1480
            Ptem_Temp(2) = 100
            Ptem_Press(2) = 1480
            Ptem_Temp(3) = 200
            Ptem_Press(3) = 1360
            Ptem_Temp(4) = 300
            Ptem_Press(4) = 1310
            Ptem_Temp(5) = 400
            Ptem_Press(5) = 1265
            Ptem_Temp(6) = 500
            Ptem_Press(6) = 1205
            Ptem_Temp(7) = 600
            Ptem_Press(7) = 1135
            Ptem_Temp(8) = 700
            Ptem_Press(8) = 1060
            Ptem_Temp(9) = 800
            Ptem_Press(9) = 825
            Ptem_Temp(10) = 900
            Ptem_Press(10) = 460
            Ptem_Temp(11) = 1000
            Ptem_Press(11) = 170
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same layout; values fall from 2220 to 255.
    ''' </summary>
    Sub DesigTempPress1_900()
        Try
            Ptem_Temp(1) = 0
            Ptem_Press(1) = 2220
            Ptem_Temp(2) = 100
            Ptem_Press(2) = 2220
            Ptem_Temp(3) = 200
            Ptem_Press(3) = 2035
            Ptem_Temp(4) = 300
            Ptem_Press(4) = 1965
            Ptem_Temp(5) = 400
            Ptem_Press(5) = 1900
            Ptem_Temp(6) = 500
            Ptem_Press(6) = 1810
            Ptem_Temp(7) = 600
            Ptem_Press(7) = 1705
            Ptem_Temp(8) = 700
            Ptem_Press(8) = 1590
            Ptem_Temp(9) = 800
            Ptem_Press(9) = 1235
            Ptem_Temp(10) = 900
            Ptem_Press(10) = 690
            Ptem_Temp(11) = 1000
            Ptem_Press(11) = 255
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same layout; values fall from 3705 to 430.
    ''' </summary>
    Sub DesigTempPress1_1500()
        Try
            Ptem_Temp(1) = 0
            Ptem_Press(1) = 3705
            Ptem_Temp(2) = 100
            Ptem_Press(2) = 3705
            Ptem_Temp(3) = 200
            Ptem_Press(3) = 3395
            Ptem_Temp(4) = 300
            Ptem_Press(4) = 3270
            Ptem_Temp(5) = 400
            Ptem_Press(5) = 3170
            Ptem_Temp(6) = 500
            Ptem_Press(6) = 3015
            Ptem_Temp(7) = 600
            Ptem_Press(7) = 2840
            Ptem_Temp(8) = 700
            Ptem_Press(8) = 2655
            Ptem_Temp(9) = 800
            Ptem_Press(9) = 2055
            Ptem_Temp(10) = 900
            Ptem_Press(10) = 1150
            Ptem_Temp(11) = 1000
            Ptem_Press(11) = 430
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
