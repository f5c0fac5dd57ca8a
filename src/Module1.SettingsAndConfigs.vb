' Stores the program's per-user settings and unit configuration, mostly in the current user's
' registry, and derives unit-dependent labels and conversion factors from them. LoadSettings runs
' a fixed sequence of per-setting loaders. If MainSize is still zero afterwards, it adds defaults
' and saves them, then turns the loaded Face, ASMEClass and Sch strings into indexes. SaveSettings
' writes the same settings in the same order. LoadConfigs and SaveConfigs handle the unit choices
' that other code reads through module-level fields such as DimFactor and PressureSign, and
' InitializeforDistribution wipes the registry tree, writes a baseline state and ends the process.
Option Strict Off
Option Explicit On
Imports System.IO


Partial Module Module1


    Sub LoadSettings()
        Try

            ' MainSize is cleared first, so a zero after the loaders is the cue to write defaults;
            ' a value left over from an earlier load would otherwise suppress that pass.
            MainSize = 0

            Dim ActTabPart1 As String = Mid(ActiveTab, 1, 4)

            LoadMainSize()
            LoadSmallSize()
            LoadASMEClass()
            LoadASMEClass2()
            LoadFace()
            LoadSch()
            LoadRating()
            LoadActuator()
            LoadValveClass()
            LoadMatGroup()
            LoadPressMet()
            LoadTempMet()
            LoadPressImp()
            LoadTempImp()
            LoadFullorEmpty()
            LoadMaterial()
            LoadInsThkIndex()
            LoadInsThk2Index()
            LoadPipeWallThk()
            LoadPipeNominalBore()
            LoadPipeNominalBore2()
            LoadAmbTemp()
            LoadDesTemp()
            LoadLength()
            LoadAPIRatingIndex()
            LoadDinClass()
            LoadTable()
            LoadMainSizeGrtj1()
            LoadMainSizeGrtj2()
            LoadMainSizeGrtj3()
            LoadMainSizeBS()
            LoadISO_NutSize()
            LoadUNC_NutSize()
            LoadMainSizeAPI()

            A = A

            ' Defaults are saved straight away, so the next LoadSettings finds stored values and
            ' skips this branch.
            If MainSize = 0 Then
                AddDefaultSettings()
                SaveSettings()
            End If

            ' Any Face other than exactly "RF", including an empty string, maps to index 2.
            If Face = "RF" Then FaceIndex = 1 Else FaceIndex = 2

            ' These are exact, case-sensitive matches: "300#" gives 2, while a class outside these
            ' seven strings leaves ASMEClassIndex at whatever value it already held.
            If ASMEClass = "150#" Then ASMEClassIndex = 1
            If ASMEClass = "300#" Then ASMEClassIndex = 2
            If ASMEClass = "400#" Then ASMEClassIndex = 3
            If ASMEClass = "600#" Then ASMEClassIndex = 4
            If ASMEClass = "900#" Then ASMEClassIndex = 5
            If ASMEClass = "1500#" Then ASMEClassIndex = 6
            If ASMEClass = "2500#" Then ASMEClassIndex = 7

            ' Same pattern for the 18 schedule strings in list order: "STD" gives 8 and "XXS"
            ' gives 18, while unrecognised text leaves ScheduleIndex unchanged.
            If Sch = "5s" Then ScheduleIndex = 1
            If Sch = "5" Then ScheduleIndex = 2
            If Sch = "10s" Then ScheduleIndex = 3
            If Sch = "10" Then ScheduleIndex = 4
            If Sch = "20" Then ScheduleIndex = 5
            If Sch = "30" Then ScheduleIndex = 6
            If Sch = "40s" Then ScheduleIndex = 7
            If Sch = "STD" Then ScheduleIndex = 8
            If Sch = "40" Then ScheduleIndex = 9
            If Sch = "60" Then ScheduleIndex = 10
            If Sch = "80s" Then ScheduleIndex = 11
            If Sch = "XS" Then ScheduleIndex = 12
            If Sch = "80" Then ScheduleIndex = 13
            If Sch = "100" Then ScheduleIndex = 14
            If Sch = "120" Then ScheduleIndex = 15
            If Sch = "140" Then ScheduleIndex = 16
            If Sch = "160" Then ScheduleIndex = 17
            If Sch = "XXS" Then ScheduleIndex = 18


            PipeNominalBore = PipeNominalBore

            ' Only "Inches" selects the NPS label; any other ListUnits value selects DN, and the
            ' label not in use is blanked.
            If ListUnits = "Inches" Then
                NPS = "NPS"
                DN = ""
            Else
                NPS = ""
                DN = "DN"
            End If

            PipeNominalBore = PipeNominalBore

        Catch
            ' ActiveSub receives the active tab name rather than a sub name, so the error report
            ' points at the tab in use.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Sub SaveSettings()
        ' Resume Next lets a failing saver fall through to the next one, so one bad setting does
        ' not stop the rest from being written, and no error is reported.
        On Error Resume Next

        Dim ActTabPart1 As String = Mid(ActiveTab, 1, 4)

        SaveMainSize()
        SaveSmallSize()
        SaveASMEClass()
        SaveASMEClass2()
        SaveFace()
        SaveSch()
        SaveRating()
        SaveActuator()
        SaveValveClass()
        SaveMatGroup()
        SavePressMet()
        SaveTempMet()
        SavePressImp()
        SaveTempImp()
        SaveFullorEmpty()
        SaveMaterial()
        SaveInsThkIndex()
        SaveInsThk2Index()
        SavePipeWallThk()
        SavePipeNominalBore()
        SavePipeNominalBore2()
        SaveAmbTemp()
        SaveDesTemp()
        SaveLength()
        SaveAPIRatingIndex()
        SaveDinClass()
        SaveTable()
        SaveMainSizeGrtj1()
        SaveMainSizeGrtj2()
        SaveMainSizeGrtj3()
        SaveMainSizeBS()
        SaveISO_NutSize()
        SaveUNC_NutSize()
        SaveMainSizeAPI()

    End Sub

    Sub InitializeforDistribution()

        ' DeleteSubKeyTree removes every stored value under the program key, so everything written
        ' below forms a fresh baseline; it throws if the key is absent, and this sub has no
        ' handler.
        KillBaks()

        My.Computer.Registry.CurrentUser.DeleteSubKeyTree("Software\Belmenex\Pipedata-Pro 15.0\")

        frmPipedata.ToolStripButton15.Width = 40

        SaveRevForPinging()

        ActiveTab = "Flan1"
        SaveActiveTab()

        TabListQty = 1
        TabListTab(1) = "Flan1"
        SaveTablist()

        TablistIndex = 1
        SaveTabListIndex()

        Units = "Imperial"
        ListUnits = "Inches"
        DegUnits = "Fahrenheit"
        Fractionize = "No"
        GapIndex = 1
        SaveConfigs()

        ' Zero size and position are stored as the window geometry.
        frmPipedataTop = 0
        frmPipedataLeft = 0
        frmPipedataWidth = 0
        frmPipedataHeight = 0
        SaveSizeAndLocation()

        ' Re-reading the configs just written brings the derived unit factors and signs into line
        ' with the Imperial baseline.
        LoadConfigs()

        SaveUnRegisteredLicense()

        NetLicPath = ""
        SaveNetlicPath()

        ActiveTab = "Flan1"
        SaveActiveTab()

        WhiteBlock()

        ' The End that follows terminates the whole process, so no caller code after
        ' InitializeforDistribution runs.
        Clicker()
        End

    End Sub

    Sub LoadConfigs()

        Try
            ' Absent values come back as an empty string, or 0 for GapIndex, and Option Strict Off
            ' lets the returned Object convert implicitly to each field's type.
            Units = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Configs", "Units", "")
            ListUnits = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Configs", "ListUnits", "")
            DegUnits = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Configs", "DegUnits", "")
            Fractionize = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Configs", "Fractionize", "")
            GapIndex = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Configs", "GapIndex", 0)

            ' An empty Units is treated as a first run, and all five values are reset and written
            ' back; other values that are empty while Units is set stay empty.
            If Units = "" Then
                Units = "Imperial"
                ListUnits = "Inches"
                DegUnits = "Fahrenheit"
                Fractionize = "No"
                GapIndex = 1
                SaveConfigs()
            End If
            GapIndex = GapIndex

            ' Anything other than "Imperial" takes the metric branch, where DimFactor and
            ' InvDimFactor swap between 1 and 25.4. For example, 100 psig × 0.0689475728 ≈ 6.89
            ' Barg, 100 gpm × 0.0630901964 ≈ 6.31 l/s, and 1 ft/sec × 0.3048 = 0.3048 m/sec.
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                DimFactor = 25.4#
                InvDimFactor = 1
                WeightFactor = 2.2#
                WeightSign = "lb"
                PressureSign = "psig"
                PressureConverter = 1
                FlowRateSign = "gpm"
                ViscositySign = "ft/sec"
                FlowrateConverter = 1
                VelocityConverter = 1
                NominalWeightSign = "lb/ft"
            Else
                Inchsign = ""
                DimFactor = 1
                WeightFactor = 1
                InvDimFactor = 25.4#
                WeightSign = "kg"
                PressureSign = "Barg"
                PressureConverter = 0.0689475728#
                FlowRateSign = "l/s"
                ViscositySign = "mtrs/sec"
                FlowrateConverter = 0.0630901964#
                VelocityConverter = 0.3048#
                NominalWeightSign = "kg/m"
            End If

            ' ListCol selects column 1 for inch lists and column 2 for anything else.
            If ListUnits = "Inches" Then
                ListUnitsSign = Chr(34)
                ListCol = 1
            Else
                ListUnitsSign = ""
                ListCol = 2
            End If

            ' Only exactly "Celsius" gives C; every other value, including empty, shows F.
            If DegUnits = "Celsius" Then
                TempSign = "C"
            Else
                TempSign = "F"
            End If

        Catch
            ActiveSub = "LoadConfigs"
            ErrorCatch()
        End Try

    End Sub

    Sub SaveConfigs()

        Try
            ' Registry.SetValue creates the Configs key if it does not yet exist.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Configs", "Units", Units)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Configs", "ListUnits", ListUnits)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Configs", "DegUnits", DegUnits)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Configs", "Fractionize", Fractionize)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Configs", "GapIndex", GapIndex)
        Catch
            ActiveSub = "SaveConfigs"
            ErrorCatch()
        End Try

    End Sub

    Sub SaveActiveTab()

        Try

            ' The upload runs before the registry writes; if it throws, the Catch skips both the
            ' ActiveTab write and the sub-sector write.
            UploadUserFilePerl()

            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "ActiveTab", ActiveTab)

            SaveActiveSubSector()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    Sub SaveDxfActiveTab()
        Try
            ' In local mode the path is relative to the current working directory; otherwise the
            ' file goes in a Program Files folder named from AppName and VersionNumber.
            If LocalPathActive = True Then
                AnyPath = "DataBase/Gensets/DxfActiveTab.set"
            Else
                AnyPath = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\" & AppName & " " & VersionNumber, "DxfActiveTab.set")
            End If

            Dim DBF As String = AnyPath

            ' Append is False, so the file is overwritten and holds only the latest tab name.
            Dim dbpath As StreamWriter = (My.Computer.FileSystem.OpenTextFileWriter(DBF, False))

            dbpath.WriteLine(ActiveTab)
            dbpath.Close()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Sub SaveActiveSubSector()

        Try
            ' The first four characters pick a subkey, remembering the last tab used in each
            ' group: "Flan1" is stored under Tabs\Flan with value "Flan1". Mid returns the whole
            ' name when it is shorter than four characters.
            A = Mid(ActiveTab, 1, 4)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs\" & A, "ActiveSubSector", ActiveTab)

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

End Module
