' Prepares the last six of thirteen tabs of one data form, one Sub per tab, each running the same
' sequence against module-level state and frmPipedata controls. Each Sub records the tab position
' and chooses unit labels and a weight factor. It then names and loads the data files, pulls
' MainSize back inside the loaded row count, labels and enables the selector buttons, and shows
' the form. The second data file's name is built from the current Rating or ASMEClass, so its
' value decides which file loads. Nothing is returned; any exception goes to ErrorCatch with
' ActiveSub set from ActiveTab.
Partial Module Module1

    ''' <summary>
    ''' Wbol8 shares its three-file load with Wbol11. It is the only Sub here that also clamps
    ''' SmallSize, against the second file's row count.
    ''' </summary>
    Sub Wbol8()
        Try

            SubTab = "Wbol8a"
            ' TabbCount is this tab's position out of TabbQty; the six Subs here set positions 8
            ' through 13 of 13.
            TabbCount = 8
            TabbQty = 13
            MinMainSize = 6
            LowerLimit = 5
            HigherLimit = MainSize
            ' Only a Units value of exactly "Imperial" selects inch marks and pounds; any other
            ' value, including an empty one, takes the metric branch. 2.20462 is the
            ' pounds-per-kilogram factor, while the metric branch uses 1, so values multiplied by
            ' WeightFactor stay in kilograms.
            If Units = "Imperial" Then
                ' Chr(34) is the double-quote character, used here as the inch mark.
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "PipeSTD"     'Set to the desired data file.
                ' Mid(Rating, 1, Len(Rating) - 1) keeps all but the last character, so a
                ' four-character Rating adds its first three to the file name. An empty Rating
                ' gives a length of -1, which makes Mid raise ArgumentException and sends control
                ' to the Catch block. Both branches build identical names; only the unit settings
                ' differ.
                DataBaseName2 = "Eol" & Mid(Rating, 1, Len(Rating) - 1)     'Set to the desired data file.
                DataBaseName3 = "90ElbowSTD"     'Set to the desired data file.
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "PipeSTD"     'Set to the desired data file.
                DataBaseName2 = "Eol" & Mid(Rating, 1, Len(Rating) - 1)     'Set to the desired data file.
                DataBaseName3 = "90ElbowSTD"     'Set to the desired data file.
            End If

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbol"
            DataFolder3 = "Ftbw"

            ' Sensor1 becomes the third index of ActiveDba in the data check near the end of the
            ' Sub.
            Sensor1 = 3
            Sensor2 = 3
            Sensor3 = 3

            ' The clamps below compare against LineQtyDbase1 and LineQtyDbase2, which are read
            ' only after these loads.
            LoadDataBase1()
            LoadDataBase2()
            LoadDataBase3()

            ' The upper clamp runs before the lower one, so the lower bound wins when the first
            ' file has fewer rows than MinMainSize. For example, LineQtyDbase1 = 4 with MainSize =
            ' 10 becomes 4, then 6. SaveSettings and Clicker run only when a clamp changes the
            ' value, and twice if both clamps fire.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If

            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If

            ' SmallSize has only this upper bound; nothing here raises it to a minimum.
            If SmallSize > LineQtyDbase2 Then
                SmallSize = LineQtyDbase2
                SaveSettings()
                Clicker()
            End If

            ' Three selector buttons get tooltips on this tab; Btn4 is not relabeled here.
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "Rating"
            DesigBtns()

            ChkType = "U_R_Z_M"

            ' Each disabled rating button also has its RatingEnabled slot set to False, keeping
            ' the array in step with the controls. No slot is set back to True anywhere in these
            ' Subs.
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False

            ' An empty or "N/A" cell at (1, MainSize, Sensor1) shows the error message and returns
            ' before the headers are built or the form is shown. Only the first data file is
            ' checked.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            ' Headers are built only after the sizes are clamped and the data check passes, and
            ' GotoForm runs last.
            Wbol8_Headers()
            GotoForm()

        Catch
            ' The bare Catch takes every exception from the body, including those from the loads
            ' or from Mid, and sets ActiveSub from ActiveTab before ErrorCatch runs.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    ''' <summary>
    ''' Follows Wbol8's sequence with two data files instead of three, the second prefixed "Lol",
    ''' and without the SmallSize clamp.
    ''' </summary>
    Sub Wbol9()
        Try

            SubTab = "Wbol9a"
            TabbCount = 9
            TabbQty = 13
            MinMainSize = 6
            LowerLimit = 5
            HigherLimit = MainSize
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "PipeSTD"     'Set to the desired data file.
                ' As in Wbol8, the last character of Rating is dropped, and an empty Rating raises
                ' inside Mid.
                DataBaseName2 = "Lol" & Mid(Rating, 1, Len(Rating) - 1)     'Set to the desired data file.
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "PipeSTD"     'Set to the desired data file.
                DataBaseName2 = "Lol" & Mid(Rating, 1, Len(Rating) - 1)     'Set to the desired data file.
            End If

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbol"

            Sensor1 = 3
            Sensor2 = 3

            LoadDataBase1()
            LoadDataBase2()

            ' Same clamp order as Wbol8: the upper bound from the first file first, then
            ' MinMainSize, which wins if the two conflict.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If

            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "Rating"
            DesigBtns()

            ChkType = "U_R_Z_M"

            ' Rating buttons 1 and 4 are disabled and their RatingEnabled slots cleared, the same
            ' pair as in Wbol8.
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Wbol9_Headers()
            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    ''' <summary>
    ''' Builds the second file name from ASMEClass rather than Rating. It adds a fourth selector,
    ''' Btn4, and sets each of its eighteen schedule buttons explicitly.
    ''' </summary>
    Sub Wbol10()
        Try

            SubTab = "Wbol10a"
            TabbCount = 10
            TabbQty = 13
            MinMainSize = 6
            LowerLimit = 5
            HigherLimit = CInt(MainSize = 1)
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "PipeSTD"     'Set to the desired data file.
                ' The same trailing-character drop applies to ASMEClass, so an empty ASMEClass
                ' raises ArgumentException here.
                DataBaseName2 = "Weldoflange" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)     'Set to the desired data file.
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "PipeSTD"     'Set to the desired data file.
                DataBaseName2 = "Weldoflange" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)     'Set to the desired data file.
            End If

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbol"

            Sensor1 = 3
            Sensor2 = 3

            LoadDataBase1()
            LoadDataBase2()

            ' The clamps behave as in Wbol8; no SmallSize clamp is made on this tab.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If

            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "ASME Class"
            frmPipedata.Btn4.ToolTipText = "Schedule"
            DesigBtns()

            ' ChkType changes between tabs along with which buttons are labeled; this value goes
            ' with the four-selector layout.
            ChkType = "U_C_S_Z_M"

            ' Schedule buttons 1–3, 10, 11 and 14–16 are disabled, each with its ScheduleEnabled
            ' slot cleared. The rest are enabled without touching their slots.
            frmPipedata.Btn3_3.Enabled = False
            ASMEClassEnabled(3) = False
            frmPipedata.Btn4_1.Enabled = False
            ScheduleEnabled(1) = False
            frmPipedata.Btn4_2.Enabled = False
            ScheduleEnabled(2) = False
            frmPipedata.Btn4_3.Enabled = False
            ScheduleEnabled(3) = False
            frmPipedata.Btn4_4.Enabled = True
            frmPipedata.Btn4_5.Enabled = True
            frmPipedata.Btn4_6.Enabled = True
            frmPipedata.Btn4_7.Enabled = True
            frmPipedata.Btn4_8.Enabled = True
            frmPipedata.Btn4_9.Enabled = True
            frmPipedata.Btn4_10.Enabled = False
            ScheduleEnabled(10) = False
            frmPipedata.Btn4_11.Enabled = False
            ScheduleEnabled(11) = False
            frmPipedata.Btn4_12.Enabled = True
            frmPipedata.Btn4_13.Enabled = True
            frmPipedata.Btn4_14.Enabled = False
            ScheduleEnabled(14) = False
            frmPipedata.Btn4_15.Enabled = False
            ScheduleEnabled(15) = False
            frmPipedata.Btn4_16.Enabled = False
            ScheduleEnabled(16) = False
            frmPipedata.Btn4_17.Enabled = True
            frmPipedata.Btn4_18.Enabled = True

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Wbol10_Headers()
            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    ''' <summary>
    ''' Matches Wbol10 except for three points. The second file is prefixed "Elboflange", a third
    ''' file is loaded from "Ftbw" as in Wbol8, and schedule buttons 10 and 11 are enabled.
    ''' </summary>
    Sub Wbol11()
        Try

            SubTab = "Wbol11a"
            TabbCount = 11
            TabbQty = 13
            MinMainSize = 6
            LowerLimit = 5
            HigherLimit = CInt(MainSize = 1)
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "PipeSTD"     'Set to the desired data file.
                DataBaseName2 = "Elboflange" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)     'Set to the desired data file.
                DataBaseName3 = "90ElbowSTD"     'Set to the desired data file.
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "PipeSTD"     'Set to the desired data file.
                DataBaseName2 = "Elboflange" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)     'Set to the desired data file.
                DataBaseName3 = "90ElbowSTD"     'Set to the desired data file.
            End If

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbol"
            DataFolder3 = "Ftbw"

            Sensor1 = 3
            Sensor2 = 3
            Sensor3 = 3

            LoadDataBase1()
            LoadDataBase2()
            ' Three loads run here, as in Wbol8, but only MainSize is clamped afterwards.
            LoadDataBase3()


            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If

            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "ASME Class"
            frmPipedata.Btn4.ToolTipText = "Schedule"
            DesigBtns()

            ChkType = "U_C_S_Z_M"

            frmPipedata.Btn3_3.Enabled = False
            ASMEClassEnabled(3) = False
            frmPipedata.Btn4_1.Enabled = False
            ScheduleEnabled(1) = False
            frmPipedata.Btn4_2.Enabled = False
            ScheduleEnabled(2) = False
            frmPipedata.Btn4_3.Enabled = False
            ScheduleEnabled(3) = False
            frmPipedata.Btn4_4.Enabled = True
            frmPipedata.Btn4_5.Enabled = True
            frmPipedata.Btn4_6.Enabled = True
            frmPipedata.Btn4_7.Enabled = True
            frmPipedata.Btn4_8.Enabled = True
            frmPipedata.Btn4_9.Enabled = True
            ' Buttons 10 and 11 are enabled on this tab. Their ScheduleEnabled slots are not set
            ' to True, so a slot cleared while Wbol10 ran remains False.
            frmPipedata.Btn4_10.Enabled = True
            frmPipedata.Btn4_11.Enabled = True
            frmPipedata.Btn4_12.Enabled = True
            frmPipedata.Btn4_13.Enabled = True
            frmPipedata.Btn4_14.Enabled = False
            ScheduleEnabled(14) = False
            frmPipedata.Btn4_15.Enabled = False
            ScheduleEnabled(15) = False
            frmPipedata.Btn4_16.Enabled = False
            ScheduleEnabled(16) = False
            frmPipedata.Btn4_17.Enabled = True
            frmPipedata.Btn4_18.Enabled = True

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Wbol11_Headers()
            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    ''' <summary>
    ''' Same steps and button states as Wbol11, but with two data files, the second prefixed
    ''' "Latroflange".
    ''' </summary>
    Sub Wbol12()
        Try

            SubTab = "Wbol12a"
            TabbCount = 12
            TabbQty = 13
            MinMainSize = 6
            LowerLimit = 5
            HigherLimit = CInt(MainSize = 1)
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "PipeSTD"     'Set to the desired data file.
                DataBaseName2 = "Latroflange" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)     'Set to the desired data file.
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "PipeSTD"     'Set to the desired data file.
                DataBaseName2 = "Latroflange" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)     'Set to the desired data file.
            End If

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbol"

            Sensor1 = 3
            Sensor2 = 3

            LoadDataBase1()
            LoadDataBase2()

            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If

            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "ASME Class"
            frmPipedata.Btn4.ToolTipText = "Schedule"
            DesigBtns()

            ChkType = "U_C_S_Z_M"

            frmPipedata.Btn3_3.Enabled = False
            ASMEClassEnabled(3) = False
            frmPipedata.Btn4_1.Enabled = False
            ScheduleEnabled(1) = False
            frmPipedata.Btn4_2.Enabled = False
            ScheduleEnabled(2) = False
            frmPipedata.Btn4_3.Enabled = False
            ScheduleEnabled(3) = False
            frmPipedata.Btn4_4.Enabled = True
            frmPipedata.Btn4_5.Enabled = True
            frmPipedata.Btn4_6.Enabled = True
            frmPipedata.Btn4_7.Enabled = True
            frmPipedata.Btn4_8.Enabled = True
            frmPipedata.Btn4_9.Enabled = True
            ' As in Wbol11, schedule buttons 10 and 11 are enabled while their ScheduleEnabled
            ' slots are left as they were.
            frmPipedata.Btn4_10.Enabled = True
            frmPipedata.Btn4_11.Enabled = True
            frmPipedata.Btn4_12.Enabled = True
            frmPipedata.Btn4_13.Enabled = True
            frmPipedata.Btn4_14.Enabled = False
            ScheduleEnabled(14) = False
            frmPipedata.Btn4_15.Enabled = False
            ScheduleEnabled(15) = False
            frmPipedata.Btn4_16.Enabled = False
            ScheduleEnabled(16) = False
            frmPipedata.Btn4_17.Enabled = True
            frmPipedata.Btn4_18.Enabled = True

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Wbol12_Headers()
            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    ''' <summary>
    ''' Uses the same ASMEClass-based naming with the prefix "Nipoflange" but only three selectors.
    ''' No Btn4 tooltip or schedule button is set, and only ASME class button 3 is disabled.
    ''' </summary>
    Sub Wbol13()
        Try

            SubTab = "Wbol13a"
            TabbCount = 13
            TabbQty = 13
            MinMainSize = 6
            LowerLimit = 5
            HigherLimit = CInt(MainSize = 1)
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "PipeSTD"     'Set to the desired data file.
                DataBaseName2 = "Nipoflange" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)     'Set to the desired data file.
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "PipeSTD"     'Set to the desired data file.
                DataBaseName2 = "Nipoflange" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)     'Set to the desired data file.
            End If

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbol"

            Sensor1 = 3
            Sensor2 = 3

            LoadDataBase1()
            LoadDataBase2()

            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If

            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "ASME Class"
            DesigBtns()

            ' This shorter ChkType goes with the three-selector layout set just above.
            ChkType = "U_C_Z_M"

            frmPipedata.Btn3_3.Enabled = False
            ASMEClassEnabled(3) = False

            ' As on the other tabs, only the first file's cell at MainSize is checked before the
            ' headers are built.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Wbol13_Headers()
            GotoForm()

        Catch
            ' Failures on this tab are reported through the same ActiveSub and ErrorCatch path as
            ' every other Sub here.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
