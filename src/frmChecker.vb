''' <summary>
''' Sweeps unattended through combinations of pipe-data selections using a chain of WinForms timers,
''' one per dimension: units, face type, ASME class, schedule, API rating, DIN class, table class,
''' rating, valve class, main size and small size. ChkType says which dimensions take part and in
''' what nesting, with units outermost and sizes innermost, as in U_F_C_S_Z. Each tick stores the
''' next enabled menu entry in a shared variable, disables its own timer and calls the ScrollThrough
''' routine for the next inner dimension. When a counter passes its last entry, that timer disables
''' itself and re-enables the enclosing level's timer. The innermost level calls SaveSettings and
''' Clicker once per combination, and the run ends when the units level is exhausted.
''' </summary>
Public Class frmChecker


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Starts the sweep at its outermost level, units; every inner level is then reached
        ' through the timer ticks below.
        ScrollThroughUnits()

    End Sub

    Private Sub frmChecker_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Places this form against the right edge of frmPipedata, aligned to its top.
        Me.Top = frmPipedata.Top
        Me.Left = frmPipedata.Left + frmPipedata.Width

        CheckCount = MinMainSize - 1
        ' Default selections before any sweep; ASMEClassCount starts at 1, the first index the
        ' class timer reads before its stop value of 8.
        ASMEClassCount = 1
        ASMEClass = "150#"
        Face = "RF"
        Units = "Metric"
        ListUnits = "Inches"

        ' Called after the defaults are assigned so it sees these values.
        SaveConfigs()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

        c = 1
        TimerASMEClass.Enabled = True

        For count1 = 1 To 10

            If c = 10 Then

                c = 1

            End If

        Next

    End Sub

    ''' <summary>
    ''' Size level, the innermost level unless ChkType ends in _M; one main size per tick until
    ''' MainSize passes LineQtyDbase1.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles TimerSize.Tick


        ' Past the last size, this level stops and re-enables whichever timer encloses size for
        ' the current ChkType: schedule for U_F_C_S_Z, ASME class for U_C_Z, units for U_Z. That
        ' timer then moves to its next entry on its own next tick.
        If MainSize = LineQtyDbase1 + 1 Then

            TimerSize.Enabled = False

            If ChkType = "U_F_C_S_Z" Then
                TimerSchedule.Enabled = True
            End If
            If ChkType = "U_F_C_Z" Then
                TimerASMEClass.Enabled = True
            End If
            If ChkType = "U_C_S_Z" Then
                TimerSchedule.Enabled = True
            End If
            If ChkType = "U_C_Z" Then
                TimerASMEClass.Enabled = True
            End If
            If ChkType = "U_A_Z" Then
                TimerAPIRating.Enabled = True
            End If
            If ChkType = "U_C_Z_M" Then
                TimerASMEClass.Enabled = True
            End If
            If ChkType = "U_S_Z" Then
                TimerSchedule.Enabled = True
            End If
            If ChkType = "U_D_Z" Then
                TimerDINClass.Enabled = True
            End If
            If ChkType = "U_T_Z" Then
                TimerTableClass.Enabled = True
            End If
            If ChkType = "U_S_Z_M" Then
                TimerSchedule.Enabled = True
            End If
            If ChkType = "U_R_Z" Then
                TimerRating.Enabled = True
            End If
            If ChkType = "U_R_Z_M" Then
                TimerRating.Enabled = True
            End If
            If ChkType = "U_Z" Then
                TimerUnits.Enabled = True
            End If
            If ChkType = "U_V_Z" Then
                TimerValveClass.Enabled = True
            End If
            If ChkType = "U_C_S_Z_M" Then
                TimerSchedule.Enabled = True
            End If
            If ChkType = "U_F_C_Z_M" Then
                TimerASMEClass.Enabled = True
            End If

            Exit Sub

        End If

        ' Types ending in _M nest a small-size loop under each main size. This timer pauses while
        ' that loop runs, and TimerSmallSize re-enables it when done. MainSize is already advanced
        ' by then, so the resumed tick takes the following size.
        If ChkType = "U_F_C_Z_M" Then
            TimerSize.Enabled = False
            ScrollThroughSmallSize()
            MainSize = MainSize + 1
        ElseIf ChkType = "U_C_S_Z_M" Then
            TimerSize.Enabled = False
            ScrollThroughSmallSize()
            MainSize = MainSize + 1
        ElseIf ChkType = "U_S_Z_M" Then
            TimerSize.Enabled = False
            ScrollThroughSmallSize()
            MainSize = MainSize + 1
        ElseIf ChkType = "U_C_Z_M" Then
            TimerSize.Enabled = False
            ScrollThroughSmallSize()
            MainSize = MainSize + 1
        ElseIf ChkType = "U_R_Z_M" Then
            TimerSize.Enabled = False
            ScrollThroughSmallSize()
            MainSize = MainSize + 1
        Else
            ' Without a small-size level each main size is one full combination, so the current
            ' selections are saved and acted on before advancing.
            SaveSettings()
            Clicker()
            MainSize = MainSize + 1
        End If

    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles TimerASMEClass.Tick

        ' Timers Run from top to bottom. 
        ' This Timer closes when ends and opens another while it is on. It has to open the next timer, at the right moment 

        If ASMEClassCount = 8 Then

            ' The counter has passed entry 7. Control returns to face type for types containing F
            ' and to units for the rest.
            TimerASMEClass.Enabled = False

            If ChkType = "U_F_C_S_Z" Then
                TimerFaceType.Enabled = True
            End If
            If ChkType = "U_F_C_Z" Then
                TimerFaceType.Enabled = True
            End If
            If ChkType = "U_C_S_Z" Then
                TimerUnits.Enabled = True
            End If
            If ChkType = "U_C_Z" Then
                TimerUnits.Enabled = True
            End If

            If ChkType = "U_C_Z_M" Then
                TimerUnits.Enabled = True
            End If
            If ChkType = "U_C_S_Z_M" Then
                TimerUnits.Enabled = True
            End If
            If ChkType = "U_F_C_Z_M" Then
                TimerFaceType.Enabled = True
            End If

            Exit Sub

        End If

        ' An entry whose flag is False is skipped. The timer stays enabled and only the counter
        ' moves, so with entry 4 disabled the tick after entry 3 does nothing and the next one
        ' uses entry 5.
        If ASMEClassEnabled(ASMEClassCount) <> False Then

            ASMEClass = ASMEClassMenuItem(ASMEClassCount)

            ' Disabled so this level holds its value while the inner level runs; the inner level
            ' re-enables it when exhausted.
            TimerASMEClass.Enabled = False

            If ChkType = "U_F_C_S_Z" Then
                ScrollThroughSchedule()
            End If
            If ChkType = "U_F_C_Z" Then
                ScrollThroughSize()
            End If
            If ChkType = "U_C_S_Z" Then
                ScrollThroughSchedule()
            End If
            If ChkType = "U_C_Z" Then
                ScrollThroughSize()
            End If
            If ChkType = "U_C_Z_M" Then
                ScrollThroughSize()
            End If
            If ChkType = "U_C_S_Z_M" Then
                ScrollThroughSchedule()
            End If
            If ChkType = "U_F_C_Z_M" Then
                ScrollThroughSize()
            End If

        End If

        ' Incremented even after handing off, so the re-enabled tick continues with the next class
        ' instead of repeating this one.
        ASMEClassCount = ASMEClassCount + 1


    End Sub

    Private Sub SssToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TimerSchedule_Tick(sender As Object, e As EventArgs) Handles TimerSchedule.Tick

        ' Schedules end when the counter reaches 19. Control returns to ASME class where class
        ' encloses schedule, otherwise to units.
        If ScheduleCount = 19 Then
            TimerSchedule.Enabled = False

            If ChkType = "U_F_C_S_Z" Then
                TimerASMEClass.Enabled = True
            End If
            If ChkType = "U_C_S_Z" Then
                TimerASMEClass.Enabled = True
            End If
            If ChkType = "U_S_Z" Then
                TimerUnits.Enabled = True
            End If
            If ChkType = "U_S_Z_M" Then
                TimerUnits.Enabled = True
            End If
            If ChkType = "U_C_S_Z_M" Then
                TimerASMEClass.Enabled = True
            End If

            Exit Sub

        End If

        ' Same skip rule as the class level: a disabled schedule only advances the counter.
        If ScheduleEnabled(ScheduleCount) <> False Then

            Sch = SchMenuItem(ScheduleCount)

            TimerSchedule.Enabled = False


            If ChkType = "U_F_C_S_Z" Then
                ' Schedule always encloses size directly, whatever the rest of the ChkType.
                ScrollThroughSize()
            End If
            If ChkType = "U_C_S_Z" Then
                ScrollThroughSize()
            End If
            If ChkType = "U_S_Z" Then
                ScrollThroughSize()
            End If
            If ChkType = "U_S_Z_M" Then
                ScrollThroughSize()
            End If
            If ChkType = "U_C_S_Z_M" Then
                ScrollThroughSize()
            End If

        End If

        ScheduleCount = ScheduleCount + 1


    End Sub

    Private Sub TimerFaceType_Tick(sender As Object, e As EventArgs) Handles TimerFaceType.Tick


        ' Face type ends at a count of 3 and always returns to units, the only level above it.
        If FaceTypeCount = 3 Then
            TimerFaceType.Enabled = False
            If ChkType = "U_F_C_S_Z" Then
                TimerUnits.Enabled = True
            End If
            If ChkType = "U_F_C_Z" Then
                TimerUnits.Enabled = True
            End If
            If ChkType = "U_F_C_Z_M" Then
                TimerUnits.Enabled = True
            End If
            Exit Sub

        End If

        ' Unlike most levels there is no enabled flag here, so every face index below 3 is used.
        Face = FaceMenuItem(FaceTypeCount)

        TimerFaceType.Enabled = False

        If ChkType = "U_F_C_S_Z" Then
            ScrollThroughASMEClass()
        End If
        If ChkType = "U_F_C_Z" Then
            ScrollThroughASMEClass()
        End If
        If ChkType = "U_F_C_Z_M" Then
            ScrollThroughASMEClass()
        End If

        ' Advanced after the hand-off so the next face is picked when ASME class finishes and
        ' re-enables this timer.
        FaceTypeCount = FaceTypeCount + 1


    End Sub



    Private Sub TimerUnits_Tick(sender As Object, e As EventArgs) Handles TimerUnits.Tick

        ' Outermost level. When it is exhausted nothing else is re-enabled, so the whole sweep
        ' stops here.
        If UnitCount = 3 Then

            TimerUnits.Enabled = False
            Exit Sub

        End If

        Units = UnitsMenuItem(UnitCount)

        ' Imperial leaves the pressure, flow and velocity converters at 1 and sets DimFactor to
        ' 25.4. Metric swaps DimFactor and InvDimFactor and supplies converters labelled Barg, l/s
        ' and mtrs/sec.
        If Units = "Imperial" Then
            Inchsign = Chr(34)
            DimFactor = 25.4
            InvDimFactor = 1
            WeightFactor = 2.2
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
            InvDimFactor = 25.4
            WeightSign = "kg"
            PressureSign = "Barg"
            ' 6.89475728 / 100 = 0.0689475728, the number of bar in one psi, matching the Barg
            ' label.
            PressureConverter = 6.89475728 / 100
            FlowRateSign = "l/s"
            ViscositySign = "mtrs/sec"
            FlowrateConverter = 0.0630901964
            VelocityConverter = 0.3048
            NominalWeightSign = "kg/m"
        End If

        ' Each ChkType next starts the dimension named by the letter after U: U_C_S_Z goes to ASME
        ' class and U_Z straight to size.
        TimerUnits.Enabled = False

        If ChkType = "U_F_C_S_Z" Then
            ScrollThroughFaceType()
        End If
        If ChkType = "U_F_C_Z" Then
            ScrollThroughFaceType()
        End If

        If ChkType = "U_C_S_Z" Then
            ScrollThroughASMEClass()
        End If
        If ChkType = "U_C_Z" Then
            ScrollThroughASMEClass()
        End If

        If ChkType = "U_A_Z" Then
            ScrollThroughAPIRating()
        End If
        If ChkType = "U_C_Z_M" Then
            ScrollThroughASMEClass()
        End If
        If ChkType = "U_S_Z" Then
            ScrollThroughSchedule()
        End If
        If ChkType = "U_D_Z" Then
            ScrollThroughDINClass()
        End If
        If ChkType = "U_T_Z" Then
            ScrollThroughTableClass()
        End If
        If ChkType = "U_S_Z_M" Then
            ScrollThroughSchedule()
        End If
        If ChkType = "U_R_Z" Then
            ScrollThroughRating()
        End If
        If ChkType = "U_R_Z_M" Then
            ScrollThroughRating()
        End If
        If ChkType = "U_Z" Then
            ScrollThroughSize()
        End If
        If ChkType = "U_V_Z" Then
            ScrollThroughValveClass()
        End If
        If ChkType = "U_C_S_Z_M" Then
            ScrollThroughASMEClass()
        End If
        If ChkType = "U_F_C_Z_M" Then
            ScrollThroughFaceType()
        End If

        ' Advanced after the hand-off so the next unit system is used when the inner chain returns
        ' here.
        UnitCount = UnitCount + 1


    End Sub

    Private Sub TimerAPIRating_Tick(sender As Object, e As EventArgs) Handles TimerAPIRating.Tick


        ' A count of 7 ends the API rating level, which returns to units.
        If APIRatingCount = 7 Then

            TimerAPIRating.Enabled = False


            If ChkType = "U_A_Z" Then
                TimerUnits.Enabled = True
            End If

            Exit Sub

        End If

        If APIRatingEnabled(APIRatingCount) <> False Then

            ' Stores the index itself instead of a menu entry, unlike the other levels.
            APIRatingIndex = APIRatingCount

            TimerAPIRating.Enabled = False

            If ChkType = "U_A_Z" Then
                ScrollThroughSize()
            End If

        End If

        APIRatingCount = APIRatingCount + 1


    End Sub

    Private Sub TimerSmallSize_Tick(sender As Object, e As EventArgs) Handles TimerSmallSize.Tick

        ' Ends once SmallSize passes HigherLimit, then wakes TimerSize for every _M type so the
        ' next main size is taken.
        If SmallSize = HigherLimit + 1 Then

            TimerSmallSize.Enabled = False

            If ChkType = "U_C_Z_M" Then
                TimerSize.Enabled = True
            End If
            If ChkType = "U_S_Z_M" Then
                TimerSize.Enabled = True
            End If
            If ChkType = "U_R_Z_M" Then
                TimerSize.Enabled = True
            End If
            If ChkType = "U_C_S_Z_M" Then
                TimerSize.Enabled = True
            End If
            If ChkType = "U_F_C_Z_M" Then
                TimerSize.Enabled = True
            End If

            Exit Sub

        End If

        ' Each small size is one full combination, saved and acted on just as a main size is in
        ' runs without _M.
        SaveSettings()
        Clicker()

        SmallSize = SmallSize + 1

    End Sub

    Private Sub TimerDINClass_Tick(sender As Object, e As EventArgs) Handles TimerDINClass.Tick

        ' DIN classes end at a count of 12 and return to units, their only enclosing level.
        If DINClassCount = 12 Then

            TimerDINClass.Enabled = False
            If ChkType = "U_D_Z" Then
                TimerUnits.Enabled = True
            End If
            Exit Sub

        End If

        ' A disabled DIN class only advances the counter; an enabled one is stored and size is
        ' swept under it.
        If DINClassEnabled(DINClassCount) <> False Then

            DinClass = DinClassMenuItem(DINClassCount)

            TimerDINClass.Enabled = False

            If ChkType = "U_D_Z" Then
                ScrollThroughSize()
            End If

        End If

        DINClassCount = DINClassCount + 1

    End Sub

    Private Sub TimerTableClass_Tick(sender As Object, e As EventArgs) Handles TimerTableClass.Tick

        ' Table classes also end at a count of 12 and return to units.
        If TableClassCount = 12 Then

            TimerTableClass.Enabled = False
            If ChkType = "U_T_Z" Then
                TimerUnits.Enabled = True
            End If
            Exit Sub

        End If

        ' Same skip rule: only enabled table entries are stored and swept by size.
        If TableClassEnabled(TableClassCount) <> False Then

            Table = TableMenuItem(TableClassCount)

            TimerTableClass.Enabled = False

            If ChkType = "U_T_Z" Then
                ScrollThroughSize()
            End If

        End If

        TableClassCount = TableClassCount + 1


    End Sub

    Private Sub TimerRating_Tick(sender As Object, e As EventArgs) Handles TimerRating.Tick

        ' Ratings end at a count of 5. Both U_R_Z and U_R_Z_M return to units, since the _M
        ' variant adds its small sizes below TimerSize, not here.
        If RatingCount = 5 Then

            TimerRating.Enabled = False

            If ChkType = "U_R_Z" Then
                TimerUnits.Enabled = True
            End If
            If ChkType = "U_R_Z_M" Then
                TimerUnits.Enabled = True
            End If
            Exit Sub

        End If

        ' A disabled rating is passed over on this tick and the next entry is tried on the
        ' following tick.
        If RatingEnabled(RatingCount) <> False Then

            Rating = RatingMenuItem(RatingCount)

            TimerRating.Enabled = False

            If ChkType = "U_R_Z" Then
                ScrollThroughSize()
            End If
            If ChkType = "U_R_Z_M" Then
                ScrollThroughSize()
            End If

        End If

        RatingCount = RatingCount + 1


    End Sub

    Private Sub TimerValveClass_Tick(sender As Object, e As EventArgs) Handles TimerValveClass.Tick

        ' Valve classes end at a count of 3. For U_V_Z, the only type that starts this level from
        ' units, control returns to units.
        If ValveClassCount = 3 Then

            TimerValveClass.Enabled = False

            If ChkType = "U_F_C_S_Z" Then
                TimerFaceType.Enabled = True
            End If
            If ChkType = "U_F_C_Z" Then
                TimerFaceType.Enabled = True
            End If

            If ChkType = "U_C_S_Z" Then
                TimerUnits.Enabled = True
            End If
            If ChkType = "U_C_Z" Then
                TimerUnits.Enabled = True
            End If

            If ChkType = "U_V_Z" Then
                TimerUnits.Enabled = True
            End If

            Exit Sub

        End If

        ' The empty Then branch passes over a disabled entry. The counter below still advances, so
        ' the next tick tries the following class.
        If ValveClassEnabled(ValveClassCount) = False Then
        Else

            ValveClass = ValveClassMenuItem(ValveClassCount)

            TimerValveClass.Enabled = False

            If ChkType = "U_V_Z" Then
                ScrollThroughSize()
            End If

        End If

        ValveClassCount = ValveClassCount + 1


    End Sub

End Class
