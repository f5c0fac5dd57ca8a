' Prepares each table view before its form is shown, for views keyed by ASME class and views keyed
' by API rating. Each Sub writes shared module state for its tab: the tab number, the unit signs
' and factors, the table name and folder, and the column to check. It then loads the table and
' clamps the active size into the table's range. Any clamp saves settings and calls Clicker. After
' button setup, the cell for the active size is checked, and a blank or "N/A" cell shows an error
' and stops before the headers and GotoForm run.
Partial Module Module1
    ''' <summary>
    ''' Second of three tabs (TabbCount 2 of TabbQty 3) on the "Orif" tables, keyed by ASME class
    ''' and MainSize, with sizes below 8 pushed up.
    ''' </summary>
    Public Sub Orif2()
        Try
            SubTab = "Orif2a"
            TabbCount = 2
            TabbQty = 3
            MinMainSize = 8
            If Units = "Imperial" Then
                ' Chr(34) is the double-quote character, used as the inch mark in imperial mode;
                ' metric leaves it empty.
                Inchsign = Chr(34)
                ' 2.20462 is pounds per kilogram; metric uses 1, so weights pass through
                ' unchanged.
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' The class string loses its last character, so "1500#" becomes "1500" and the
                ' name is "Orif_Imperial_1500"; the metric branch gives "Orif1500".
                DataBaseName1 = "Orif_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Orif" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            ' Sensor1 is the column read by the ActiveDba check at the end of setup.
            Sensor1 = 3
            DataFolder1 = "Orif"
            ' The table name and folder are assigned before this call and LineQtyDbase1 is read
            ' only after it, so the clamps below depend on this order.
            LoadDataBase1()
            ' The upper clamp runs first, so a table with fewer rows than the minimum lets the
            ' lower clamp win: with LineQtyDbase1 = 6 and MainSize = 10, MainSize goes to 6, then
            ' to 8.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                ' Each correction is saved and Clicker is called straight away, so an adjusted
                ' size persists even if the final cell check fails.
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
            ' The Enabled changes below come after DesigBtns, so they apply on top of whatever
            ' state it leaves.
            DesigBtns()
            ChkType = "U_C_Z"
            ' Class buttons 1 and 3 to 7 are disabled and recorded in ASMEClassEnabled, leaving
            ' button 2 as the only class button this code does not turn off.
            frmPipedata.Btn2_1.Enabled = False
            ASMEClassEnabled(1) = "False"
            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = "False"
            frmPipedata.Btn2_4.Enabled = False
            ASMEClassEnabled(4) = "False"
            frmPipedata.Btn2_5.Enabled = False
            ASMEClassEnabled(5) = "False"
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = "False"
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = "False"
            ' Both ActiveDba calls run because Or does not short-circuit. A blank or "N/A" cell at
            ' row MainSize, column 3 ends setup with ErrorMessageSizeClass before headers are
            ' built or the form is shown.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClass() : Exit Sub
            ' Headers are built before GotoForm, so the form is shown only after this tab's labels
            ' are set.
            Orif2_Headers()
            GotoForm()
            Exit Sub
        Catch
            ActiveSub = ActiveTab
            ErrorCatch() : Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Third tab of the same "Orif" group; it matches Orif2 up to the button setup.
    ''' </summary>
    Public Sub Orif3()
        Try
            SubTab = "Orif3a"
            TabbCount = 3
            TabbQty = 3
            MinMainSize = 8
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Orif_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Orif" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            Sensor1 = 3
            DataFolder1 = "Orif"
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
            ' Unlike Orif2, only the buttons are disabled here; ChkType and ASMEClassEnabled keep
            ' whatever values they already had.
            frmPipedata.Btn2_1.Enabled = False
            frmPipedata.Btn2_3.Enabled = False
            frmPipedata.Btn2_4.Enabled = False
            frmPipedata.Btn2_5.Enabled = False
            frmPipedata.Btn2_6.Enabled = False
            frmPipedata.Btn2_7.Enabled = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClass() : Exit Sub
            Orif3_Headers()
            GotoForm()
            Exit Sub
        Catch
            ActiveSub = ActiveTab
            ErrorCatch() : Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' First of two tabs on the "Fl6b" tables, which are selected by APIRatingIndex and clamped on
    ''' MainSizeAPI rather than ASMEClass and MainSize.
    ''' </summary>
    Public Sub Fl6b1()
        Try
            SubTab = "Fl6b1a"
            TabbCount = 1
            TabbQty = 2
            MinMainSizeAPI = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' The rating index is appended as is, so APIRatingIndex 2 gives "Fl6b2_Imperial",
                ' or "Fl6b2" in metric.
                DataBaseName1 = "Fl6b" & APIRatingIndex & "_Imperial"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Fl6b" & APIRatingIndex
            End If
            DataFolder1 = "Fl6b"
            ' Column 21 is checked at the end of this tab; Fl6b2 checks column 3 of the same
            ' tables.
            Sensor1 = 21
            LoadDataBase1()
            ' A rating above 3 is set back to 3, saved and followed by Clicker. This runs after
            ' LoadDataBase1, so the table name for this load was built from the index as it stood
            ' before the change.
            If APIRatingIndex > 3 Then APIRatingIndex = 3 : SaveSettings() : Clicker()
            ' Same clamp order as the ASME views, but on MainSizeAPI with a floor of 3.
            If MainSizeAPI > LineQtyDbase1 Then
                MainSizeAPI = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If
            If MainSizeAPI < MinMainSizeAPI Then
                MainSizeAPI = MinMainSizeAPI
                SaveSettings()
                Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "API Size"
            frmPipedata.Btn2.ToolTipText = "API Rating"
            DesigBtns()
            ChkType = "U_A_Z"
            ' Rating buttons 4 to 6 are disabled and flagged False in APIRatingEnabled, matching
            ' the cap of 3 above.
            frmPipedata.Btn2_4.Enabled = False
            APIRatingEnabled(4) = False
            frmPipedata.Btn2_5.Enabled = False
            APIRatingEnabled(5) = False
            frmPipedata.Btn2_6.Enabled = False
            APIRatingEnabled(6) = False
            ' A blank or "N/A" cell calls ErrorMessageSizeRating, the rating counterpart of the
            ' class message used by the ASME views.
            If ActiveDba(1, MainSizeAPI, Sensor1) = "" Or ActiveDba(1, MainSizeAPI, Sensor1) = "N/A" Then ErrorMessageSizeRating() : Exit Sub
            Fl6b1_Headers()
            GotoForm()
            Exit Sub
        Catch
            ActiveSub = ActiveTab
            ErrorCatch() : Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Second "Fl6b" tab; same flow as Fl6b1, but it checks column 3 and shows a message before
    ''' either size clamp.
    ''' </summary>
    Public Sub Fl6b2()
        Try
            SubTab = "Fl6b2a"
            TabbCount = 2
            TabbQty = 2
            MinMainSizeAPI = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Fl6b" & APIRatingIndex & "_Imperial"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Fl6b" & APIRatingIndex
            End If
            DataFolder1 = "Fl6b"
            Sensor1 = 3
            LoadDataBase1()
            If APIRatingIndex > 3 Then APIRatingIndex = 3 : SaveSettings() : Clicker()
            If MainSizeAPI > LineQtyDbase1 Then
                ' The message appears before MainSizeAPI changes, so the user is told while the
                ' old size is still set.
                MsgBox("Active size will change!")
                MainSizeAPI = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If
            If MainSizeAPI < MinMainSizeAPI Then
                MsgBox("Active size will change!")
                MainSizeAPI = MinMainSizeAPI
                SaveSettings()
                Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "API Size"
            frmPipedata.Btn2.ToolTipText = "API Rating"
            DesigBtns()
            ChkType = "U_A_Z"
            frmPipedata.Btn2_4.Enabled = False
            APIRatingEnabled(4) = False
            frmPipedata.Btn2_5.Enabled = False
            APIRatingEnabled(5) = False
            frmPipedata.Btn2_6.Enabled = False
            APIRatingEnabled(6) = False
            If ActiveDba(1, MainSizeAPI, Sensor1) = "" Or ActiveDba(1, MainSizeAPI, Sensor1) = "N/A" Then ErrorMessageSizeRating() : Exit Sub
            Fl6b2_Headers()
            GotoForm()
            Exit Sub
        Catch
            ActiveSub = ActiveTab
            ErrorCatch() : Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' First of two "Flbx" tabs; the table name is "FlbxWN" plus the rating index, and column 2 is
    ''' checked at the end.
    ''' </summary>
    Public Sub Flbx1()
        Try
            SubTab = "Flbx1a"
            TabbCount = 1
            TabbQty = 2
            MinMainSizeAPI = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "FlbxWN" & APIRatingIndex & "_Imperial"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "FlbxWN" & APIRatingIndex
            End If
            DataFolder1 = "Flbx"
            Sensor1 = 2
            LoadDataBase1()
            ' This family needs a rating index of at least 4, the reverse of the Fl6b cap. As
            ' there, the change comes after LoadDataBase1.
            If APIRatingIndex < 4 Then APIRatingIndex = 4 : SaveSettings() : Clicker()
            If MainSizeAPI > LineQtyDbase1 Then
                MainSizeAPI = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If
            If MainSizeAPI < MinMainSizeAPI Then
                ' Only the lower clamp shows a message in this tab; a size past the table end is
                ' cut back without one.
                MsgBox("Active size will change!")
                MainSizeAPI = MinMainSizeAPI
                SaveSettings()
                Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "API Size"
            frmPipedata.Btn2.ToolTipText = "API Rating"
            DesigBtns()
            ChkType = "U_A_Z"
            ' Rating buttons 1 to 3 are disabled to match the floor of 4 set above.
            frmPipedata.Btn2_1.Enabled = False
            APIRatingEnabled(1) = False
            frmPipedata.Btn2_2.Enabled = False
            APIRatingEnabled(2) = False
            frmPipedata.Btn2_3.Enabled = False
            APIRatingEnabled(3) = False
            If ActiveDba(1, MainSizeAPI, Sensor1) = "" Or ActiveDba(1, MainSizeAPI, Sensor1) = "N/A" Then ErrorMessageSizeRating() : Exit Sub
            Flbx1_Headers()
            GotoForm()
            Exit Sub
        Catch
            ActiveSub = ActiveTab
            ErrorCatch() : Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Second "Flbx" tab; same as Flbx1 but it loads the "FlbxBT" tables and shows a message on
    ''' both clamps.
    ''' </summary>
    Public Sub Flbx2()
        Try
            SubTab = "Flbx2a"
            TabbCount = 2
            TabbQty = 2
            MinMainSizeAPI = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "FlbxBT" & APIRatingIndex & "_Imperial"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "FlbxBT" & APIRatingIndex
            End If
            DataFolder1 = "Flbx"
            Sensor1 = 2
            LoadDataBase1()
            If APIRatingIndex < 4 Then APIRatingIndex = 4 : SaveSettings() : Clicker()
            If MainSizeAPI > LineQtyDbase1 Then
                MsgBox("Active size will change!")
                MainSizeAPI = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If
            If MainSizeAPI < MinMainSizeAPI Then
                MsgBox("Active size will change!")
                MainSizeAPI = MinMainSizeAPI
                SaveSettings()
                Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "API Size"
            frmPipedata.Btn2.ToolTipText = "API Rating"
            DesigBtns()
            ChkType = "U_A_Z"
            frmPipedata.Btn2_1.Enabled = False
            APIRatingEnabled(1) = False
            frmPipedata.Btn2_2.Enabled = False
            APIRatingEnabled(2) = False
            frmPipedata.Btn2_3.Enabled = False
            APIRatingEnabled(3) = False
            If ActiveDba(1, MainSizeAPI, Sensor1) = "" Or ActiveDba(1, MainSizeAPI, Sensor1) = "N/A" Then ErrorMessageSizeRating() : Exit Sub
            Flbx2_Headers()
            GotoForm()
            Exit Sub
        Catch
            ActiveSub = ActiveTab
            ErrorCatch() : Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Flange view on the "FlcFlg" tables. MainSize is kept between MinMainSize and the table end.
    ''' </summary>
    Public Sub Flco1()
        ' This is the first of three tabs on the same tables; only the tab number, the checked
        ' column and, in Flco2, the size floor differ between them.
        Try
            SubTab = "Flco1a"
            TabbCount = 1
            TabbQty = 3
            MinMainSize = 8
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                ' DimFactor is 25.4 millimetres per inch in imperial mode and 1 in metric. Both
                ' branches build the same name, "FlcFlg" plus the class number, for example
                ' "FlcFlg1500".
                DimFactor = 25.4
                WeightSign = "lb"
                DataBaseName1 = "FlcFlg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                DimFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "FlcFlg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            DataFolder1 = "Flco"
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
            ' Only class buttons 1 and 3 are turned off in this family, and ASMEClassEnabled gets
            ' Boolean False here rather than the string "False" used in Orif2.
            frmPipedata.Btn2_1.Enabled = False
            ASMEClassEnabled(1) = False
            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClass() : Exit Sub
            Flco1_Headers()
            GotoForm()
            Exit Sub
        Catch
            ActiveSub = ActiveTab
            ErrorCatch() : Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Middle "FlcFlg" tab; it uses the same tables as Flco1 and Flco3 but checks column 11 and
    ''' allows smaller sizes for the two highest classes.
    ''' </summary>
    Public Sub Flco2()
        Try
            SubTab = "Flco2a"
            TabbCount = 2
            TabbQty = 3
            ' For "1500#" or "2500#" the floor drops to 4, so MainSize 5 stays 5 there but becomes
            ' 8 under "300#".
            If ASMEClass = "1500#" Or ASMEClass = "2500#" Then
                MinMainSize = 4
            Else
                MinMainSize = 8
            End If
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                DimFactor = 25.4
                WeightSign = "lb"
                DataBaseName1 = "FlcFlg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                DimFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "FlcFlg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            DataFolder1 = "Flco"
            ' Column 11 is checked at the end, instead of column 2 used by Flco1 and Flco3.
            Sensor1 = 11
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
            frmPipedata.Btn2_1.Enabled = False
            ASMEClassEnabled(1) = False
            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClass() : Exit Sub
            Flco2_Headers()
            GotoForm()
            Exit Sub
        Catch
            ActiveSub = ActiveTab
            ErrorCatch() : Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Third "FlcFlg" tab; it repeats Flco1 apart from the tab number and the headers routine it
    ''' calls.
    ''' </summary>
    Public Sub Flco3()
        Try
            SubTab = "Flco3a"
            TabbCount = 3
            TabbQty = 3
            MinMainSize = 8
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                DimFactor = 25.4
                WeightSign = "lb"
                DataBaseName1 = "FlcFlg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                DimFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "FlcFlg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            DataFolder1 = "Flco"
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
            frmPipedata.Btn2_1.Enabled = False
            ASMEClassEnabled(1) = False
            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = False
            ' The check uses column 2, the same cell Flco1 reads, so both tabs fail or pass
            ' together for a given size and class.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClass() : Exit Sub
            Flco3_Headers()
            GotoForm()
            Exit Sub
        Catch
            ActiveSub = ActiveTab
            ErrorCatch() : Exit Sub
        End Try
    End Sub
End Module
