' Holds the program's shared state as public module fields and runs start-up. Main identifies the
' user, loads or creates the recorded install date and turns it into DaysInstalled. It then tries
' a network licence and, only while StartUpCheckGood is still False, a saved licence and then the
' trial period. Both licence paths run the same chain: InputKeyCode is loaded, MakeKeyCode runs,
' Check compares KeyCode with InputKeyCode and with the refused-key list, and an adjudicate step
' decides StartUpCheckGood. Main then shows the start-up form or the main form and keeps a message
' loop alive until every window has closed.
Imports System.IO
Imports System.Security
Imports System.Security.Permissions
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports System.Threading.Thread
Imports System.Runtime.InteropServices

Partial Module Module1

    'ViewPort Multiple Screens variables
    Public BMP(100) As System.Drawing.Bitmap
    ''' <summary>
    ''' Holds 1/64 = 0.015625 as a Double, so the division is done once here.
    ''' </summary>
    Public sixty4th As Double = 1 / 64
    Public ISO_NutSize As Object
    Public UNC_NutSize As Object
    Public DAYNOW As String = Mid(YEAR, 4, 1) & DOY
    Public MinISO_NutSize As Object
    Public MinUNC_NutSize As Object
    Public MinMainSizeBS As Object
    Public MainSizeAPI As Integer
    Public MinMainSizeAPI As Integer
    Public MatGroup As String
    Public Xshift As Object
    Public Yshift As Object
    Public PressMet As Single
    Public TempMet As Single
    Public PressImp As Single
    Public TempImp As Single
    Public Toggle As Object
    Public Xpos_1 As Single
    Public Xpos_2 As Single
    Public Ypos_1 As Single
    Public Ypos_2 As Single
    Public X_Datum As Single
    Public Y_Datum As Single

    Public Temp_Count As Object
    Public ActuatorType As String

    Public Sub WaitForPageLoad()
    End Sub
    Public Sub PageWaiter(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
    End Sub

    Public Sub WaitForPageLoad2()
    End Sub
    Public Sub PageWaiter2(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
    End Sub

    ''' <summary>
    ''' VB array bounds are upper indexes, so this is 21 rows by 11 columns, indexed 0 to 20 and 0
    ''' to 10.
    ''' </summary>
    Public Gap(20, 10) As Object
    ''' <summary>
    ''' Has 6001 rows by 11 columns of strings; every element starts as Nothing until something
    ''' fills it.
    ''' </summary>
    Public Data(6000, 10) As String
    Public GapIndex As Integer

    Public ScrambledString As String
    Public ConfigCount As Integer
    Public LineQty As Integer
    Public Config As String
    Public Combo1_Blank_150_BMP As System.Drawing.Bitmap
    Public Combo1_Blank_220_BMP As System.Drawing.Bitmap
    Public Combo1_Blank_420_BMP As System.Drawing.Bitmap
    Public Combo1_Blank_275_BMP As System.Drawing.Bitmap
    Public Combo1_Blank_270_BMP As System.Drawing.Bitmap
    Public First_a_BMP As System.Drawing.Bitmap
    Public First_b_BMP As System.Drawing.Bitmap
    Public Back_a_BMP As System.Drawing.Bitmap
    Public Back_b_BMP As System.Drawing.Bitmap
    Public Forward_a_BMP As System.Drawing.Bitmap
    Public Forward_b_BMP As System.Drawing.Bitmap
    Public Last_a_BMP As System.Drawing.Bitmap
    Public Last_b_BMP As System.Drawing.Bitmap
    Public position As Object
    Public Hub_OD As Object
    Public Hub_ID As Object
    Public Hub_Len As Object
    Public MiniRev As Object

    Public Sub Notes()
        Try
            'This section is written on 13th December 2013 and considers updating notes for Version 12.0
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Holds "Yes" or "No" as text rather than a Boolean; only CheckTrialPeriod in this module sets
    ''' it.
    ''' </summary>
    Public TrialExpired As String = "No"
    ''' <summary>
    ''' Main calls this only when neither licence path set StartUpCheckGood. It leaves
    ''' StartUpCheckGood alone, so the start-up form still opens whatever the outcome.
    ''' </summary>
    Public Sub CheckTrialPeriod()
        Try
            ' Resets the flag first so a value left from an earlier call cannot carry over.
            TrialExpired = "No"
            ' Allows a 30-day window: DaysInstalled = 30 is still "No" and 31 is "Yes".
            If DaysInstalled > 30 Then TrialExpired = "Yes"
            ' A negative count means today is earlier than the recorded install date, for example
            ' after the clock is set back; that also counts as expired.
            If DaysInstalled < 0 Then TrialExpired = "Yes"
        Catch
            ActiveSub = "CheckTrialPeriod"
            ErrorCatch()
        End Try
    End Sub

    Public CurrentDate As Date
    Public InsDat1 As String
    Public InsDat1_as_Date As Date
    Public InsDat2_as_Date As Date
    Public InsDat3_as_Date As Date
    Public Sub GetCurrentDate()
        Try
            CurrentDate = Date.Now

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public InsDat3 As String
    Public InsDat2 As String
    Public DOY As String
    Public DAY As String
    Public YEAR As String
    Public MONTH As String

    Public AppDataParsedDATE As Date
    Public ElapsedString As String
    Public BadRegQtyString As String
    Public E1 As String
    Public E2 As String
    Public E3 As String
    Public E1Sent As String
    Public E2Sent As String
    Public E3Sent As String
    Public MyEmail As String
    Public MyName As String
    Public MyProduct As String
    Public MyCompany As String
    Public MyCountry As String
    Public MyRemoteAddr As String

    ''' <summary>
    ''' Fills InsDat1 and InsDat1_as_Date, the first-run date that Main uses to count DaysInstalled.
    ''' On a first run it also writes the install-date stores.
    ''' </summary>
    Public Sub LoadInsDat1()
        Try
            ' OpenSubKey returns Nothing when the key does not exist, and calling GetValue on
            ' Nothing throws. A first run on a fresh profile therefore lands in the Catch branch
            ' below rather than in the Nothing test.
            Dim AnyObject = My.Computer.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\WinStat15", True).GetValue("RegValue")
            ' Reached when the key exists but has no RegValue, so today's date becomes the install
            ' date.
            If AnyObject Is Nothing Then
                YEAR = CStr(Now().Year)
                MONTH = CStr(Now().Month)
                MONTH = MONTH.PadLeft(2, "0")
                YEAR = CStr(Now().Year)
                DAY = CStr(Now().Day)
                DAY = DAY.PadLeft(2, "0")
                ' Builds a zero-padded year-month-day text, for example 2024, 3, 7 gives
                ' "2024-03-07". Main compares this text directly with InsDat2, so its form
                ' matters.
                InsDat1 = YEAR & "-" & MONTH & "-" & DAY
                InsDat1_as_Date = Date.Parse(InsDat1)
                ' Writes all three install-date stores together, so that on the next start InsDat1
                ' and InsDat2 are expected to agree.
                SaveInsDat1()
                SaveInsDat2()
                SaveInsDat3()
            Else
                ' Reads the same value through the full HKEY_CURRENT_USER path; the "" default is
                ' used only if the value has gone missing.
                InsDat1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\WinStat15\", "RegValue", "")
                ' Date.Parse throws on text that is not a date, which sends control to the Catch
                ' branch and records today again.
                InsDat1_as_Date = Date.Parse(InsDat1)
            End If
        Catch
            ' Repeats the first-run steps, so any failure while reading the stored date is treated
            ' as a new install dated today.
            YEAR = CStr(Now().Year)
            MONTH = CStr(Now().Month)
            MONTH = MONTH.PadLeft(2, "0")
            YEAR = CStr(Now().Year)
            DAY = CStr(Now().Day)
            DAY = DAY.PadLeft(2, "0")
            InsDat1 = YEAR & "-" & MONTH & "-" & DAY
            InsDat1_as_Date = Date.Parse(InsDat1)
            SaveInsDat1()
            SaveInsDat2()
            SaveInsDat3()
        End Try
    End Sub

    ''' <summary>
    ''' Writes InsDat1 under the key that LoadInsDat1 reads back; SetValue creates the key if it is
    ''' missing.
    ''' </summary>
    Public Sub SaveInsDat1()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\WinStat15\", "RegValue", InsDat1)
        Catch
            ActiveSub = "SaveInsDat1"
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Tries the network licence. StartUpCheckGood ends False both when no licence file path is
    ''' stored and when the file's key fails, which lets Main fall back to the saved licence.
    ''' </summary>
    Public Sub CheckNetLicFile()
        Try
            LoadNetLicPath()
            ' An empty path is how SaveNetlicPath records that no network licence is to be used.
            ' It is also the default from LoadNetLicPath when the value is absent or cannot be
            ' read.
            If NetLicPath = "" Then
                'It means that the user SPV wishes that the person does not use a NetLicense
                NetLicStatus = "NetLicNo"
                ' Main set this True beforehand, so it has to be cleared explicitly here for the
                ' fallback checks to run.
                StartUpCheckGood = False
            Else
                'It means that the user SPV wishes that the person use a NetLicense 
                NetLicStatus = "NetLicYes"
                ' Runs the order the key check needs: InputKeyCode from the file, then KeyCode,
                ' then their comparison, then the decision.
                LoadNetLicLicense()
                MakeKeyCode()
                Check()
                AdjudicateNetLic()
            End If
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
    ''' <summary>
    ''' The inner Try turns any registry read failure into an empty path, which CheckNetLicFile
    ''' treats as "no network licence". In practice the outer handler is reached only if that
    ''' assignment itself fails.
    ''' </summary>
    Public Sub LoadNetLicPath()
        Try
            Try
                ' The third argument supplies "" when the value does not exist; GetValue returns
                ' Nothing only when the key itself is missing.
                NetLicPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Credentials", "NetLicPath", "")
            Catch
                NetLicPath = ""
            End Try
        Catch
            ActiveSub = "LoadNetLicPath"
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Only the first line of the licence file becomes InputKeyCode, and any later lines are read
    ''' and ignored. If the file cannot be opened or read, the inner Catch swallows the error and
    ''' InputKeyCode keeps whatever value it already had.
    ''' </summary>
    Public Sub LoadNetLicLicense()
        Try
            Try
                ' c counts lines read, so the test below matches only while the first line is
                ' current.
                c = 1
                Using objReader As System.IO.StreamReader = New System.IO.StreamReader(NetLicPath)
                    Do While objReader.Peek() > -1
                        A = objReader.ReadLine()
                        If c = 1 Then InputKeyCode = A
                        c = c + 1
                    Loop
                End Using
            Catch
                A = A
            End Try
        Catch
            ActiveSub = "LoadNetLicLicense"
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Sets KeyCodePass to "Yes" only when the computed KeyCode equals the key loaded into
    ''' InputKeyCode. A match on the refused-key list overrides that result.
    ''' </summary>
    Public Sub Check()
        Try
            KeyCodePass = "No"
            ' This is an exact, case-sensitive string comparison, so a key that differs only in
            ' case or spacing fails.
            If KeyCode = InputKeyCode Then KeyCodePass = "Yes"
            CheckBadReg()
            ' IsBadReg is read after CheckBadReg runs; the refused-key list it relies on is loaded
            ' by GetBadRegs early in Main.
            If IsBadReg Then
                KeyCodePass = "No"
                MsgBox("Pipedata - Pro " & VersionNumber & " - There appears to be an issue with the license key if this persists please contact support@vendor.example", vbOKOnly)
                ' Overwrites the saved LicenseKey value, so the next start's normal-licence path
                ' does not read the refused key again.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Credentials", "LicenseKey", "0000-0000-0000-0000")
            End If
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Turns KeyCodePass into StartUpCheckGood for the network path.
    ''' </summary>
    Public Sub AdjudicateNetLic()
        Try
        If KeyCodePass = "Yes" Then
            ' <<<< THE APP IS STARTED NOT REQUIRING THAT STARTUP NEEDS TO ASK THE USER FOR A CODE 
            StartUpCheckGood = True
        Else
            ' <<<< THE APP IS NOT YET STARTED. STARTUP NEEDS TO ASK THE USER FOR A CODE
            StartUpCheckGood = False
            ' Clearing and saving the path makes the next start skip the network file and go
            ' straight to the "NetLicNo" branch in CheckNetLicFile.
            NetLicPath = ""
            SaveNetlicPath()
        End If
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub SaveNetlicPath()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Credentials", "NetLicPath", NetLicPath)
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Entry point. Each step below depends on state set by the one before it.
    ''' </summary>
    Public Sub Main()
        Try
            ' The edition and version name the settings and messages; the install date is kept
            ' under the user's own folder, so UserName and that folder come before LoadInsDat1. The
            ' list of refused keys that Check compares is loaded before any licence is checked.
            AppName = "Pipedata-Pro" : VersionNumber = "15.0" : ShortVersionNumber = "15"
            My.User.InitializeWithWindowsUser() : GetUserName() : CreateAppdataFolder() : GetBadRegs()
            LoadInsDat1()
            LoadInsDat2()

            ' InsDat2 is filled by LoadInsDat2. If the two stored dates disagree, the install date
            ' is pushed 100 days back, which always exceeds the 30-day trial limit.
            If InsDat1 <> InsDat2 Then
                ' Example: on any day this makes DaysInstalled exactly 100 below, so
                ' CheckTrialPeriod sets TrialExpired to "Yes".
                InsDat1_as_Date = Today.AddDays(-100)
            End If

            ' DateDiff counts whole days. An install date ten days before today gives 10, and a
            ' future install date gives a negative number.
            If InsDat1_as_Date <> Date.Today Then
                DaysInstalled = CInt(DateDiff(DateInterval.Day, InsDat1_as_Date, Date.Today))
            Else
                ' On the install day itself the count is set to 1 instead of 0; the string is
                ' converted to the Integer field.
                DaysInstalled = "1"
            End If


            ' Starts optimistic; each licence path clears this flag when its check fails.
            StartUpCheckGood = True
            CheckNetLicFile()
            ' Runs only when the network path failed or is not configured. It can still set the
            ' flag back to True.
            If StartUpCheckGood = False Then CheckForNormalLicFile()
            ' Reached only when neither licence was accepted; it decides TrialExpired without
            ' changing which form opens.
            If StartUpCheckGood = False Then CheckTrialPeriod()

            'Figure out if the frmStartup form should be opened
            If StartUpCheckGood = False Then
                ' Any failure in the steps above skips both Show calls. The handler below is still
                ' added, so with no form open the loop ends on its first idle pass.
                frmStartup.Show()
            Else
                frmPipedata.Show()
            End If
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
        ' The message loop runs until the last open window closes.
        AddHandler Application.Idle, Sub() If Application.OpenForms.Count = 0 Then Application.ExitThread()
        Application.Run()
    End Sub

    ''' <summary>
    ''' Tries the licence key saved in the registry, using the same MakeKeyCode and Check steps as
    ''' the network path.
    ''' </summary>
    Public Sub CheckForNormalLicFile()
        Try
            'This sub will determine if the PrincipalUser already has a License Key input and saved.
            'If so the StartUpCheckGood is set as True and the User does not have to enter a license Key

            LoadNormalLicense() 'The KeyCode is Loaded
            MakeKeyCode()
            Check()
            AdjudicateNormalLicense()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the saved LicenseKey; the "" default covers a missing value.
    ''' </summary>
    Public Sub LoadNormalLicense()
        Try
            ScrambledString = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Credentials", "LicenseKey", "")
            ' UnScramble takes its input from ScrambledString and leaves its result there, since
            ' the next line copies that field.
            UnScramble()
            ' InputKeyCode now holds what Check compares against KeyCode.
            InputKeyCode = ScrambledString
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps only the part after the backslash of a DOMAIN\USERNAME name and stores it in UserName.
    ''' Main calls My.User.InitializeWithWindowsUser first so that the Windows-principal branch is
    ''' the one taken; the return value is not used there.
    ''' </summary>
    Public Function GetUserName() As String
        Dim domainAndUsername() As String
        Dim userPart As String

        If (TypeOf (My.User.CurrentPrincipal) Is _
             Security.Principal.WindowsPrincipal) Then

            'The String will be in the form DOMAIN\USERNAME
            domainAndUsername = Split(My.User.Name, "\")
            ' Index 1 is the text after the first backslash, for example "OFFICE\jsmith" gives
            ' "jsmith".
            userPart = domainAndUsername(1)
            UserName = userPart
            Return userPart
        Else
            ' This branch returns the name but leaves UserName unchanged.
            Return My.User.Name
        End If

    End Function

    ''' <summary>
    ''' Holds the licence file path; an empty string means no network licence.
    ''' </summary>
    Public NetLicPath As String

    ''' <summary>
    ''' Holds the start-up decision: True opens the main form, False opens the start-up form.
    ''' </summary>
    Public StartUpCheckGood As Boolean
    ''' <summary>
    ''' Holds whole days since the recorded install date, or 100 when the date stores disagree.
    ''' </summary>
    Public DaysInstalled As Integer
    Public AnyString2 As String
    Public AnyString3 As String

    Public Btn3Red As Object
    Public Btn3Green As Object
    Public Btn3Blue As Object

    Public WallThk_Inchsign As String

    Public WtCol As Integer
    Public ShapeIndex As Integer

    Public NominalWeightSign As String
    Public NominalWeightMnuItemQty As Object
    Public NominalWeightIndex As Object
    Public VelocityConverter As Object
    Public FlowrateConverter As Object
    Public ViscositySign As String
    Public InvDimFactor As Object
    Public PsizFlowRate_CuFtSec As Object
    Public PsizFlowRate As Object
    Public PsizDia As Object
    Public Visc_Coef1 As Object
    Public PsizViscosity As Object
    Public Visc_Coef2 As Object
    Public PsizRoughness As Object
    Public Mass As Object
    Public PsizDensity As Object
    Public PsizVelocity As Object
    Public FlowRateSign As String
    Public Fluid As String
    Public Flowrate As Object
    Public PressureConverter As Object
    Public SubSubSubSubTab As String
    Public DesignTemperature As Object
    Public Orig_CorrosionAllowance As Object
    Public MaxWallThickness As Object
    Public MaxPressure As Object
    Public InputFigure As Object
    Public Orig_DesignPressure As Object
    Public Orig_Destemp As Object
    Public SelectedThickness As String
    Public LinesPwal As Object
    Public xxc As Object
    Public SelectedSchedule As String
    Public Actuator As String
    Public TempPressQty As Object
    Public PwalTemp As Object
    Public PressureRange As String
    Public TempLowerToCurrent As String
    Public TemperatureRange As String
    Public LowerPressure As String
    Public TemperaturePercent As String
    Public PwalThick As String
    Public PwalThick2 As String
    Public PwalThick3 As String
    Public PwalPressure As Object
    Public AllowableStress As String
    Public MillTolerance As String
    Public Msg As String
    Public CorrosionAllowance As Object
    Public DesignPressure As Single
    Public PressureSign As String
    Public DegUnits As String
    Public Konstant As Object
    Public ExpnFactor As Object
    Public ActiveData As String

    Public CalcAmbTemp As Single
    Public CalcDestemp As Single
    Public CalcLength As Single

    Public BtnSetStyle As String
    Public ListQty As Object
    Public Pipe1_Radius As Object
    Public Pipe1_FlangeRadius As Object
    Public Pipe2_Radius As Object
    Public Pipe2_FlangeRadius As Object
    Public Ans4 As String
    Public ItemSelected As Object
    Public ASMEClass2 As String

    Public APIRatingIndex As Integer
    Public SectorQty As Integer
    Public FlreSmallSize As Integer
    Public HigherLimit As Integer
    Public Any_c As Integer
    Public Any_y As Object
    Public Any_z As Object
    Public MinSmallSize As Object
    Public RatingCount As Object
    Public RatingMenuItemQty As Object
    Public EndDate As String
    Public ActivitySpec As String
    Public CurrentDxf As String
    Public LocalPathActive As Boolean
    Public TextLen As Object
    Public ActiveComboStyle As String
    Public SizeIndexSelected As Integer
    Public DrawDatum As Integer
    Public ComboClicked As String
    Public Datee As String
    Public VersionNumber As String
    Public AnyDouble As Double
    Public SubSubTab As String
    Public SubSubSubTab As String
    Public LowerLimit As Integer

    Public ActiveSubSector As String
    Public TextFileName As String
    Public TextFilePath As String
    Public ASMEClassCount As Object
    Public SchedCount As Object
    Public CheckCount As Object
    Public Sensor3 As Object
    Public Sensor4 As Object
    Public DesigConfigsCombosActive As String
    Public ListUnits As String
    Public Flg_RF_dia As Object
    Public Flg_RF_ht As Object
    Public Flg_OA_len As Object
    Public Flg_taper_len As Object
    Public Flg_wall_thk As Object

    Public DataFolder4 As String
    Public DataFolder3 As String
    Public DataBaseName4 As String
    Public DataBaseName3 As String
    Public DesigCombosActive As String
    Public UnitsMenuItemQty As Object
    Public SchMenuItemQty As Object
    Public FaceMenuItemQty As Object
    Public APIRatingMenuItemQty As Object
    Public AsmeClassMenuItemQty As Object
    Public TitleArrayQty As Object
    Public Active_ASMEClass As String
    Public DimUnits As String
    Public StartUp As String
    Public ScaleFactor As Object
    Public Factor As Object
    Public FormWidth1 As Object
    Public FormHeight1 As Object
    Public frmRatio As Object
    Public GoldenRatio As Object
    Public b1 As Bitmap
    Public g1 As Graphics
    Public LabelColumn As Object
    Public X11 As Single
    Public Y11 As Single
    Public X22 As Single
    Public Y22 As Single
    Public colr As Integer
    Public lc As Object
    Public LineQtyDbase4 As Object
    Public LineQtyDbase3 As Object
    Public LineQtyDbase2 As Object
    Public Active_Face As String
    Public Active_Sch As String
    Public AnyString As String
    Public AnyPath As String
    Public frmPipedataTop As Object
    Public frmPipedataLeft As Object
    Public frmPipedataWidth As Object
    Public frmPipedataHeight As Object
    Public Active_MainSize As Integer
    Public PN As String

    Public GraphDesTemp(50) As Object
    Public GraphDesPress(50) As Object

    Public dateValue As DateTime = #6/11/2008#
    Public DataDownloaders(10000, 9) As String
    Public DataGetEmailAddr(10000, 4) As String
    Public QtyDownloaders As Object
    Public QtyGetEmailAddr As Object
    Public FormatValid As Boolean
    Public String1 As String
    Public String2 As String
    Public String3 As String
    Public String4 As String
    Public TemplateString2 As String
    Public TemplateString3 As String
    Public TemplateString4 As String
    Public AutoUpdateStatus As String
    Public RegStatus As String
    Public DateLastUsed As String
    Public PilotExePath As String
    Public PilotExeName As String
    Public AppDataPath As String
    Public AppPath As String
    Public AppExePath As String

    Public ActiveExe As String
    Public PilotSet As String
    Public Fractionize As String
    Public BadReg_FromScrape As String
    Public AnyIntD1 As Double
    Public AnyIntD2 As Double
    Public AnyIntD3 As Double
    Public AnyIntD4 As Double
    Public CatchIt As String
    Public IsBadReg As Boolean
    Public TabClicks As Integer
    Public Opens As Integer
    Public BadRegPageTitle As String
    ''' <summary>
    ''' The refused-key list that CheckBadReg uses, with room for 1001 entries at indexes 0 to 1000.
    ''' </summary>
    Public BadReg(1000) As String
    Public OSSufix As String
    Public Found As String
    Public FtpError As String
    Public LocalGate As String
    Public LocalFile As String
    Public RemoteFile As String
    Public TimerCount As Integer
    Public frmCheckForUpdatesOpen As Boolean
    Public MsgString As String
    Public AppFileExists As Boolean
    Public UpdateAvailable As Boolean
    Public LatestAppFileName As String
    Public LatestVersionNumber As String
    Public LatestVersionNotes As String
    Public AppFolderName As String
    Public AppFileName As String
    Public CheckForUpdatesFormOpen As String
    Public DocsPath As String
    Public RemotePath As String
    Public Rev As String
    Public Country As String
    Public AnyInt3 As Object
    Public AnyInt4 As Object
    Public SourceFolder As String
    Public DestinationFolder As String
    Public ConfigsOption1 As Boolean
    Public ConfigsOption2 As Boolean
    Public ConfigsOption3 As Boolean
    Public ConfigsOption4 As Boolean
    Public ConfigsOption5 As Boolean
    Public ConfigsOption6 As Boolean
    ''' <summary>
    ''' Has 10001 slots at indexes 0 to 10000; every element starts as Nothing.
    ''' </summary>
    Public SvgLine(10000) As String
    Public BadRegQty As Object
    Public NewDay As Boolean
    Public TodaysDate As Date
    Public TabListTab(100) As Object
    Public SearchTab(1000) As Object
    Public SearchRef(1000, 10) As Object
    Public xs As Object
    Public AboutFormOpen As Boolean
    Public SearchFormOpen As Boolean
    Public SettingsFormOpen As Boolean
    Public IsOnline As Boolean
    Public TickerPageTitle As String
    Public strHostName As String
    Public strIPAddress As String
    Public PerlData As String
    Public LocalIP As String
    Public ComputerID As Object
    Public TimeNow As String
    Public MACAddress As String
    Public DateNow As String
    Public OS As String
    Public NetLicStatus As String
    Public ValveClassCount As Object
    Public TableClassCount As Object
    Public DINClassCount As Object
    Public APIRatingCount As Object
    Public UnitCount As Object
    Public FaceTypeCount As Object
    Public ScheduleCount As Object
    Public frmYesNoTitle As String
    Public frmYesNoText As String

    Public GroundColor As String
    Public Btn1BaseColor As String
    Public Btn2BaseColor As String
    Public Btn3BaseColor As String
    Public Btn4BaseColor As String
    Public Btn5BaseColor As String
    Public Btn6BaseColor As String
    Public Btn7BaseColor As String

    Public SizeColor As String
    Public ClassColor As String
    Public FaceColor As String
    Public ScheduleColor As String
    Public RatingColor As String
    Public ValveClassColor As String

    Public SmallSizeColor As String
    Public IsApp As Boolean

    Public DesignPressureForCalc As Object

    Public Btn_Red As Object
    Public Btn_Green As Object
    Public Btn_Blue As Object
    Public UsernamePass As String
    Public UserName As String
    Public UsernameSaved As String
    ''' <summary>
    ''' Holds "Yes" or "No" as text; Check sets it and both adjudicate steps read it.
    ''' </summary>
    Public KeyCodePass As String
    Public KeyCode As String
    Public ScrambledKeyCodeChkString As String
    Public ScrambledKeyCodeChkString2 As String
    Public ChkNamee As String
    Public ChkNamee2 As String
    Public Namee As String
    Public Company As String

    ''' <summary>
    ''' Holds the key to be checked, taken either from the first line of the network licence file or
    ''' from the unscrambled registry value.
    ''' </summary>
    Public InputKeyCode As String

    Public ASMEClassIndex As Integer
    Public TableMenuItemQty As Integer
    Public DistributionMode As String
    Public DinClassMenuItemQty As Integer
    Public DinClass As String
    Public ValveClassMenuItemQty As Object

    Public TempListUnitsSign As String
    Public ReducedSize(40) As String

    Public WThkQty As Integer
    Public ssc As Integer

    Public PipeNominalBore2 As String
    Public PipeWallThk As String
    Public PwallPipeData(100, 100) As String
    Public iSch(20) As String

    Public TempPress(100, 100) As String

    Public InsThkForCalc(20) As Integer
    Public InsThkMenuItem(20) As String
    Public InsThk2Index As Integer


    Public SafeGap As String

    Public ScheduleIndex As Integer

    Public WT_Found As String
    Public ConterterValueQty As Integer
    Public ReducedSizeQty As Integer

    Public PipeReducedSize As String

    Public ConterterValue(1000, 2) As String

    Public WThk(40) As String
    Public WThk2(40) As String
    Public WThk3(40) As String
    Public WThk4(40) As String


    ''' <summary>
    ''' Has no As clause, so these three elements are Object rather than Boolean like the other
    ''' Enabled arrays.
    ''' </summary>
    Public ValveClassEnabled(2)
    Public RatingEnabled(4) As Boolean
    Public TableClassEnabled(12) As Boolean
    Public DINClassEnabled(12) As Boolean
    Public ScheduleEnabled(20) As Boolean
    Public APIRatingEnabled(7) As Boolean
    Public ASMEClassEnabled(7) As Boolean
    Public Shape(100) As String
    Public Ptem_Temp(20) As Object
    Public Ptem_Press(20) As Object
    Public ValveClassMenuItem(5) As String
    Public TableMenuItem(20) As String
    Public DinClassMenuItem(20) As String
    Public DbaseQty(100) As Integer
    Public Sector(100) As String
    ''' <summary>
    ''' Declared without a type, so each of the 101 elements is an Object.
    ''' </summary>
    Public Tabb(100)
    Public UnitsMenuItem(4) As String
    Public SchMenuItem(20) As String
    Public FaceMenuItem(10) As String
    Public RatingMenuItem(10) As String
    Public APIRatingMenuItem(10) As String
    Public ASMEClassMenuItem(10) As String
    Public TabArray(100) As String
    Public TitleArray(100) As String

    Public mnuItemNominalWeight(400) As String

    Public lineMem(10000, 10) As String
    Public linetype(10000) As Integer
    ''' <summary>
    ''' Has 200001 string slots, allocated when the module is first used.
    ''' </summary>
    Public DxfLines(200000) As String

    ''' <summary>
    ''' Holds 6 × 1001 × 1001 = 6,012,006 string references, all allocated when the module is first
    ''' used and all starting as Nothing.
    ''' </summary>
    Public ActiveDba(5, 1000, 1000) As String

End Module
