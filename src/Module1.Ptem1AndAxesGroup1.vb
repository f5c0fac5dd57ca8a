' Builds the ASME flange pressure-temperature rating view for carbon steel material groups, and
' computes the working pressure at the stored temperature. Ptem1 picks and loads a rating table
' from MatGroup and Units, keeps TempMet inside the table's temperature range, labels the buttons,
' and then calls Ptem1Headers. Ptem1Headers lays out the form labels and writes chart axis labels
' and scale factors for the MainSize row of ActiveDba. It then calls Calc_Ptem, which linearly
' interpolates the pressure for the selected class. All of these share module-level state
' (MatGroup, Units, ASMEClass, TempMet, TempImp, ActiveDba, LineQtyDbase1), so LoadDataBase1 must
' have filled ActiveDba before the clamping or the interpolation reads it.
Partial Module Module1

   
    ''' <summary>
    ''' Entry point for the rating screen. Any exception inside it is routed to ErrorCatch with
    ''' ActiveSub set to "Ptem1".
    ''' </summary>
    Sub Ptem1()

        Title = "Flange Material Carbon Steel"

        Try
            TabbCount = 1
            TabbQty = 1
            MinMainSize = 3
            ' Each material group maps to a pair of table names. Units must equal exactly
            ' "Imperial" to get the imperial table; any other value gets the metric one. If
            ' MatGroup is not 1, 2 or 3, no branch runs, and DataBaseName1 and the unit fields
            ' keep whatever values they held before.
            If MatGroup = 1 Then
                If Units = "Imperial" Then
                    Inchsign = Chr(34)
                    ' 2.20462 converts kilograms to pounds, so metric data keeps a factor of 1.
                    ' The imperial inch sign is Chr(34), the double-quote character.
                    WeightFactor = 2.20462
                    WeightSign = "lb"
                    DataBaseName1 = "Group1.1_Imperial"
                Else
                    Inchsign = ""
                    WeightFactor = 1
                    WeightSign = "kg"
                    DataBaseName1 = "Group1.1_Metric"
                End If
            End If

            If MatGroup = 2 Then
                If Units = "Imperial" Then
                    Inchsign = Chr(34)
                    WeightFactor = 2.20462
                    WeightSign = "lb"
                    DataBaseName1 = "Group2.1_Imperial"
                Else
                    Inchsign = ""
                    WeightFactor = 1
                    WeightSign = "kg"
                    DataBaseName1 = "Group2.1_Metric"
                End If
            End If

            If MatGroup = 3 Then
                If Units = "Imperial" Then
                    Inchsign = Chr(34)
                    WeightFactor = 2.20462
                    WeightSign = "lb"
                    DataBaseName1 = "Group3.1_Imperial"
                Else
                    Inchsign = ""
                    WeightFactor = 1
                    WeightSign = "kg"
                    DataBaseName1 = "Group3.1_Metric"
                End If
            End If

            DataFolder1 = "Ptem"
            ' Sensor1 is used below as the third index of ActiveDba for the blank or "N/A" check
            ' on the MainSize row.
            Sensor1 = 4
            ' The table must be loaded before the clamping below, because both bounds come from
            ' column 1 of ActiveDba.
            LoadDataBase1()

            ' Row 3 of column 1 is taken as the lowest temperature. Setting TempMet one above it
            ' makes the strict ">" test in Calc_Ptem find a bracket no lower than row 3. For
            ' example, with 38 in row 3, a stored 20 becomes 39. The new value is saved, and
            ' Clicker is called.
            If Val(TempMet) < Val(ActiveDba(1, 3, 1)) Then
                TempMet = Val(ActiveDba(1, 3, 1)) + 1
                SaveSettings()
                Call Clicker()
            End If
            ' A temperature above the last row is pulled down to exactly the last row's value.
            ' Calc_Ptem then brackets it between the last two rows with a fraction of 1, so the
            ' result is the last row's pressure.
            If Val(TempMet) > Val(ActiveDba(1, LineQtyDbase1, 1)) Then
                A = CStr(LineQtyDbase1)
                A = ActiveDba(1, LineQtyDbase1, 1)
                TempMet = Val(ActiveDba(1, LineQtyDbase1, 1))
                SaveSettings()
                Call Clicker()
            End If


            frmPipedata.Btn1.ToolTipText = "ASME Material Group"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            frmPipedata.Btn3.ToolTipText = "Temperature"

            ' Button captions are set before the data check, so they appear even when the early
            ' exit below is taken.
            Call DesigBtns()

            ChkType = "U_F_C_Z"
            ' Both paths end by building the headers and showing the form. The blank or "N/A" test
            ' only decides whether to return before the final pair of calls.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                Call Ptem1Headers()
                Call GotoForm()
                Exit Sub
            End If

            Call Ptem1Headers()
            Call GotoForm()

        Catch
            ActiveSub = "Ptem1"
            Call ErrorCatch()
        End Try

    End Sub
    ''' <summary>
    ''' Sets the form's title and labels, writes the axis labels for the current group and class,
    ''' and shows the interpolated working pressure. It relies on Ptem1 having set DataBaseName1 and
    ''' loaded ActiveDba.
    ''' </summary>
    Sub Ptem1Headers()

        Try
            frmPipedata.Text = AppName + " ASME Flange Pressure-Temperature Ratings"
            If MatGroup = 1 Then frmPipedata.Label2.Text = "Based on ASME Group 1.1 Materials"
            If MatGroup = 2 Then frmPipedata.Label2.Text = "Based on ASME Group 2.1 Materials"
            If MatGroup = 3 Then frmPipedata.Label2.Text = "Based on ASME Group 3.1 Materials"

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            ' Label6 sits 8 pixels above the status strip, and Label5 sits 8 pixels above Label6.
            ' Label5's position therefore depends on Label6 being placed first.
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = ""
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label5.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            ' Label7 takes half the status strip's width and is right-aligned with an 8-pixel
            ' margin. For a strip at Left 0 that is 800 wide, Label7 is 400 wide at Left 392.
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

            ' An axis routine runs only when MatGroup and DataBaseName1 agree. A mismatched pair
            ' writes no axis labels and leaves Xshift and Yshift unchanged.
            If MatGroup = 1 Then
                If DataBaseName1 = "Group1.1_Metric" Then Call AxesGroup_1_1_Metric()
                If DataBaseName1 = "Group1.1_Imperial" Then Call AxesGroup_1_1_Imperial()
            End If
            If MatGroup = 2 Then
                If DataBaseName1 = "Group2.1_Metric" Then Call AxesGroup_2_1_Metric()
                If DataBaseName1 = "Group2.1_Imperial" Then Call AxesGroup_2_1_Imperial()
            End If
            If MatGroup = 3 Then
                If DataBaseName1 = "Group3.1_Metric" Then Call AxesGroup_3_1_Metric()
                If DataBaseName1 = "Group3.1_Imperial" Then Call AxesGroup_3_1_Imperial()
            End If

            ' The axes are written first, and the pressure is computed afterwards. Calc_Ptem reads
            ' the table's column 1 and the class column, not the axis slots.
            Call Calc_Ptem()

            ' Only the exact string "Metric" shows bar. Any other Units value shows PSIG, and the
            ' pressure is rounded to 2 decimals.
            If Units = "Metric" Then
                frmPipedata.Label1.Text = "Working Pressure: " + CStr(Math.Round(PressMet, 2)) + " BAR"
            Else
                frmPipedata.Label1.Text = "Working Pressure: " + CStr(Math.Round(PressImp, 2)) + " PSIG"
            End If

        Catch
            ' Errors here are reported under the name held in ActiveTab rather than a fixed
            ' routine name.
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
        A = A
    End Sub
    ''' <summary>
    ''' Linearly interpolates the rated pressure at the current temperature. Column 1 holds the
    ''' temperatures in ascending rows, and column ASMEClassIndex + 1 holds the pressures for the
    ''' chosen class. The loop walks from the last row down and stops at the first row C - 1 whose
    ''' temperature is strictly below the current one. Then f = (T - T[C-1]) / (T[C] - T[C-1]) and P
    ''' = P[C-1] - (P[C-1] - P[C]) * f.
    ''' </summary>
    Sub Calc_Ptem()
        If Units = "Metric" Then
            For C As Integer = LineQtyDbase1 To 2 Step -1
                ' Example: T[C-1] = 100, T[C] = 150, P[C-1] = 19.6, P[C] = 17.7 and TempMet = 120
                ' give f = 0.4 and PressMet = 19.6 - 1.9 * 0.4 = 18.84. If no row is below the
                ' temperature, the loop ends without assigning, and PressMet keeps its previous
                ' value.
                If TempMet > CDbl(ActiveDba(1, C - 1, 1)) Then
                    ' The fraction passes through the string variable A and is converted back with
                    ' CDbl on the next line.
                    A = CStr((TempMet - CDbl(ActiveDba(1, C - 1, 1))) / (CDbl(ActiveDba(1, C, 1)) - CDbl(ActiveDba(1, C - 1, 1))))
                    PressMet = CDbl(ActiveDba(1, C - 1, ASMEClassIndex + 1)) - ((CDbl(ActiveDba(1, C - 1, ASMEClassIndex + 1)) - CDbl(ActiveDba(1, C, ASMEClassIndex + 1))) * CDbl(A))
                    Exit For
                End If
            Next C
        Else
            ' This branch is the same interpolation on TempImp, writing PressImp. It runs for any
            ' Units value other than "Metric".
            For C As Integer = LineQtyDbase1 To 2 Step -1
                If TempImp > CDbl(ActiveDba(1, C - 1, 1)) Then
                    A = CStr((TempImp - CDbl(ActiveDba(1, C - 1, 1))) / (CDbl(ActiveDba(1, C, 1)) - CDbl(ActiveDba(1, C - 1, 1))))
                    PressImp = CDbl(ActiveDba(1, C - 1, ASMEClassIndex + 1)) - ((CDbl(ActiveDba(1, C - 1, ASMEClassIndex + 1)) - CDbl(ActiveDba(1, C, ASMEClassIndex + 1))) * CDbl(A))
                    Exit For
                End If
            Next C
        End If
        ' The settings are saved whether or not a bracket was found.
        SaveSettings()
    End Sub
    ''' <summary>
    ''' Writes the metric chart axis labels into the MainSize row of ActiveDba. Slots 50 to 57 get
    ''' eight evenly spaced pressure labels starting at 0 BAR, and slots 60 to 65 get six
    ''' temperature labels from 0C to 500C. Each block also sets Xshift and Yshift. ASMEClass must
    ''' match one of the exact strings; otherwise nothing is written.
    ''' </summary>
    Sub AxesGroup_1_1_Metric()

        If Units = "Metric" And ASMEClass = "150#" Then
            ActiveDba(1, MainSize, 50) = "0 BAR"
            ActiveDba(1, MainSize, 51) = "3 BAR"
            ActiveDba(1, MainSize, 52) = "6 BAR"
            ActiveDba(1, MainSize, 53) = "9 BAR"
            ActiveDba(1, MainSize, 54) = "12 BAR"
            ActiveDba(1, MainSize, 55) = "15 BAR"
            ActiveDba(1, MainSize, 56) = "18 BAR"
            ActiveDba(1, MainSize, 57) = "21 BAR"

            ActiveDba(1, MainSize, 60) = "0C"
            ActiveDba(1, MainSize, 61) = "100C"
            ActiveDba(1, MainSize, 62) = "200C"
            ActiveDba(1, MainSize, 63) = "300C"
            ActiveDba(1, MainSize, 64) = "400C"
            ActiveDba(1, MainSize, 65) = "500C"
            ' In every block, the pressure label step times Yshift is about 100, and the
            ' temperature step times Xshift is 200. Here 3 × 33.333 ≈ 100 and 100 × 2 = 200. A new
            ' class needs shifts chosen to keep these products.
            Xshift = 2
            Yshift = 33.333
        End If

        If Units = "Metric" And ASMEClass = "300#" Then
            ActiveDba(1, MainSize, 50) = "0 BAR"
            ActiveDba(1, MainSize, 51) = "10 BAR"
            ActiveDba(1, MainSize, 52) = "20 BAR"
            ActiveDba(1, MainSize, 53) = "30 BAR"
            ActiveDba(1, MainSize, 54) = "40 BAR"
            ActiveDba(1, MainSize, 55) = "50 BAR"
            ActiveDba(1, MainSize, 56) = "60 BAR"
            ActiveDba(1, MainSize, 57) = "70 BAR"

            ActiveDba(1, MainSize, 60) = "0C"
            ActiveDba(1, MainSize, 61) = "100C"
            ActiveDba(1, MainSize, 62) = "200C"
            ActiveDba(1, MainSize, 63) = "300C"
            ActiveDba(1, MainSize, 64) = "400C"
            ActiveDba(1, MainSize, 65) = "500C"
            Xshift = 2
            ' The step is 10 BAR, and 10 × 10 = 100.
            Yshift = 10
        End If

        ' The 400# block uses the same labels and shifts as 300#.
        If Units = "Metric" And ASMEClass = "400#" Then
            ActiveDba(1, MainSize, 50) = "0 BAR"
            ActiveDba(1, MainSize, 51) = "10 BAR"
            ActiveDba(1, MainSize, 52) = "20 BAR"
            ActiveDba(1, MainSize, 53) = "30 BAR"
            ActiveDba(1, MainSize, 54) = "40 BAR"
            ActiveDba(1, MainSize, 55) = "50 BAR"
            ActiveDba(1, MainSize, 56) = "60 BAR"
            ActiveDba(1, MainSize, 57) = "70 BAR"

            ActiveDba(1, MainSize, 60) = "0C"
            ActiveDba(1, MainSize, 61) = "100C"
            ActiveDba(1, MainSize, 62) = "200C"
            ActiveDba(1, MainSize, 63) = "300C"
            ActiveDba(1, MainSize, 64) = "400C"
            ActiveDba(1, MainSize, 65) = "500C"
            Xshift = 2
            Yshift = 10
        End If



        If Units = "Metric" And ASMEClass = "600#" Then
            ActiveDba(1, MainSize, 50) = "0 BAR"
            ActiveDba(1, MainSize, 51) = "20 BAR"
            ActiveDba(1, MainSize, 52) = "40 BAR"
            ActiveDba(1, MainSize, 53) = "60 BAR"
            ActiveDba(1, MainSize, 54) = "80 BAR"
            ActiveDba(1, MainSize, 55) = "100 BAR"
            ActiveDba(1, MainSize, 56) = "120 BAR"
            ActiveDba(1, MainSize, 57) = "140 BAR"

            ActiveDba(1, MainSize, 60) = "0C"
            ActiveDba(1, MainSize, 61) = "100C"
            ActiveDba(1, MainSize, 62) = "200C"
            ActiveDba(1, MainSize, 63) = "300C"
            ActiveDba(1, MainSize, 64) = "400C"
            ActiveDba(1, MainSize, 65) = "500C"
            Xshift = 2
            ' The step is 20 BAR, and 20 × 5 = 100.
            Yshift = 5
        End If

        If Units = "Metric" And ASMEClass = "900#" Then
            ActiveDba(1, MainSize, 50) = "0 BAR"
            ActiveDba(1, MainSize, 51) = "25 BAR"
            ActiveDba(1, MainSize, 52) = "50 BAR"
            ActiveDba(1, MainSize, 53) = "75 BAR"
            ActiveDba(1, MainSize, 54) = "100 BAR"
            ActiveDba(1, MainSize, 55) = "125 BAR"
            ActiveDba(1, MainSize, 56) = "150 BAR"
            ActiveDba(1, MainSize, 57) = "175 BAR"

            ActiveDba(1, MainSize, 60) = "0C"
            ActiveDba(1, MainSize, 61) = "100C"
            ActiveDba(1, MainSize, 62) = "200C"
            ActiveDba(1, MainSize, 63) = "300C"
            ActiveDba(1, MainSize, 64) = "400C"
            ActiveDba(1, MainSize, 65) = "500C"
            Xshift = 2
            ' The step is 25 BAR, and 25 × 4 = 100.
            Yshift = 4
        End If


        If Units = "Metric" And ASMEClass = "1500#" Then
            ActiveDba(1, MainSize, 50) = "0 BAR"
            ActiveDba(1, MainSize, 51) = "50 BAR"
            ActiveDba(1, MainSize, 52) = "100 BAR"
            ActiveDba(1, MainSize, 53) = "150 BAR"
            ActiveDba(1, MainSize, 54) = "200 BAR"
            ActiveDba(1, MainSize, 55) = "250 BAR"
            ActiveDba(1, MainSize, 56) = "300 BAR"
            ActiveDba(1, MainSize, 57) = "350 BAR"

            ActiveDba(1, MainSize, 60) = "0C"
            ActiveDba(1, MainSize, 61) = "100C"
            ActiveDba(1, MainSize, 62) = "200C"
            ActiveDba(1, MainSize, 63) = "300C"
            ActiveDba(1, MainSize, 64) = "400C"
            ActiveDba(1, MainSize, 65) = "500C"
            Xshift = 2
            ' The step is 50 BAR, and 50 × 2 = 100.
            Yshift = 2
        End If

        If Units = "Metric" And ASMEClass = "2500#" Then
            ActiveDba(1, MainSize, 50) = "0 BAR"
            ActiveDba(1, MainSize, 51) = "75 BAR"
            ActiveDba(1, MainSize, 52) = "150 BAR"
            ActiveDba(1, MainSize, 53) = "225 BAR"
            ActiveDba(1, MainSize, 54) = "300 BAR"
            ActiveDba(1, MainSize, 55) = "375 BAR"
            ActiveDba(1, MainSize, 56) = "450 BAR"
            ActiveDba(1, MainSize, 57) = "525 BAR"

            ActiveDba(1, MainSize, 60) = "0C"
            ActiveDba(1, MainSize, 61) = "100C"
            ActiveDba(1, MainSize, 62) = "200C"
            ActiveDba(1, MainSize, 63) = "300C"
            ActiveDba(1, MainSize, 64) = "400C"
            ActiveDba(1, MainSize, 65) = "500C"
            Xshift = 2
            ' The step is 75 BAR, and 75 × 1.333 ≈ 100.
            Yshift = 1.333
        End If


    End Sub
    ''' <summary>
    ''' This is the imperial counterpart. It writes PSIG pressure labels to slots 50 to 57 and
    ''' temperature labels from 0F to 1000F in 200F steps to slots 60 to 65. Xshift is 1 here, so
    ''' 200 × 1 keeps the same temperature product of 200 as the metric 100 × 2.
    ''' </summary>
    Sub AxesGroup_1_1_Imperial()

        If Units = "Imperial" And ASMEClass = "150#" Then
            ActiveDba(1, MainSize, 50) = "0 PSIG"
            ActiveDba(1, MainSize, 51) = "50 PSIG"
            ActiveDba(1, MainSize, 52) = "100 PSIG"
            ActiveDba(1, MainSize, 53) = "150 PSIG"
            ActiveDba(1, MainSize, 54) = "200 PSIG"
            ActiveDba(1, MainSize, 55) = "250 PSIG"
            ActiveDba(1, MainSize, 56) = "300 PSIG"
            ActiveDba(1, MainSize, 57) = "350 PSIG"

            ActiveDba(1, MainSize, 60) = "0F"
            ActiveDba(1, MainSize, 61) = "200F"
            ActiveDba(1, MainSize, 62) = "400F"
            ActiveDba(1, MainSize, 63) = "600F"
            ActiveDba(1, MainSize, 64) = "800F"
            ActiveDba(1, MainSize, 65) = "1000F"
            Xshift = 1
            ' The step is 50 PSIG, and 50 × 2 = 100.
            Yshift = 2
        End If

        If Units = "Imperial" And ASMEClass = "300#" Then
            ActiveDba(1, MainSize, 50) = "0 PSIG"
            ActiveDba(1, MainSize, 51) = "125 PSIG"
            ActiveDba(1, MainSize, 52) = "250 PSIG"
            ActiveDba(1, MainSize, 53) = "375 PSIG"
            ActiveDba(1, MainSize, 54) = "500 PSIG"
            ActiveDba(1, MainSize, 55) = "625 PSIG"
            ActiveDba(1, MainSize, 56) = "750 PSIG"
            ActiveDba(1, MainSize, 57) = "875 PSIG"

            ActiveDba(1, MainSize, 60) = "0F"
            ActiveDba(1, MainSize, 61) = "200F"
            ActiveDba(1, MainSize, 62) = "400F"
            ActiveDba(1, MainSize, 63) = "600F"
            ActiveDba(1, MainSize, 64) = "800F"
            ActiveDba(1, MainSize, 65) = "1000F"
            Xshift = 1
            ' The step is 125 PSIG, and 125 × 0.8 = 100.
            Yshift = 0.8
        End If

        If Units = "Imperial" And ASMEClass = "400#" Then
            ActiveDba(1, MainSize, 50) = "0 PSIG"
            ActiveDba(1, MainSize, 51) = "150 PSIG"
            ActiveDba(1, MainSize, 52) = "300 PSIG"
            ActiveDba(1, MainSize, 53) = "450 PSIG"
            ActiveDba(1, MainSize, 54) = "600 PSIG"
            ActiveDba(1, MainSize, 55) = "750 PSIG"
            ActiveDba(1, MainSize, 56) = "900 PSIG"
            ActiveDba(1, MainSize, 57) = "1050 PSIG"

            ActiveDba(1, MainSize, 60) = "0F"
            ActiveDba(1, MainSize, 61) = "200F"
            ActiveDba(1, MainSize, 62) = "400F"
            ActiveDba(1, MainSize, 63) = "600F"
            ActiveDba(1, MainSize, 64) = "800F"
            ActiveDba(1, MainSize, 65) = "1000F"
            Xshift = 1
            ' The step is 150 PSIG, and 150 × 0.666 ≈ 100.
            Yshift = 0.666
        End If

        If Units = "Imperial" And ASMEClass = "600#" Then
            ActiveDba(1, MainSize, 50) = "0 PSIG"
            ActiveDba(1, MainSize, 51) = "250 PSIG"
            ActiveDba(1, MainSize, 52) = "500 PSIG"
            ActiveDba(1, MainSize, 53) = "750 PSIG"
            ActiveDba(1, MainSize, 54) = "1000 PSIG"
            ActiveDba(1, MainSize, 55) = "1250 PSIG"
            ActiveDba(1, MainSize, 56) = "1500 PSIG"
            ActiveDba(1, MainSize, 57) = "1750 PSIG"

            ActiveDba(1, MainSize, 60) = "0F"
            ActiveDba(1, MainSize, 61) = "200F"
            ActiveDba(1, MainSize, 62) = "400F"
            ActiveDba(1, MainSize, 63) = "600F"
            ActiveDba(1, MainSize, 64) = "800F"
            ActiveDba(1, MainSize, 65) = "1000F"
            Xshift = 1
            ' The step is 250 PSIG, and 250 × 0.4 = 100.
            Yshift = 0.4
        End If

        If Units = "Imperial" And ASMEClass = "900#" Then
            ActiveDba(1, MainSize, 50) = "0 PSIG"
            ActiveDba(1, MainSize, 51) = "400 PSIG"
            ActiveDba(1, MainSize, 52) = "800 PSIG"
            ActiveDba(1, MainSize, 53) = "1200 PSIG"
            ActiveDba(1, MainSize, 54) = "1600 PSIG"
            ActiveDba(1, MainSize, 55) = "2000 PSIG"
            ActiveDba(1, MainSize, 56) = "2400 PSIG"
            ActiveDba(1, MainSize, 57) = "2800 PSIG"

            ActiveDba(1, MainSize, 60) = "0F"
            ActiveDba(1, MainSize, 61) = "200F"
            ActiveDba(1, MainSize, 62) = "400F"
            ActiveDba(1, MainSize, 63) = "600F"
            ActiveDba(1, MainSize, 64) = "800F"
            ActiveDba(1, MainSize, 65) = "1000F"
            Xshift = 1
            ' The step is 400 PSIG, and 400 × 0.25 = 100.
            Yshift = 0.25
        End If


        If Units = "Imperial" And ASMEClass = "1500#" Then
            ActiveDba(1, MainSize, 50) = "0 PSIG"
            ActiveDba(1, MainSize, 51) = "600 PSIG"
            ActiveDba(1, MainSize, 52) = "1200 PSIG"
            ActiveDba(1, MainSize, 53) = "1800 PSIG"
            ActiveDba(1, MainSize, 54) = "2400 PSIG"
            ActiveDba(1, MainSize, 55) = "3000 PSIG"
            ActiveDba(1, MainSize, 56) = "3600 PSIG"
            ActiveDba(1, MainSize, 57) = "4200 PSIG"

            ActiveDba(1, MainSize, 60) = "0F"
            ActiveDba(1, MainSize, 61) = "200F"
            ActiveDba(1, MainSize, 62) = "400F"
            ActiveDba(1, MainSize, 63) = "600F"
            ActiveDba(1, MainSize, 64) = "800F"
            ActiveDba(1, MainSize, 65) = "1000F"
            Xshift = 1
            ' The step is 600 PSIG, and 600 × 0.166 ≈ 100.
            Yshift = 0.166
        End If

        If Units = "Imperial" And ASMEClass = "2500#" Then
            ActiveDba(1, MainSize, 50) = "0 PSIG"
            ActiveDba(1, MainSize, 51) = "1000 PSIG"
            ActiveDba(1, MainSize, 52) = "2000 PSIG"
            ActiveDba(1, MainSize, 53) = "3000 PSIG"
            ActiveDba(1, MainSize, 54) = "4000 PSIG"
            ActiveDba(1, MainSize, 55) = "5000 PSIG"
            ActiveDba(1, MainSize, 56) = "6000 PSIG"
            ActiveDba(1, MainSize, 57) = "7000 PSIG"

            ActiveDba(1, MainSize, 60) = "0F"
            ActiveDba(1, MainSize, 61) = "200F"
            ActiveDba(1, MainSize, 62) = "400F"
            ActiveDba(1, MainSize, 63) = "600F"
            ActiveDba(1, MainSize, 64) = "800F"
            ActiveDba(1, MainSize, 65) = "1000F"
            Xshift = 1
            ' The step is 1000 PSIG, and 1000 × 0.1 = 100.
            Yshift = 0.1
        End If


    End Sub


End Module
