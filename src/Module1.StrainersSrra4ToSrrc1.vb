' Configures and labels the strainer data tabs: each Srrb1, Srrb2, Srrb3 and Srrc1 sets the shared
' tab and limit state, picks unit-dependent weight settings and a database name built from the
' active class, loads that database, and clamps MainSize to the loaded row count and the tab
' minimum. If the sensor column for the chosen size is blank or "N/A", it shows
' ErrorMessageSizeClass and stops; otherwise it fills the labels through the matching *_Headers
' sub and then calls GotoForm. The header subs read the loaded rows through ActiveDba. Every sub
' catches any exception by copying ActiveTab into ActiveSub and calling ErrorCatch.
Partial Module Module1


    ''' <summary>
    ''' Differs from the Srrb header subs: the size text comes from column 1 instead of ListCol, the
    ''' weight comes from column 8, and the class is not appended to the title.
    ''' </summary>
    Public Sub Srra4_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, 1) & ListUnitsSign & NPS & " " & Title
            ' Val gives 0 for text it cannot parse, so a blank weight cell shows "Weight = 0".
            ' Math.Round uses banker's rounding: 12.5 kg × 2.20462 = 27.55775, which shows as
            ' 27.56 lb.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 8)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            ' The two footnote labels stack upward from the status strip with 8-pixel gaps. Label6
            ' must be placed first because Label5's Top is computed from it.
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "averaged dimensions are used."

            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label5.Text = "Strainers are not standardized,"

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            ' Label7 takes half of the strip's width and is right-aligned with an 8-pixel margin.
            ' For a strip at Left 0 with Width 800, Label7 gets Width 400 and Left 0 + 800 − 400 −
            ' 8 = 392.
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same order as Srrb2, Srrb3 and Srrc1: state, units, database name, load, clamp,
    ''' buttons, sensor check, headers, GotoForm. Each step depends on values set by the earlier
    ''' ones.
    ''' </summary>
    Public Sub Srrb1()
        Try
            SubTab = "Srrb1a"
            TabbCount = 1
            TabbQty = 3
            MinMainSize = 7
            LowerLimit = 3
            HigherLimit = MainSize

            ' WeightFactor converts the stored kilogram weights for display. Imperial multiplies
            ' by 2.20462 and shows an inch mark; metric keeps the factor at 1.
            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' The last character of the class is dropped to form the name suffix, so "150#"
                ' gives "Srrb1_Imperial_150", or "Srrb1_150" in metric.
                DataBaseName1 = "Srrb1_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Srrb1_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If


            DataFolder1 = "Srrb"
            Sensor1 = 2

            ' LineQtyDbase1 is only valid after this load, so the size clamp below must come after
            ' it.
            LoadDataBase1()
            ' The upper bound is checked before the lower one. If the table has fewer rows than
            ' MinMainSize, MainSize still ends at MinMainSize. Each correction is saved and
            ' followed by Clicker.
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
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            DesigBtns()


            ChkType = "U_C_Z"

            ' Each disabled button is paired with a zero in ASMEClassEnabled at the same index, so
            ' the array matches the button state.
            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = 0
            frmPipedata.Btn2_4.Enabled = False
            ASMEClassEnabled(4) = 0
            frmPipedata.Btn2_5.Enabled = False
            ASMEClassEnabled(5) = 0
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = 0
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = 0

            ' A blank or "N/A" in the sensor column means no data for this size and class. Exit
            ' Sub skips both the header fill and GotoForm.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
                Exit Sub
            End If

            Srrb1_Headers()

            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Differs from Srrb1: it forces the class to "150#" before the database name is built, and it
    ''' also disables Btn2_2.
    ''' </summary>
    Public Sub Srrb2()
        Try
            SubTab = "Srrb2a"
            TabbCount = 2
            TabbQty = 3
            MinMainSize = 7
            LowerLimit = 3
            HigherLimit = MainSize

            ' This must come before DataBaseName1 is built; otherwise the name would carry the
            ' previous class suffix.
            If ASMEClass <> "150#" Then
                MsgBox("Active class changed to 150#!")
                ASMEClass = "150#"
                SaveSettings()
                Clicker()
            End If

            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Srrb2_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Srrb2_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If


            DataFolder1 = "Srrb"
            Sensor1 = 2

            LoadDataBase1()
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
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            DesigBtns()


            ChkType = "U_C_Z"


            ' Because the class is fixed at 150#, Btn2_2 is disabled here in addition to the 3 to
            ' 7 range that the other strainer subs disable.
            frmPipedata.Btn2_2.Enabled = False
            ASMEClassEnabled(2) = 0
            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = 0
            frmPipedata.Btn2_4.Enabled = False
            ASMEClassEnabled(4) = 0
            frmPipedata.Btn2_5.Enabled = False
            ASMEClassEnabled(5) = 0
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = 0
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = 0

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
                Exit Sub
            End If

            Srrb2_Headers()

            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub Srrb3()
        Try
            SubTab = "Srrb3a"
            TabbCount = 3
            TabbQty = 3
            ' Unlike Srrb1 and Srrb2, the smallest allowed size row here is 3, matching
            ' LowerLimit.
            MinMainSize = 3
            LowerLimit = 3
            HigherLimit = MainSize

            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Srrb3_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Srrb3_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            DataFolder1 = "Srrb"
            Sensor1 = 2

            LoadDataBase1()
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
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            DesigBtns()


            ChkType = "U_C_Z"


            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = 0
            frmPipedata.Btn2_4.Enabled = False
            ASMEClassEnabled(4) = 0
            frmPipedata.Btn2_5.Enabled = False
            ASMEClassEnabled(5) = 0
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = 0
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = 0

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
                Exit Sub
            End If

            Srrb3_Headers()

            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub Srrb1_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            ' The weight is read from column 13 here, column 12 in Srrb2_Headers and column 8 in
            ' Srrb3_Headers. Otherwise these subs share the label layout of Srra4_Headers.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 13)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "averaged dimensions are used."

            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label5.Text = "Strainers are not standardized,"

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub Srrb2_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            ' Column 12 holds the weight for the Srrb2 tables. The result goes through the same
            ' WeightFactor scaling and two-place rounding.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 12)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "averaged dimensions are used."

            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label5.Text = "Strainers are not standardized,"

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub Srrb3_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            ' Column 8 holds the weight for the Srrb3 tables.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 8)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "averaged dimensions are used."

            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label5.Text = "Strainers are not standardized,"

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
    ''' A single-tab group: TabbCount and TabbQty are both 1. It loads from the "Srrc" folder and
    ''' fills its labels through Srrc1_Headers.
    ''' </summary>
    Public Sub Srrc1()
        S = S

        Try

            SubTab = "Srrc1a"
            TabbCount = 1
            TabbQty = 1
            MinMainSize = 7
            ' Here LowerLimit equals MinMainSize (7), unlike the Srrb subs, which use 3.
            LowerLimit = 7
            HigherLimit = MainSize


            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Srrc1_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Srrc1_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            DataFolder1 = "Srrc"
            Sensor1 = 2

            LoadDataBase1()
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
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            DesigBtns()


            ChkType = "U_C_Z"


            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = 0
            frmPipedata.Btn2_4.Enabled = False
            ASMEClassEnabled(4) = 0
            frmPipedata.Btn2_5.Enabled = False
            ASMEClassEnabled(5) = 0
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = 0
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = 0

            ' Same sensor test as the Srrb subs: column 2 of the clamped size row must hold data
            ' before the headers and form are shown.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
                Exit Sub
            End If

            Srrc1_Headers()

            GotoForm()

        Catch

            ' Records the active tab before ErrorCatch runs, as every sub in this module does.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
