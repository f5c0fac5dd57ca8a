' Seeds stored default settings, clears backup files from sector folders, reads the sector list,
' enables menus and tabs on frmPipedata, computes a steel cylinder weight, and prepares four
' line-blank tabs. Each Blnu routine fills shared state (tab position, unit factors, database name
' and folder, Sensor1), calls LoadDataBase1, keeps MainSize between 6 and the loaded row count,
' sets button tooltips, checks the selected cell, then builds headers and calls GotoForm. KillBaks
' depends on LoadSectors to fill Sector and SectorQty first. Failures go through ErrorCatch after
' ActiveSub is set.
Partial Module Module1


    ''' <summary>
    ''' Each value is assigned to its shared variable and then saved at once by its matching Save
    ''' routine, so the save always stores the new value. If an exception occurs partway, the pairs
    ''' already run stay saved and the rest are skipped.
    ''' </summary>
    Public Sub AddDefaultSettings()
        Try

            ' Each Blnu routine later clamps MainSize to the loaded row count, so this default can
            ' be lowered there.
            MainSize = 17
            SaveMainSize()
            MainSizeGrtj1 = 3
            SaveMainSizeGrtj1()
            MainSizeGrtj2 = 3
            SaveMainSizeGrtj2()
            MainSizeGrtj3 = 3
            SaveMainSizeGrtj3()
            SmallSize = 14
            SaveSmallSize()
            ASMEClass = "300#"
            SaveASMEClass()
            ASMEClass2 = "150#"
            SaveASMEClass2()
            Face = "RF"
            SaveFace()
            Sch = "STD"
            SaveSch()
            Rating = "3000#"
            SaveRating()
            ValveClass = "800#"
            SaveValveClass()
            Actuator = "Lever"
            SaveActuator()
            MatGroup = 1
            SaveMatGroup()
            PressMet = 13.8
            SavePressMet()
            TempMet = 200
            SaveTempMet()
            PressImp = 230
            SavePressImp()
            TempImp = 300
            SaveTempImp()
            Material = "Carbon Steel"
            SaveMaterial()
            FullorEmpty = "Full"
            SaveFullorEmpty()
            InsThkIndex = 2
            SaveInsThkIndex()
            InsThk2Index = 2
            SaveInsThk2Index()
            ' Wall thickness and nominal bores are kept as strings, unlike the numeric sizes
            ' above.
            PipeWallThk = "7.11"
            SavePipeWallThk()
            PipeNominalBore = "6"
            SavePipeNominalBore()
            PipeNominalBore2 = "2"
            SavePipeNominalBore2()
            AmbTemp = 86
            SaveAmbTemp()
            DesTemp = 176
            SaveDesTemp()
            Length = 2000
            SaveLength()
            APIRatingIndex = 1
            SaveAPIRatingIndex()
            DinClass = "40"
            SaveDinClass()
            Table = "D"
            SaveTable()

            MainSizeBS = 6
            SaveMainSizeBS()
            ISO_NutSize = 6
            SaveISO_NutSize()
            UNC_NutSize = 6
            SaveUNC_NutSize()

            MainSizeAPI = 6
            SaveMainSizeAPI()

        Catch
            ' The routine's own name goes into ActiveSub here, whereas the other routines in this
            ' module pass ActiveTab.
            ActiveSub = "AddDefaultSettings"
            ErrorCatch()
        End Try

    End Sub

    Public Sub KillBaks()
        ' Kill raises an error when no file matches, so Resume Next lets the loop go on to the
        ' next sector.
        On Error Resume Next
        LoadSectors()
        ' Sector holds names at odd indices and counts at even ones, so stepping by 2 from 1
        ' visits only names. With SectorQty 3, x takes 1, 3 and 5.
        For x = 1 To SectorQty * 2 Step 2
            ' Only four-character names are used as folder names under Database.
            If Len(Sector(x)) = 4 Then
                A = Sector(x)
                Kill("Database/" + A + "/*.bak")
            End If
        Next x
    End Sub

    Public Sub LoadSectors()
        Try
            Any_x = 1
            c = 1
            ' The relative path is resolved against the process's current directory.
            Using MyReader As New System.IO.StreamReader("DataBase/Gensets/Sectors.set")
                Do While MyReader.Peek() > -1
                    something = MyReader.ReadLine()
                    If Any_x = 1 Then Sector(c) = something
                    If Any_x = 2 Then DbaseQty(c) = something
                    c = c + 1
                    Any_x = Any_x + 1
                    If Any_x = 3 Then Any_x = 1
                Loop
            End Using
            ' Six lines leave c at 7, giving SectorQty 3. An empty file gives 0, so KillBaks loops
            ' zero times.
            SectorQty = (c - 1) / 2
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Enables a smaller set of menus and tabs than TurnOnDevMenus, with only the first one or two
    ''' tabs of each group.
    ''' </summary>
    Public Sub TurnOnBetaMenus()
        Try
            frmPipedata.mnuFlanges.Enabled = True
            frmPipedata.FlangeTab1.Enabled = True
            frmPipedata.FlangeTab2.Enabled = True
            frmPipedata.mnuFittings.Enabled = True
            frmPipedata.FittingTab1.Enabled = True
            frmPipedata.mnuValves.Enabled = True
            frmPipedata.ValveTab1.Enabled = True
            frmPipedata.mnuPipe.Enabled = True
            frmPipedata.PipeTab1.Enabled = True

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try


    End Sub


    ''' <summary>
    ''' Enables every menu and tab group listed, including line blanks, gaskets, nuts, strainers,
    ''' welded branches and spacing.
    ''' </summary>
    Public Sub TurnOnDevMenus()
        Try
            frmPipedata.mnuFlanges.Enabled = True
            frmPipedata.FlangeTab1.Enabled = True
            frmPipedata.FlangeTab2.Enabled = True
            frmPipedata.FlangeTab3.Enabled = True
            frmPipedata.FlangeTab4.Enabled = True
            frmPipedata.FlangeTab5.Enabled = True
            frmPipedata.FlangeTab6.Enabled = True
            frmPipedata.FlangeTab7.Enabled = True
            frmPipedata.FlangeTab8.Enabled = True
            frmPipedata.FlangeTab9.Enabled = True
            frmPipedata.FlangeTab10.Enabled = True
            frmPipedata.FlangeTab11.Enabled = True
            frmPipedata.mnuFittings.Enabled = True
            frmPipedata.FittingTab1.Enabled = True
            frmPipedata.FittingTab2.Enabled = True
            frmPipedata.FittingTab3.Enabled = True
            frmPipedata.mnuGaskets.Enabled = True
            frmPipedata.GasketTab1.Enabled = True
            frmPipedata.GasketTab2.Enabled = True
            frmPipedata.GasketTab3.Enabled = True
            frmPipedata.mnuValves.Enabled = True
            frmPipedata.ValveTab1.Enabled = True
            frmPipedata.ValveTab2.Enabled = True
            frmPipedata.ValveTab3.Enabled = True
            frmPipedata.ValveTab4.Enabled = True
            frmPipedata.mnuLineBlanks.Enabled = True
            frmPipedata.mnuPipe.Enabled = True
            frmPipedata.PipeTab1.Enabled = True
            frmPipedata.PipeTab2.Enabled = True
            frmPipedata.mnuWeldedBranches.Enabled = True
            frmPipedata.mnuNuts.Enabled = True
            frmPipedata.mnuStrainers.Enabled = True
            frmPipedata.StrainersTab1.Enabled = True
            frmPipedata.StrainersTab2.Enabled = True
            frmPipedata.StrainersTab3.Enabled = True
            frmPipedata.StrainersTab4.Enabled = True
            frmPipedata.StrainersTab5.Enabled = True
            frmPipedata.mnuSpacing.Enabled = True
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
    Public Sub CalcCylWeight()
        Try
            ' 3.14 stands for pi, so this is the circular area times length times 7.8. With dia
            ' and Length in millimetres and density 7.8 g/cm3, the factor 7.8/1000000 gives kg.
            ' Example: dia 100, Length 2000 gives 7850 * 2000 * 7.8 / 1000000 = 122.46 kg.
            Weight = 3.14 * dia ^ 2 / 4 * Length * 7.8 / 1000000.0 'kg
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub Blnu1()
        ' All shared state below is set before LoadDataBase1 is called.
        Try
            SubTab = "Blnu1a"
            TabbCount = 1
            TabbQty = 4
            MinMainSize = 6
            If Units = "Imperial" Then
                ' Chr(34) is the double-quote character, used as the inch mark.
                Inchsign = Chr(34)
                WeightFactor = 2.20462 'kg's to lb's
                ' 25.4 is millimetres per inch.
                DimFactor = 25.4
                WeightSign = "lb"
                ' Str puts a leading space before positive numbers, which Trim removes, and Mid
                ' drops the last character of ASMEClass. With index 2 and class "300#" this gives
                ' "Blnu1_2_300_Inches". An empty ASMEClass makes the Mid length negative and
                ' throws, which lands in the Catch.
                DataBaseName1 = "Blnu1_" + Trim(Str(ASMEClassIndex)) + "_" + Mid(ASMEClass, 1, Len(ASMEClass) - 1) + "_Inches"
                ' A ring-type-joint face swaps in the Blnu1a file of the same class.
                If Face = "RTJ" Then DataBaseName1 = "Blnu1a_" + Trim(Str(ASMEClassIndex)) + "_" + Mid(ASMEClass, 1, Len(ASMEClass) - 1) + "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                DimFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Blnu1_" + Trim(Str(ASMEClassIndex)) + "_" + Mid(ASMEClass, 1, Len(ASMEClass) - 1) + "_Millimetres"
                If Face = "RTJ" Then DataBaseName1 = "Blnu1a_" + Trim(Str(ASMEClassIndex)) + "_" + Mid(ASMEClass, 1, Len(ASMEClass) - 1) + "_Millimetres"
            End If
            DataFolder1 = "Blnu"
            Sensor1 = 3
            LoadDataBase1()
            ' For example, MainSize 17 with 12 loaded rows becomes 12, is saved, and Clicker runs.
            ' If fewer than 6 rows load, the next line then raises it to 6, past the last row.
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            frmPipedata.Btn3.ToolTipText = "Face Type"
            DesigBtns()
            ' The F in this check type matches the face selection that this tab offers.
            ChkType = "U_F_C_Z"
            ' An empty or "N/A" cell at row MainSize, column Sensor1 of the first dataset shows
            ' the size/class/face error and exits before headers or the form are shown.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClassFaceType() : Exit Sub
            Blnu1_Headers()
            GotoForm()
            Exit Sub
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the same Blnu1 or Blnu1a database as Blnu1 and differs only in TabbCount and the
    ''' header routine.
    ''' </summary>
    Public Sub Blnu2()
        Try
            SubTab = "Blnu2a"
            TabbCount = 2
            TabbQty = 4
            MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462 'kg's to lb's
                DimFactor = 25.4
                WeightSign = "lb"
                DataBaseName1 = "Blnu1_" + Trim(Str(ASMEClassIndex)) + "_" + Mid(ASMEClass, 1, Len(ASMEClass) - 1) + "_Inches"
                If Face = "RTJ" Then DataBaseName1 = "Blnu1a_" + Trim(Str(ASMEClassIndex)) + "_" + Mid(ASMEClass, 1, Len(ASMEClass) - 1) + "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                DimFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Blnu1_" + Trim(Str(ASMEClassIndex)) + "_" + Mid(ASMEClass, 1, Len(ASMEClass) - 1) + "_Millimetres"
                If Face = "RTJ" Then DataBaseName1 = "Blnu1a_" + Trim(Str(ASMEClassIndex)) + "_" + Mid(ASMEClass, 1, Len(ASMEClass) - 1) + "_Millimetres"
            End If
            DataFolder1 = "Blnu"
            Sensor1 = 3
            LoadDataBase1()
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            frmPipedata.Btn3.ToolTipText = "Face Type"
            DesigBtns()
            ChkType = "U_F_C_Z"
            ' The same cell check as Blnu1, run against the same database.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClassFaceType() : Exit Sub
            Blnu2_Headers()
            GotoForm()
            Exit Sub
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Has no face branch, so the database name depends only on units and ASME class. Btn3's
    ''' tooltip is not set here.
    ''' </summary>
    Public Sub Blnu3()
        Try
            SubTab = "Blnu3a"
            TabbCount = 3
            TabbQty = 4
            MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462 'kg's to lb's
                DimFactor = 25.4
                WeightSign = "lb"
                ' Same naming rule as Blnu1 with prefix Blnu3_, e.g. "Blnu3_2_300_Inches".
                DataBaseName1 = "Blnu3_" + Trim(Str(ASMEClassIndex)) + "_" + Mid(ASMEClass, 1, Len(ASMEClass) - 1) + "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                DimFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Blnu3_" + Trim(Str(ASMEClassIndex)) + "_" + Mid(ASMEClass, 1, Len(ASMEClass) - 1) + "_Millimetres"
            End If
            DataFolder1 = "Blnu"
            Sensor1 = 3
            LoadDataBase1()
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            DesigBtns()
            ' Without the F the check drops face type, matching the missing face branch.
            ChkType = "U_C_Z"
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClassFaceType() : Exit Sub
            Blnu3_Headers()
            GotoForm()
            Exit Sub
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    ''' <summary>
    ''' Shares the Blnu3 database and differs from Blnu3 only in TabbCount and the header routine.
    ''' </summary>
    Public Sub Blnu4()
        Try
            SubTab = "Blnu4a"
            TabbCount = 4
            TabbQty = 4
            MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462 'kg's to lb's
                DimFactor = 25.4
                WeightSign = "lb"
                DataBaseName1 = "Blnu3_" + Trim(Str(ASMEClassIndex)) + "_" + Mid(ASMEClass, 1, Len(ASMEClass) - 1) + "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                DimFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Blnu3_" + Trim(Str(ASMEClassIndex)) + "_" + Mid(ASMEClass, 1, Len(ASMEClass) - 1) + "_Millimetres"
            End If
            DataFolder1 = "Blnu"
            Sensor1 = 3
            LoadDataBase1()
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            DesigBtns()
            ChkType = "U_C_Z"
            ' An empty or "N/A" cell stops the routine before Blnu4_Headers and GotoForm run.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClassFaceType() : Exit Sub
            Blnu4_Headers()
            GotoForm()
            Exit Sub
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub



End Module
