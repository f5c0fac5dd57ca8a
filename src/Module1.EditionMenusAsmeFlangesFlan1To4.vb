' Sets up the pipe-data form for an edition, then prepares and validates four flange screens, all
' through shared fields such as MainSize, Units, ASMEClass, Sch and the DataBaseName, DataFolder
' and Sensor values. The three DesigMenusFor routines assign the colour fields, call
' SetColourScheme, set DrawDatum and show or hide menus and flange tabs. Each Flan routine records
' its tab position, picks unit settings, builds database names, loads the data, clamps MainSize
' into the loaded range and then tests the selected entry. A blank or "N/A" entry sends control to
' an ErrorMessage routine, which blanks the header and explains on three labels; otherwise the
' screen's headers are drawn and GotoForm runs.
Partial Module Module1

#Region "Menu Designs"
    ''' <summary>
    ''' Basic edition: every colour field gets the same grey, so buttons and category highlights
    ''' look alike. Only flange tabs 1 to 3 and both pipe tabs stay visible.
    ''' </summary>
    Public Sub DesigMenusForPipedata()
        Try
            'This procedure is used to turn off or on menus and buttons

            GroundColor = "#404040"
            GroundColor = "#404040"
            Btn1BaseColor = "#404040"
            Btn2BaseColor = "#404040"
            Btn3BaseColor = "#404040"
            Btn4BaseColor = "#404040"
            Btn5BaseColor = "#404040"
            Btn6BaseColor = "#404040"
            SizeColor = "#404040"
            ClassColor = "#404040"
            FaceColor = "#404040"
            ScheduleColor = "#404040"
            RatingColor = "#404040"
            ValveClassColor = "#404040"

            ' SetColourScheme takes no arguments, so the colour fields are all assigned before it
            ' is called.
            SetColourScheme()
            DrawDatum = 1030
            frmPipedata.mnuFittings.Visible = True
            frmPipedata.mnuGaskets.Visible = True
            frmPipedata.mnuValves.Visible = True
            frmPipedata.mnuLineBlanks.Visible = True
            frmPipedata.mnuWeldedBranches.Visible = True
            frmPipedata.mnuNuts.Visible = False
            frmPipedata.mnuStrainers.Visible = False
            frmPipedata.mnuASMEComposite.Visible = False
            frmPipedata.mnuSpacing.Visible = False
            frmPipedata.mnuSafeSpans.Visible = False
            frmPipedata.mnuPipeFlexibility.Visible = False
            frmPipedata.mnuWallThicknesCalculator.Visible = False
            frmPipedata.mnuFlangeSafePressure.Visible = True
            frmPipedata.mnuPipeSize.Visible = False

            frmPipedata.FlangeTab1.Visible = True
            frmPipedata.FlangeTab2.Visible = True
            frmPipedata.FlangeTab3.Visible = True
            frmPipedata.FlangeTab4.Visible = False
            frmPipedata.FlangeTab5.Visible = False
            frmPipedata.FlangeTab6.Visible = False
            frmPipedata.FlangeTab7.Visible = False
            frmPipedata.FlangeTab8.Visible = False
            frmPipedata.FlangeTab9.Visible = False
            frmPipedata.FlangeTab10.Visible = False
            frmPipedata.FlangeTab11.Visible = False

            frmPipedata.PipeTab1.Visible = True
            frmPipedata.PipeTab2.Visible = True

        Catch ex As Exception
            ' ErrorCatch takes no arguments, so the failing screen is passed to it only through
            ' ActiveSub, which is set first.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Plus edition: unlike the basic one, it gives each category its own colour and also sets
    ''' SmallSizeColor. It shows the safe-span menu, hides flange safe pressure and reveals flange
    ''' tab 4. Tabs 1 to 3 and the fitting, gasket and valve menus keep whatever state they already
    ''' had.
    ''' </summary>
    Public Sub DesigMenusForPipedataPlus()
        Try
            'This procedure is used to turn off or on menus and buttons

            GroundColor = "#278CE1"
            GroundColor = "#278CE1"
            Btn1BaseColor = "#55A3BA"
            Btn2BaseColor = "#55A3BA"
            Btn3BaseColor = "#55A3BA"
            Btn4BaseColor = "#55A3BA"
            Btn5BaseColor = "#55A3BA"
            Btn6BaseColor = "#55A3BA"
            SizeColor = "#E3C62C"
            ClassColor = "#F06463"
            FaceColor = "#F8A53D"
            ScheduleColor = "#66BE70"
            RatingColor = "#F8A53D"
            ValveClassColor = "#55A3BA"
            SmallSizeColor = "#55A3BA"
            SetColourScheme()
            DrawDatum = 1030
            frmPipedata.mnuNuts.Visible = False
            frmPipedata.mnuStrainers.Visible = False
            frmPipedata.mnuASMEComposite.Visible = False
            frmPipedata.mnuSpacing.Visible = False
            frmPipedata.mnuSafeSpans.Visible = True
            frmPipedata.mnuPipeFlexibility.Visible = False
            frmPipedata.mnuWallThicknesCalculator.Visible = False
            frmPipedata.mnuFlangeSafePressure.Visible = False
            frmPipedata.mnuPipeSize.Visible = False

            frmPipedata.FlangeTab4.Visible = True


            frmPipedata.FlangeTab5.Visible = False
            frmPipedata.FlangeTab6.Visible = False
            frmPipedata.FlangeTab7.Visible = False
            frmPipedata.FlangeTab8.Visible = False
            frmPipedata.FlangeTab9.Visible = False
            frmPipedata.FlangeTab10.Visible = False
            frmPipedata.FlangeTab11.Visible = False
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Pro edition: one colour goes to every colour field and only three menus are touched. Every
    ''' other menu and tab keeps the state left by earlier calls.
    ''' </summary>
    Public Sub DesigMenusForPipedataPro()
        Try
            'This procedure is used to turn off or on menus and buttons

            GroundColor = "#278CE1"
            GroundColor = "#278CE1"
            Btn1BaseColor = "#278CE1"
            Btn2BaseColor = "#278CE1"
            Btn3BaseColor = "#278CE1"
            Btn4BaseColor = "#278CE1"
            Btn5BaseColor = "#278CE1"
            Btn6BaseColor = "#278CE1"
            SizeColor = "#278CE1"
            ClassColor = "#278CE1"
            FaceColor = "#278CE1"
            ScheduleColor = "#278CE1"
            RatingColor = "#278CE1"
            ValveClassColor = "#278CE1"

            frmPipedata.mnuWallThicknesCalculator.Visible = False
            frmPipedata.mnuFlangeSafePressure.Visible = True
            frmPipedata.mnuPipeSize.Visible = False
            SetColourScheme()
            DrawDatum = 1030
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
#End Region
#Region "Flanges"
    ''' <summary>
    ''' Flange screen 1 is the only one here that loads pipe data as well as flange data, so it
    ''' loads four sources and tests the schedule along with class and face. It has no Try block, so
    ''' a failure here goes to the caller rather than ErrorCatch. One example is an empty ASMEClass,
    ''' which makes the Mid length -1.
    ''' </summary>
    Public Sub Flan1()
        A = frmPipedata.Btn5.ToolTipText
        SubTab = "Flan1a"

        ' TabbCount is this screen's position among TabbQty screens; Flan2 to Flan4 use 2 to 4
        ' with the same total of 7. MinMainSize is the lowest value MainSize may keep after the
        ' clamps below.
        TabbCount = 1
        TabbQty = 7
        MinMainSize = 6

        ActiveTab = "Flan1"
        ' Imperial uses the inch mark Chr(34) and multiplies weights by 2.20462, kilograms to
        ' pounds. Any other Units value gives no inch mark, a factor of 1 and the metric source
        ' names.
        If Units = "Imperial" Then
            Inchsign = Chr(34)
            WeightFactor = 2.20462
            WeightSign = "lb"
            ' Mid(ASMEClass, 1, Len - 1) drops the last character, so a class value of "300X"
            ' gives "FLG_Imperial_300" here and "Flg300" in the metric branch.
            DataBaseName1 = "FLG_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            DataBaseName2 = "Pipe_Imperial_" & Sch
        Else
            Inchsign = ""
            WeightFactor = 1
            WeightSign = "kg"
            DataBaseName1 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            DataBaseName2 = "Pipe" & Sch
        End If
        ' Sources 3 and 4 always take the metric names whatever Units holds. Screen 1 therefore
        ' has a metric flange and pipe pair beside the unit-specific pair in sources 1 and 2.
        DataBaseName3 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
        DataBaseName4 = "Pipe" & Sch

        DataFolder1 = "Flan"
        DataFolder2 = "Pipe"
        DataFolder3 = "Flan"
        DataFolder4 = "Pipe"

        ' Sensor1 and Sensor3 follow the face choice: FaceIndex 0 gives 11 and FaceIndex 2 gives
        ' 13. The pipe sources keep a fixed 4.
        Sensor1 = 11 + FaceIndex
        Sensor2 = 4
        Sensor3 = 11 + FaceIndex
        Sensor4 = 4
        ' All four loads run before the size checks, because LineQtyDbase1 and LineQtyDbase2 are
        ' compared with MainSize straight after.
        LoadDataBase1()
        LoadDataBase2()
        LoadDataBase3()
        LoadDataBase4()

        ' Clamps MainSize to the loaded range and calls SaveSettings then Clicker whenever it
        ' changes. The upper bound is applied first, so the minimum wins. With LineQtyDbase1 = 4,
        ' a MainSize of 9 drops to 4 and then rises to 6.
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

        ' A MainSize past the last row counted for the pipe source triggers a message and a switch
        ' of Sch to "STD", saved before Clicker runs. Chr(39) puts quotes round the names, for
        ' example Schedule '160'.
        If MainSize > LineQtyDbase2 Then

            MsgBox("Schedule " & Chr(39) & Sch & Chr(39) & " is not manufactured at this size, reverting to Schedule " & Chr(39) & "STD" & Chr(39))
            Sch = "STD"
            SaveSettings()
            Clicker()
        End If

        frmPipedata.Btn1.ToolTipText = "Size"
        frmPipedata.Btn2.ToolTipText = "ASME Class"
        frmPipedata.Btn3.ToolTipText = "Face Type"
        frmPipedata.Btn4.ToolTipText = "Schedule"
        DesigBtns()
        ' This ChkType has one more segment than the one used by Flan2 to Flan4, in line with the
        ' fourth button labelled Schedule.
        ChkType = "U_F_C_S_Z"
        A = ActiveDba(2, MainSize, Sensor2)
        ' Or evaluates all four lookups. A blank or "N/A" in either the flange entry or the pipe
        ' entry shows the four-parameter message and returns before the headers and GotoForm.
        If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or ActiveDba(2, MainSize, Sensor2) = "" Or ActiveDba(2, MainSize, Sensor2) = "N/A" Then
            ErrorMessageSizeClassFaceTypeSchedule()
            Exit Sub
        End If
        Flan1_Headers()
        GotoForm()

    End Sub
    ''' <summary>
    ''' Every error routine below follows the same steps. It clears the header text, blanks the area
    ''' with WhiteBlock and shows Label1 to Label3 with ActivityTitle, a fixed "not manufactured"
    ''' line and a hint. Only the hint differs, and it names the selectors the user can change.
    ''' </summary>
    Public Sub ErrorMessageSizeClassFaceTypeSchedule()
        Try
            ClearHeaderText()
            WhiteBlock()
            frmPipedata.Label1.Visible = True
            frmPipedata.Label2.Visible = True
            frmPipedata.Label3.Visible = True
            frmPipedata.Label1.Text = ActivityTitle
            frmPipedata.Label2.Text = "Not manufactured with the selected parameters"
            frmPipedata.Label3.Text = "Select another size, class, face type or Schedule"
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Used by Flan2, Flan3 and Flan4, whose single check covers size, class and face without a
    ''' schedule.
    ''' </summary>
    Public Sub ErrorMessageSizeClassFaceType()
        Try
            ClearHeaderText()
            WhiteBlock()
            frmPipedata.Label1.Visible = True
            frmPipedata.Label2.Visible = True
            frmPipedata.Label3.Visible = True
            frmPipedata.Label1.Text = ActivityTitle
            frmPipedata.Label2.Text = "Not manufactured with the selected parameters"
            frmPipedata.Label3.Text = "Try another size, class or face type"
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub ErrorMessageSizeClass()
        Try
            ClearHeaderText()
            WhiteBlock()
            frmPipedata.Label1.Visible = True
            frmPipedata.Label2.Visible = True
            frmPipedata.Label3.Visible = True
            frmPipedata.Label1.Text = ActivityTitle
            frmPipedata.Label2.Text = "Not manufactured with the selected parameters"
            frmPipedata.Label3.Text = "Try another size or class"
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' The rating and valve-class variants keep the same three-label layout; only the third label's
    ''' hint changes.
    ''' </summary>
    Public Sub ErrorMessageSizeRating()
        Try
            ClearHeaderText()
            WhiteBlock()
            frmPipedata.Label1.Visible = True
            frmPipedata.Label2.Visible = True
            frmPipedata.Label3.Visible = True
            frmPipedata.Label1.Text = ActivityTitle
            frmPipedata.Label2.Text = "Not manufactured with the selected parameters"
            frmPipedata.Label3.Text = "Try another size or rating"
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub ErrorMessageSizeValveClass()
        Try
            ClearHeaderText()
            WhiteBlock()
            frmPipedata.Label1.Visible = True
            frmPipedata.Label2.Visible = True
            frmPipedata.Label3.Visible = True
            frmPipedata.Label1.Text = ActivityTitle
            frmPipedata.Label2.Text = "Not manufactured with the selected parameters"
            frmPipedata.Label3.Text = "Try another size or Valve Class"
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub ErrorMessageSizeSchedule()
        Try
            ClearHeaderText()
            WhiteBlock()
            frmPipedata.Label1.Visible = True
            frmPipedata.Label2.Visible = True
            frmPipedata.Label3.Visible = True
            frmPipedata.Label1.Text = ActivityTitle
            frmPipedata.Label2.Text = "Not manufactured with the selected parameters"
            frmPipedata.Label3.Text = "Try another size or Schedule"
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Flange screen 2 reads a single flange source with a fixed Sensor1 of 7. Its check therefore
    ''' depends on MainSize and the class-based source name, not on FaceIndex.
    ''' </summary>
    Public Sub Flan2()
        Try
            SubTab = "Flan2a"

            TabbCount = 2
            TabbQty = 7
            MinMainSize = 6

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "FLG_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            DataFolder1 = "Flan"

            Sensor1 = 7
            LoadDataBase1()

            ' The same clamp order as Flan1 applies: the maximum comes first and the minimum of 6
            ' wins when the source has fewer rows.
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
            frmPipedata.Btn3.ToolTipText = "Face Type"
            DesigBtns()
            ChkType = "U_F_C_Z"
            ' Flan2 is the only routine in this module that disables Btn2_7.
            frmPipedata.Btn2_7.Enabled = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If
            Flan2_Headers()
            GotoForm()
        Catch ex As Exception
            ' The catch here sets ActiveSub from ActiveTab as in the other routines, but Flan2 to
            ' Flan4 do not assign ActiveTab themselves.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Screen 3 loads and clamps like screen 2, but its Sensor1 is 11 + FaceIndex as in Flan1, so
    ''' the check also depends on the face choice.
    ''' </summary>
    Public Sub Flan3()
        Try

            SubTab = "Flan3a"

            TabbCount = 3
            TabbQty = 7
            MinMainSize = 6

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "FLG_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            DataFolder1 = "Flan"

            ' FaceIndex 1 gives 12, so changing the face type alone can turn a valid entry into a
            ' blank or "N/A" one.
            Sensor1 = 11 + FaceIndex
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
            frmPipedata.Btn3.ToolTipText = "Face Type"
            DesigBtns()
            ChkType = "U_F_C_Z"
            ' A failed check returns before Flan3_Headers, leaving the error labels from
            ' ErrorMessageSizeClassFaceType on screen.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If
            Flan3_Headers()
            GotoForm()
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Screen 4 loads, clamps and checks exactly like screen 2, with a fixed Sensor1 of 7. It
    ''' leaves Btn2_7 unchanged and draws Flan4_Headers.
    ''' </summary>
    Public Sub Flan4()
        Try
            SubTab = "Flan4a"

            TabbCount = 4
            TabbQty = 7
            MinMainSize = 6

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "FLG_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            DataFolder1 = "Flan"

            Sensor1 = 7
            LoadDataBase1()
            ' The unit branch and LoadDataBase1 must run before this comparison, since
            ' LineQtyDbase1 comes from the loaded source.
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
            frmPipedata.Btn3.ToolTipText = "Face Type"

            DesigBtns()

            ChkType = "U_F_C_Z"
            ' Only MainSize and the class-based source affect this check; the face-type part of
            ' the message is shared wording.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If
            Flan4_Headers()
            GotoForm()
        Catch ex As Exception
            ' Failures anywhere in the routine, including the loads and Mid, end here instead of
            ' reaching the caller.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

#End Region
End Module
