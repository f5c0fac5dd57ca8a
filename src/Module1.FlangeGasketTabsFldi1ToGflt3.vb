' Each public routine prepares one tab of a table view by writing module-level state and then
' handing off to shared helpers. The steps run in the same order in every routine. First it
' records the tab name, position and tab count. It then picks unit factors and the data name from
' Units and sets the folder and the Sensor1 index. Next it calls LoadDataBase1, clamps the size to
' LineQtyDbase1 and a minimum, and labels and enables the buttons. Finally it checks the selected
' ActiveDba cell, and only then builds headers and calls GotoForm.
Partial Module Module1
    Public Sub Fldi1()
        ' Any exception from the steps below goes to the Catch, which copies ActiveTab into
        ' ActiveSub before calling ErrorCatch.
        Try
            SubTab = "Fldi1a"
            ' TabbCount is this tab's position among the TabbQty tabs of the Fldi family. It is 1
            ' of 5 here, and the other Fldi routines use 2 to 5.
            TabbCount = 1
            TabbQty = 5
            MinMainSize = 5

            ' Only the exact string Imperial selects imperial output; any other Units value takes
            ' the metric branch. 2.20462 is pounds per kilogram and 25.4 is millimetres per inch,
            ' while metric sets both factors to 1.
            If Units = "Imperial" Then
                ' CHR(34) is the double-quote character, used as an inch mark; metric leaves the
                ' sign empty.
                Inchsign = CHR(34)
                WeightFactor = 2.20462
                DimFactor = 25.4
                WeightSign = "lb"
                ' The table name is the same in both branches, so the units choice changes only
                ' the factors and signs, not which Fldi table is loaded.
                DataBaseName1 = "Fldi_" & DinClass
            Else
                Inchsign = ""
                WeightFactor = 1
                DimFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Fldi_" & DinClass
            End If
            DataFolder1 = "Fldi"

            ' Sensor1 is the third index used below in ActiveDba and is fixed per tab, 9 for this
            ' one.
            Sensor1 = 9
            ' DataBaseName1, DataFolder1 and Sensor1 are all assigned before this load, and
            ' LineQtyDbase1 is read only after it.
            Call LoadDataBase1()
            ' When the table has fewer rows than MinMainSize, both checks fire. With LineQtyDbase1
            ' = 3 and MinMainSize = 5, MainSize drops to 3 and then rises to 5, so SaveSettings
            ' and Clicker each run twice and the minimum wins.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                ' SaveSettings and Clicker run only when the size actually changes.
                Call SaveSettings()
                Call Clicker()
            End If
            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                Call SaveSettings()
                Call Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "PN"
            Call DesigBtns()
            ChkType = "U_D_Z"
            ' Each disabled button is paired with the same index in DINClassEnabled, so the
            ' control and the array stay in step; a newly disabled class needs both set.
            frmPipedata.Btn2_9.Enabled = False
            DINClassEnabled(9) = False
            frmPipedata.Btn2_10.Enabled = False
            DINClassEnabled(10) = False
            frmPipedata.Btn2_11.Enabled = False
            DINClassEnabled(11) = False
            frmPipedata.Btn2_12.Enabled = False
            DINClassEnabled(12) = False

            ' A selected cell that is empty or holds the text N/A stops the routine after the
            ' message, so Fldi1_Headers and GotoForm are not called.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                Call ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            ' Headers are built only after the size has been clamped and the cell checked, and
            ' GotoForm comes last.
            Call Fldi1_Headers()
            Call GotoForm()
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub
    Public Sub Fldi2()
        Try
            SubTab = "Fldi2a"
            TabbCount = 2
            TabbQty = 5
            MinMainSize = 5

            If Units = "Imperial" Then
                Inchsign = CHR(34)
                WeightFactor = 2.20462
                DimFactor = 25.4
                WeightSign = "lb"
                DataBaseName1 = "Fldi_" & DinClass
            Else
                Inchsign = ""
                WeightFactor = 1
                DimFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Fldi_" & DinClass
            End If
            DataFolder1 = "Fldi"

            ' Fldi2 matches Fldi1 except for its tab position, Sensor1 index 15 and its header
            ' routine.
            Sensor1 = 15
            Call LoadDataBase1()
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                Call SaveSettings()
                Call Clicker()
            End If
            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                Call SaveSettings()
                Call Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "PN"
            Call DesigBtns()
            ChkType = "U_D_Z"
            frmPipedata.Btn2_9.Enabled = False
            DINClassEnabled(9) = False
            frmPipedata.Btn2_10.Enabled = False
            DINClassEnabled(10) = False
            frmPipedata.Btn2_11.Enabled = False
            DINClassEnabled(11) = False
            frmPipedata.Btn2_12.Enabled = False
            DINClassEnabled(12) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                Call ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Call Fldi2_Headers()
            Call GotoForm()
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub
    Public Sub Fldi3()
        Try
            SubTab = "Fldi3a"
            TabbCount = 3
            TabbQty = 5
            MinMainSize = 5

            If Units = "Imperial" Then
                Inchsign = CHR(34)
                WeightFactor = 2.20462
                DimFactor = 25.4
                WeightSign = "lb"
                DataBaseName1 = "Fldi_" & DinClass
            Else
                Inchsign = ""
                WeightFactor = 1
                DimFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Fldi_" & DinClass
            End If
            DataFolder1 = "Fldi"

            ' The third tab reads ActiveDba at index 23.
            Sensor1 = 23
            Call LoadDataBase1()
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                Call SaveSettings()
                Call Clicker()
            End If
            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                Call SaveSettings()
                Call Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "PN"
            Call DesigBtns()
            ChkType = "U_D_Z"

            ' Instead of disabling class buttons, this tab disables size buttons Btn1_3 and Btn1_5
            ' when DinClass equals one of these four strings exactly. DINClassEnabled is left
            ' unchanged.
            If DinClass = "160" Or DinClass = "250" Or DinClass = "320" Or DinClass = "400" Then
                frmPipedata.Btn1_3.Enabled = False
                frmPipedata.Btn1_5.Enabled = False
            End If

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                Call ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Call Fldi3_Headers()
            Call GotoForm()
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub
    Public Sub Fldi4()
        Try
            SubTab = "Fldi4a"
            TabbCount = 4
            TabbQty = 5
            MinMainSize = 5

            If Units = "Imperial" Then
                Inchsign = CHR(34)
                WeightFactor = 2.20462
                DimFactor = 25.4
                WeightSign = "lb"
                DataBaseName1 = "Fldi_" & DinClass
            Else
                Inchsign = ""
                WeightFactor = 1
                DimFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Fldi_" & DinClass
            End If
            DataFolder1 = "Fldi"

            ' Fldi4 and Fldi5 both use Sensor1 index 22 and differ only in SubTab, TabbCount and
            ' the header routine called.
            Sensor1 = 22
            Call LoadDataBase1()
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                Call SaveSettings()
                Call Clicker()
            End If
            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                Call SaveSettings()
                Call Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "PN"
            Call DesigBtns()
            ChkType = "U_D_Z"
            ' Besides classes 9 to 12, disabled as on the first two tabs, this tab also disables
            ' class 1, giving five disabled entries.
            frmPipedata.Btn2_1.Enabled = False
            DINClassEnabled(1) = False
            frmPipedata.Btn2_9.Enabled = False
            DINClassEnabled(9) = False
            frmPipedata.Btn2_10.Enabled = False
            DINClassEnabled(10) = False
            frmPipedata.Btn2_11.Enabled = False
            DINClassEnabled(11) = False
            frmPipedata.Btn2_12.Enabled = False
            DINClassEnabled(12) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                Call ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Call Fldi4_Headers()
            Call GotoForm()
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub
    Public Sub Fldi5()
        Try
            SubTab = "Fldi5a"
            TabbCount = 5
            TabbQty = 5
            MinMainSize = 5

            If Units = "Imperial" Then
                Inchsign = CHR(34)
                WeightFactor = 2.20462
                DimFactor = 25.4
                WeightSign = "lb"
                DataBaseName1 = "Fldi_" & DinClass
            Else
                Inchsign = ""
                WeightFactor = 1
                DimFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Fldi_" & DinClass
            End If
            DataFolder1 = "Fldi"

            ' With the same index 22 as Fldi4, both tabs check the same ActiveDba cell for a given
            ' MainSize.
            Sensor1 = 22
            Call LoadDataBase1()
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                Call SaveSettings()
                Call Clicker()
            End If
            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                Call SaveSettings()
                Call Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "PN"
            Call DesigBtns()
            ChkType = "U_D_Z"
            frmPipedata.Btn2_1.Enabled = False
            DINClassEnabled(1) = False
            frmPipedata.Btn2_9.Enabled = False
            DINClassEnabled(9) = False
            frmPipedata.Btn2_10.Enabled = False
            DINClassEnabled(10) = False
            frmPipedata.Btn2_11.Enabled = False
            DINClassEnabled(11) = False
            frmPipedata.Btn2_12.Enabled = False
            DINClassEnabled(12) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                Call ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Call Fldi5_Headers()
            Call GotoForm()
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub
    Public Sub Flhb1()
        Try
            SubTab = "Flhb1a"
            TabbCount = 1
            ' A TabbQty of 1 means this family has a single tab, so TabbCount can only be 1.
            TabbQty = 1
            MinMainSize = 4

            ' DimFactor is not assigned in either branch, so it keeps whatever value it already
            ' had.
            If Units = "Imperial" Then
                Inchsign = CHR(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' The table name appends Sch and, as in Fldi, is identical for both units.
                DataBaseName1 = "Flhb1" & Sch
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Flhb1" & Sch
            End If
            DataFolder1 = "Flhb"

            Sensor1 = 3
            Call LoadDataBase1()
            ' The table's upper bound is applied to MainSize first, then the minimum.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                Call SaveSettings()
                Call Clicker()
            End If
            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                Call SaveSettings()
                Call Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Schedule"
            Call DesigBtns()
            ' Eleven schedule entries are disabled here (1 to 7, 11, 12, 14 and 16), each with its
            ' ScheduleEnabled slot; other slots are not changed by this routine.
            ChkType = "U_S_Z"
            frmPipedata.Btn2_1.Enabled = False
            ScheduleEnabled(1) = False
            frmPipedata.Btn2_2.Enabled = False
            ScheduleEnabled(2) = False
            frmPipedata.Btn2_3.Enabled = False
            ScheduleEnabled(3) = False
            frmPipedata.Btn2_4.Enabled = False
            ScheduleEnabled(4) = False
            frmPipedata.Btn2_5.Enabled = False
            ScheduleEnabled(5) = False
            frmPipedata.Btn2_6.Enabled = False
            ScheduleEnabled(6) = False
            frmPipedata.Btn2_7.Enabled = False
            ScheduleEnabled(7) = False
            frmPipedata.Btn2_11.Enabled = False
            ScheduleEnabled(11) = False
            frmPipedata.Btn2_12.Enabled = False
            ScheduleEnabled(12) = False
            frmPipedata.Btn2_14.Enabled = False
            ScheduleEnabled(14) = False
            frmPipedata.Btn2_16.Enabled = False
            ScheduleEnabled(16) = False

            ' A failed cell check reports through ErrorMessageSizeSchedule rather than the class
            ' and face-type message the Fldi tabs use.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                Call ErrorMessageSizeSchedule()
                Exit Sub
            End If

            Call Flhb1_Headers()
            Call GotoForm()
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub
    Public Sub Flbs1()
        Try
            SubTab = "Flbs1a"
            TabbCount = 1
            TabbQty = 1
            ' This routine works on MainSizeBS and MinMainSizeBS, which are separate from the
            ' MainSize used by every other routine here.
            MinMainSizeBS = 3
1:
            If Units = "Imperial" Then
                Inchsign = CHR(34)
                WeightFactor = 2.20462
                DimFactor = 25.4
                WeightSign = "lb"
                ' The table name is built from Table and is identical for both units.
                DataBaseName1 = "Fla" & Table
            Else
                Inchsign = ""
                WeightFactor = 1
                DimFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Fla" & Table
            End If
            DataFolder1 = "Flbs"

            Sensor1 = 3
            Call LoadDataBase1()
            ' MainSizeBS is clamped only against the loaded table's length; no lower-bound
            ' comparison is made in this routine.
            If MainSizeBS > LineQtyDbase1 Then
                MainSizeBS = LineQtyDbase1
                Call SaveSettings()
                Call Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "BS Flange Size"
            frmPipedata.Btn2.ToolTipText = "BS Table"
            Call DesigBtns()
            ChkType = "U_T_Z"

            ' The cell check uses MainSizeBS as the row index, matching the clamp above.
            If ActiveDba(1, MainSizeBS, Sensor1) = "" Or ActiveDba(1, MainSizeBS, Sensor1) = "N/A" Then
                Call ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Call Flbs1_Headers()
            Call GotoForm()
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub
    Public Sub Gflt1()
        Try
            SubTab = "Gflt1a"
            TabbCount = 1
            TabbQty = 3
            ' Gflt1 accepts sizes from 6, while Gflt2 and Gflt3 start at 27.
            MinMainSize = 6

            ' Unlike Fldi, the table name changes with units, loading a separate _Imperial table;
            ' DimFactor is not assigned here.
            If Units = "Imperial" Then
                Inchsign = CHR(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Gflt1_Imperial"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Gflt1"
            End If
            DataFolder1 = "Gflt"

            ' Sensor1 follows the selected ASME class. With ASMEClassIndex = 2 it becomes 8, so
            ' ActiveDba is read at index 8 for the current MainSize.
            Sensor1 = 6 + ASMEClassIndex

            Call LoadDataBase1()

            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                Call SaveSettings()
                Call Clicker()
            End If

            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                Call SaveSettings()
                Call Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            Call DesigBtns()
            ChkType = "U_C_Z"
            ' Classes 6 and 7 are disabled on this tab, each with its ASMEClassEnabled slot.
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = False
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = False

            ' A failed cell check reports through ErrorMessageSizeClass, the message shared by all
            ' three Gflt tabs.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                Call ErrorMessageSizeClass()
                Exit Sub
            End If

            Call Gflt1_Headers()
            Call GotoForm()
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub
    Public Sub Gflt2()
        Try
            SubTab = "Gflt2a"
            TabbCount = 2
            TabbQty = 3
            ' With MinMainSize 27, a MainSize below 27 is raised to 27 after the upper clamp. If
            ' the table has fewer than 27 rows, 27 still wins.
            MinMainSize = 27

            If Units = "Imperial" Then
                Inchsign = CHR(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Gflt2_Imperial"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Gflt2"
            End If
            DataFolder1 = "Gflt"

            Sensor1 = 6 + ASMEClassIndex

            Call LoadDataBase1()

            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                Call SaveSettings()
                Call Clicker()
            End If

            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                Call SaveSettings()
                Call Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            Call DesigBtns()
            ChkType = "U_C_Z"
            ' This tab disables classes 5, 6 and 7, one more than Gflt1.
            frmPipedata.Btn2_5.Enabled = False
            ASMEClassEnabled(5) = False
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = False
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                Call ErrorMessageSizeClass()
                Exit Sub
            End If

            Call Gflt2_Headers()
            Call GotoForm()
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub
    Public Sub Gflt3()
        Try
            ' Gflt3 is set up like Gflt2 except for its tab position, table name and header
            ' routine.
            SubTab = "Gflt3a"
            TabbCount = 3
            TabbQty = 3
            MinMainSize = 27

            If Units = "Imperial" Then
                Inchsign = CHR(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Gflt3_Imperial"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Gflt3"
            End If
            DataFolder1 = "Gflt"

            Sensor1 = 6 + ASMEClassIndex

            Call LoadDataBase1()

            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                Call SaveSettings()
                Call Clicker()
            End If

            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                Call SaveSettings()
                Call Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            Call DesigBtns()
            ChkType = "U_C_Z"
            frmPipedata.Btn2_5.Enabled = False
            ASMEClassEnabled(5) = False
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = False
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = False

            ' The cell is read at the Sensor1 index derived from ASMEClassIndex, so a class whose
            ' entry is empty or N/A for this size stops here before headers are built.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                Call ErrorMessageSizeClass()
                Exit Sub
            End If

            Call Gflt3_Headers()
            Call GotoForm()
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub
End Module
