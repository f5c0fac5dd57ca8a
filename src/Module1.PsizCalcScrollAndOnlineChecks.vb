' Module-level helpers that share global state for a pipe-data tool. PsizCalculate turns fluid,
' material and flow rate into a suggested pipe bore. DesigClassFaceSchRatingEtc fills 1-based menu
' arrays, and the ScrollThrough routines reset a matching counter before starting a timer on
' frmChecker. The date, registry and online helpers set flags for the caller to read. CheckBadReg
' writes yesterday's date so that the next CheckForNewDay reports a new day. Most routines store
' ActiveTab in ActiveSub before calling ErrorCatch; a few swallow errors silently.
Imports System.Net
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Globalization.CultureInfo
Partial Module Module1


    ''' <summary>
    ''' Velocity falls with the cube root of the fluid mass, is then reduced by a viscosity factor
    ''' and a roughness factor, and the diameter follows from area = flow/velocity. Worked example:
    ''' water with carbon steel and Flowrate 100 gives Mass 63 and velocity 32.5/3.979 ≈ 8.168. The
    ''' factors 0.9995 and 0.9816 bring it to ≈ 8.014. The flow becomes ≈ 0.2228, and the result is
    ''' sqrt(0.2228×4/(8.014×3.14))×12 ≈ 2.26.
    ''' </summary>
    Public Sub PsizCalculate()
        'PSIZ density and viscosity values
        Try
            ' Density, viscosity and roughness are set here only for the listed cases. Any other
            ' fluid or material keeps whatever values were already in these globals.
            If Fluid = "Water" Then
                PsizDensity = 1
                PsizViscosity = 1
            End If
            If Material = "Carbon Steel" Then
                PsizRoughness = 0.046
            End If
            If Material = "Stainless Steel" Then
                PsizRoughness = 0.045
            End If
            'T.E.M.A. Pipe Data Sheets - 3rd Edition 
            Mass = Val(PsizDensity) * 63.0
            PsizVelocity = 32.5 / Mass ^ (1.0 / 3.0)
            'Viscosity Coeficient
            Visc_Coef1 = (1 - Val(PsizViscosity) / 2000)
            Visc_Coef2 = (1 - Val(PsizRoughness) / 2.5)
            ' Each factor stays just below 1 for small inputs, so it trims the base velocity
            ' slightly rather than replacing it.
            PsizVelocity = PsizVelocity * Visc_Coef1 * Visc_Coef2
            ' Flowrate is scaled by 0.13368055556 and divided by 60 to give cubic feet per second,
            ' which matches the variable name.
            PsizFlowRate_CuFtSec = Flowrate * 0.13368055556 / 60
            ' The diameter comes from the circle area formula with pi taken as 3.14. Multiplying
            ' by 12 converts the result from feet to inches.
            PsizDia = (PsizFlowRate_CuFtSec * 4 / (PsizVelocity * 3.14)) ^ 0.5 * 12
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub SetColourScheme()
        Try
            ' GroundColor must be a string that ColorTranslator.FromHtml accepts. An unparseable
            ' value throws and goes to ErrorCatch, leaving later controls uncoloured.
            frmPipedata.StatusStrip1.BackColor = System.Drawing.ColorTranslator.FromHtml(GroundColor)
            frmPipedata.StatusStrip2.BackColor = System.Drawing.ColorTranslator.FromHtml(GroundColor)
            frmPipedata.ToolStripButton1.BackColor = System.Drawing.ColorTranslator.FromHtml(GroundColor)
            frmPipedata.ToolStripButton2.BackColor = System.Drawing.ColorTranslator.FromHtml(GroundColor)
            frmPipedata.ToolStripButton3.BackColor = System.Drawing.ColorTranslator.FromHtml(GroundColor)
            frmPipedata.ToolStripButton4.BackColor = System.Drawing.ColorTranslator.FromHtml(GroundColor)
            frmPipedata.Combo1.BackColor = System.Drawing.ColorTranslator.FromHtml(GroundColor)
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Every array here is filled from index 1, and its Qty field holds the count, so loops
    ''' elsewhere can run from 1 to Qty. Index 0 is never written.
    ''' </summary>
    Public Sub DesigClassFaceSchRatingEtc()
        Try
            'Valves
            'Class
            ValveClassMenuItem(1) = "800#"
            ValveClassMenuItem(2) = "1500#"
            ValveClassMenuItemQty = 2
            'ASME/ANSI B16.5 Class
            ASMEClassMenuItem(1) = "150#"
            ASMEClassMenuItem(2) = "300#"
            ASMEClassMenuItem(3) = "400#"
            ASMEClassMenuItem(4) = "600#"
            ASMEClassMenuItem(5) = "900#"
            ASMEClassMenuItem(6) = "1500#"
            ASMEClassMenuItem(7) = "2500#"
            AsmeClassMenuItemQty = 7
            'Joint Tables
            TableMenuItem(1) = "A"
            TableMenuItem(2) = "D"
            TableMenuItem(3) = "E"
            TableMenuItem(4) = "F"
            TableMenuItem(5) = "H"
            TableMenuItem(6) = "J"
            TableMenuItem(7) = "K"
            TableMenuItem(8) = "R"
            TableMenuItem(9) = "S"
            TableMenuItem(10) = "T"
            TableMenuItemQty = 10
            'DIN 2401 Class
            DinClassMenuItem(1) = "2.5"
            DinClassMenuItem(2) = "6"
            DinClassMenuItem(3) = "10"
            DinClassMenuItem(4) = "25"
            DinClassMenuItem(5) = "40"
            DinClassMenuItem(6) = "63"
            DinClassMenuItem(7) = "100"
            DinClassMenuItem(8) = "160"
            DinClassMenuItem(9) = "250"
            DinClassMenuItem(10) = "320"
            DinClassMenuItem(11) = "400"
            DinClassMenuItemQty = 11
            ' The API ratings depend on Units, so Units must be set before this routine runs. If
            ' Units is neither Imperial nor Metric, the API array and its count keep their earlier
            ' contents.
            If Units = "Imperial" Then
                APIRatingMenuItem(1) = "2000 PSI"
                APIRatingMenuItem(2) = "3000 PSI"
                APIRatingMenuItem(3) = "5000 PSI"
                APIRatingMenuItem(4) = "10000 PSI"
                APIRatingMenuItem(5) = "15000 PSI"
                APIRatingMenuItem(6) = "20000 PSI"
                APIRatingMenuItemQty = 6
            End If
            If Units = "Metric" Then
                APIRatingMenuItem(1) = "13.8 MPa"
                APIRatingMenuItem(2) = "20.7 MPa"
                APIRatingMenuItem(3) = "34.5 MPa"
                APIRatingMenuItem(4) = "69.0 MPa"
                APIRatingMenuItem(5) = "103.5 MPa"
                APIRatingMenuItem(6) = "138.0 MPa"
                APIRatingMenuItemQty = 6
            End If
            'Metric or imperial
            UnitsMenuItem(1) = "Metric"
            UnitsMenuItem(2) = "Imperial"
            UnitsMenuItemQty = 2
            'RF or RTJ
            FaceMenuItem(1) = "RF"
            FaceMenuItem(2) = "RTJ"
            FaceMenuItemQty = 2
            'Schedule Number
            SchMenuItem(1) = "5s"
            SchMenuItem(2) = "5"
            SchMenuItem(3) = "10s"
            SchMenuItem(4) = "10"
            SchMenuItem(5) = "20"
            SchMenuItem(6) = "30"
            SchMenuItem(7) = "40s"
            SchMenuItem(8) = "STD"
            SchMenuItem(9) = "40"
            SchMenuItem(10) = "60"
            SchMenuItem(11) = "80s"
            SchMenuItem(12) = "XS"
            SchMenuItem(13) = "80"
            SchMenuItem(14) = "100"
            SchMenuItem(15) = "120"
            SchMenuItem(16) = "140"
            SchMenuItem(17) = "160"
            SchMenuItem(18) = "XXS"
            SchMenuItemQty = 18
            'Rating
            RatingMenuItem(1) = "2000#"
            RatingMenuItem(2) = "3000#"
            RatingMenuItem(3) = "6000#"
            RatingMenuItem(4) = "9000#"
            RatingMenuItemQty = 4
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub ScrollThroughUnits()
        Try
            ' Each counter is reset before its timer is enabled, so a tick that reads the counter
            ' starts from the first 1-based entry of its list.
            UnitCount = 1
            frmChecker.TimerUnits.Enabled = True
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub ScrollThroughFaceType()
        Try
            FaceTypeCount = 1
            frmChecker.TimerFaceType.Enabled = True
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub ScrollThroughASMEClass()
        Try
            ASMEClassCount = 1
            frmChecker.TimerASMEClass.Enabled = True
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub ScrollThroughAPIRating()
        Try
            APIRatingCount = 1
            frmChecker.TimerAPIRating.Enabled = True
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub ScrollThroughDINClass()
        Try
            DINClassCount = 1
            frmChecker.TimerDINClass.Enabled = True
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub ScrollThroughTableClass()
        Try
            TableClassCount = 1
            frmChecker.TimerTableClass.Enabled = True
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub ScrollThroughRating()
        Try
            RatingCount = 1
            frmChecker.TimerRating.Enabled = True
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    Public Sub ScrollThroughValveClass()
        Try
            ValveClassCount = 1
            frmChecker.TimerValveClass.Enabled = True
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub ScrollThroughSchedule()
        Try
            ScheduleCount = 1
            frmChecker.TimerSchedule.Enabled = True
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub ScrollThroughSize()
        Try
            ' Sizes start from a range limit rather than 1: MinMainSize for the main size and
            ' LowerLimit for the small size.
            MainSize = MinMainSize
            frmChecker.TimerSize.Enabled = True
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub ScrollThroughSmallSize()
        Try
            SmallSize = LowerLimit
            frmChecker.TimerSmallSize.Enabled = True
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Android_Drawing_Lines()
        Try

        Catch ex As Exception
            ActiveSub = "Android_Drawing_Lines"
            ErrorCatch()
        End Try
    End Sub

    Public Sub UploadUserFilePerl()
        Try
            ' When BadRegQty is Nothing the string becomes "0". Otherwise Str is used, which puts
            ' a leading space before non-negative numbers, for example " 3".
            LoadInsDat2()

            If BadRegQty Is Nothing Then
                BadRegQtyString = "0"
            Else
                BadRegQtyString = Str(BadRegQty)
            End If

            ' The copy into InsDat3 happens only while InsDat3 is empty, so it runs once.
            ' AnyString takes ComputerID without hyphens, which needs GetComputerName to have run
            ' first.
            If InsDat1 = InsDat2 And InsDat3 = "" Then
                Dim ComName As String
                ComName = ComputerID
                AnyString = Replace(ComName, "-", "")
                InsDat3 = InsDat1
            End If
        Catch
            ' Any failure, including one in LoadInsDat2, is ignored, and all globals keep whatever
            ' was set before the error.
            A = A
        End Try
    End Sub

    Public Sub BadRegBlock()
        Try
            If BadRegQty Is Nothing Then
                A = "0"
            Else
                ' The result goes into the shared variable A, so any later code that reads A sees
                ' this value.
                A = Str(BadRegQty)
            End If
        Catch : End Try
    End Sub

    Public Sub GetTodaysDate()
        Try


            ' Taking .Date of Now drops the time of day, so TodaysDate compares equal across a
            ' whole day.
            dateValue = Now
            TodaysDate = dateValue.Date
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub GetComputerName()
        ' Resume Next lets each assignment be tried on its own. A failure in one leaves that
        ' variable unchanged and still lets the next line run.
        On Error Resume Next
        strHostName = Dns.GetHostName()
        ComputerID = My.Computer.Name
    End Sub

    Public Sub GetOS()
        On Error Resume Next
        OS = My.Computer.Info.OSFullName
        ' Only the "Microsoft " prefix text is removed; the rest of the OS name is kept as
        ' reported.
        OS = Replace(OS, "Microsoft ", "")
    End Sub

    Public Sub LoadDate()
        Try
            ' The third argument returns an empty string when the value is missing, which triggers
            ' the fallback to CurrentDate.
            A = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Credentials", "TodaysDate", "")
            If A = "" Then
                A = CurrentDate
            End If
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub CheckForNewDay()
        Try
            'if there is no entry, then create one.
            DateLastUsed = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Gensets", "DateLastUsed", "")
            ' On a first run the value is created with today's date. Because the next check then
            ' finds them equal, NewDay is not set on that run.
            If DateLastUsed = "" Then
                DateLastUsed = Today
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Gensets", "DateLastUsed", Today)
            End If
            ' NewDay is only ever set to True here and never cleared, so the caller must reset it
            ' when needed.
            If DateLastUsed <> Today Then
                NewDay = True
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Gensets", "DateLastUsed", Today)
            End If

        Catch
            ' Any read or compare error is treated as a new day, and the stored date is rewritten
            ' so the next call can succeed.
            NewDay = True
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Gensets", "DateLastUsed", Today)
        End Try

    End Sub

    Public Sub GetNetlicStatus()
        Try
            If NetLicPath <> "" Then
                NetLicStatus = "NetLicYes"
            Else
                NetLicStatus = "NetLicNo"
            End If
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    Public Sub CheckBadReg()
        Dim Counter As Object
        Try
            ' With BadRegQty at 0 the loop body never runs. A match writes yesterday's date to
            ' DateLastUsed, so the following CheckForNewDay finds a different date and sets
            ' NewDay.
            For Counter = 1 To BadRegQty
                AnyInt = Counter
                AnyInt2 = BadReg(Counter)
                If KeyCode = BadReg(Counter) Then
                    IsBadReg = True
                    'sets registry to yesterday
                    'The registry entry is ran for the current user.
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Gensets", "DateLastUsed", Today.AddDays(-1))
                End If
            Next Counter

        Catch
        End Try
    End Sub

    Public Sub CheckIsOnline()
        Try
            If HaveInternetConnection() = True Then
                IsOnline = True
            Else
                IsOnline = False
            End If
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Function HaveInternetConnection() As Boolean
        Try
            ' A ping failure returns False, and a thrown exception such as a DNS or network error
            ' is also reported as offline.
            Return My.Computer.Network.Ping("www.google.com")
        Catch
            Return False
        End Try
    End Function

End Module
