' Sets up four valve tabs and the pipe tab, then builds header labels for the Ftbw tabs. Each
' entry sub sets the tab counters and a minimum size, and chooses the unit marks, weight factor
' and database name from Units. It then loads the database and clamps MainSize into range. It sets
' up the buttons and refuses a size whose availability cell is empty or "N/A", so headers are
' filled and GotoForm runs only for an offered combination. ImperialiseWereNecessary turns
' millimetre values in TempString into inches for certain tab prefixes. Any error records
' ActiveTab in ActiveSub and goes to ErrorCatch.
Option Strict Off
Option Explicit On

Partial Module Module1

    Public Sub Vlfl5()
        Try
            SubTab = "Vlfl5a"
            TabbCount = 5
            TabbQty = 8
            ' MinMainSize is the lowest database row this tab accepts; the clamp below uses it as
            ' the lower bound.
            MinMainSize = 4

            ' Imperial uses a double-quote inch mark and 2.20462 to turn kg into lb.
            ' Mid(ASMEClass, 1, Len - 1) drops the last character of ASMEClass, so "300X" would
            ' give "Vlv5_Imperial_300" here and "Vlv5300" below. An empty ASMEClass makes the
            ' length -1, Mid raises an error, and the Catch handles it.
            If Units = "Imperial" Then
                Inchsign = "" & Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Vlv5_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlv5" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            DataFolder1 = "Vlfl"
            ' The availability column depends on the face type, so FaceIndex 0 checks column 2 and
            ' FaceIndex 1 checks column 3.
            Sensor1 = 2 + FaceIndex
            ' The clamp reads LineQtyDbase1 and the check reads ActiveDba, so DataBaseName1 and
            ' DataFolder1 must be set before this load.
            LoadDataBase1()

            'Make sure the mainsize is in range
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            ' The upper bound is applied first, so if the database holds fewer rows than
            ' MinMainSize (say 3 against 4), MainSize ends at 4. Each correction saves the
            ' settings and refreshes, so both lines can fire in one call.
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            frmPipedata.Btn3.ToolTipText = "Face Type"
            Call DesigBtns()

            ChkType = "U_F_C_Z"

            ' The form button and the ASMEClassEnabled flag are changed together so that the two
            ' stay in step for class 3.
            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = False

            ' Row MainSize and column Sensor1 of the first table decide availability. An empty or
            ' "N/A" cell shows the size/class/face message and leaves before the headers and
            ' GotoForm, so the form is not updated.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Vlfl5Headers()
            GotoForm()

        Catch
            ' ActiveTab is stored so that ErrorCatch can report which tab failed.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    Public Sub Vlfl6()
        Try
            SubTab = "Vlfl6a"
            TabbCount = 6
            TabbQty = 8
            ' Follows the same flow as Vlfl5, with the Vlv6 database and a lower bound of row 10.
            MinMainSize = 10

            If Units = "Imperial" Then
                Inchsign = "" & Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Vlv6_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlv6" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            DataFolder1 = "Vlfl"
            Sensor1 = 2 + FaceIndex
            LoadDataBase1()

            'Make sure the mainsize is in range
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            frmPipedata.Btn3.ToolTipText = "Face Type"
            Call DesigBtns()

            ChkType = "U_F_C_Z"

            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Vlfl6Headers()
            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    Public Sub Vlfl7()
        Try
            SubTab = "Vlfl7a"
            TabbCount = 7
            TabbQty = 8
            MinMainSize = 11

            ' Here the tooltips and button states are set before the database load. Btn3 is
            ' labelled Actuator, yet Sensor1 still comes from FaceIndex.
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            frmPipedata.Btn3.ToolTipText = "Actuator"
            Call DesigBtns()

            ' This tab disables classes 3, 5, 6 and 7, on the form and in ASMEClassEnabled alike.
            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = False
            frmPipedata.Btn2_5.Enabled = False
            ASMEClassEnabled(5) = False
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = False
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = False

            If Units = "Imperial" Then
                Inchsign = "" & Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Vlv7_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlv7" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            DataFolder1 = "Vlfl"
            Sensor1 = 2 + FaceIndex
            LoadDataBase1()

            'Make sure the mainsize is in range
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            ' ChkType has no face part here, which matches the message below that names only size
            ' and class.
            ChkType = "U_C_Z"

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ' Only size and class are named, since Btn3 on this tab is not a face type.
                ErrorMessageSizeClass()
                Exit Sub
            End If

            Vlfl7Headers()
            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    Public Sub Vlfl8()
        Try
            SubTab = "Vlfl8a"
            TabbCount = 8
            TabbQty = 8
            ' Follows the Vlfl7 pattern with the Vlv8 database and a minimum row of 13, but loads
            ' and clamps before setting the buttons.
            MinMainSize = 13

            If Units = "Imperial" Then
                Inchsign = "" & Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Vlv8_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlv8" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            DataFolder1 = "Vlfl"
            Sensor1 = 2 + FaceIndex
            LoadDataBase1()

            'Make sure the mainsize is in range
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            frmPipedata.Btn3.ToolTipText = "Actuator"
            Call DesigBtns()

            Call DesigBtns()

            ChkType = "U_C_Z"

            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = False
            frmPipedata.Btn2_5.Enabled = False
            ASMEClassEnabled(5) = False
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = False
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or ActiveDba(1, MainSize, Sensor1) = "" Then
                ErrorMessageSizeClass()
                Exit Sub
            End If

            Vlfl8Headers()
            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' TempString is divided by 25.4 and rounded to 2 places when it is Imperial and the tab prefix
    ''' matches. For example, 50.8 becomes 2. Val returns 0 for text that is not numeric, so such
    ''' input becomes 0. Under Option Strict Off, the Double result is stored back into TempString
    ''' as text.
    ''' </summary>
    Public Sub ImperialiseWereNecessary()
        Try
            If Units = "Imperial" Then

                If ActiveTab.StartsWith("Gpas") Then TempString = Math.Round(Val(TempString) / 25.4, 2)
                If ActiveTab.StartsWith("Nuts") Then TempString = Math.Round(Val(TempString) / 25.4, 2)
                If ActiveTab.StartsWith("Wbpi") Then TempString = Math.Round(Val(TempString) / 25.4, 2)
                If ActiveTab.StartsWith("Wbol") Then TempString = Math.Round(Val(TempString) / 25.4, 2)
                If ActiveTab.StartsWith("Flbs") Then TempString = Math.Round(Val(TempString) / 25.4, 2)
                If ActiveTab.StartsWith("Flhb") Then TempString = Math.Round(Val(TempString) / 25.4, 2)
                If ActiveTab.StartsWith("Fldi") Then TempString = Math.Round(Val(TempString) / 25.4, 2)
                If ActiveTab.StartsWith("Flco") Then TempString = Math.Round(Val(TempString) / 25.4, 2)
                ' Span1 values are rounded to whole inches. StartsWith also matches any tab name
                ' that begins with "Span1", such as "Span12".
                If ActiveTab.StartsWith("Span1") Then TempString = Math.Round(Val(TempString) / 25.4, 0)

                ' For Ftsw tabs, the digits after the four-letter prefix are read. "Ftsw9" gives 9
                ' and is converted, "Ftsw7" is not, and Ftsw14 is left out on purpose.
                If ActiveTab <> "Ftsw14" Then
                    If Mid(ActiveTab, 1, 4) = "Ftsw" And Val(Mid(ActiveTab, 5, Len(ActiveTab) - 4)) > 7 Then TempString = Math.Round(Val(TempString) / 25.4, 2)
                End If

            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' The pipe tab has a single sub-tab, and its database depends on the schedule Sch rather than
    ''' the ASME class.
    ''' </summary>
    Public Sub Pipe1()
        Try
            SubTab = "Pipe1a"
            TabbCount = 1
            TabbQty = 1
            MinMainSize = 3

            If Units = "Imperial" Then
                Inchsign = "" & Chr(34)
                WeightFactor = 2.20462
                ' Pipe weights are per length, so the sign is lb/ft or kg/m. WeightFactor is still
                ' only the kg-to-lb ratio.
                WeightSign = "lb/ft"
                DataBaseName1 = "Pipe_Imperial_" & Sch
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg/m"
                DataBaseName1 = "Pipe" & Sch
            End If

            DataFolder1 = "Pipe"
            ' A fixed column 4 is the availability column for every pipe size.
            Sensor1 = 4

            LoadDataBase1()

            'Make sure the mainsize is in range
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Schedule"
            Call DesigBtns()

            ' This error path names size and schedule, to match the Btn2 tooltip.
            ChkType = "U_S_Z"

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeSchedule()
                Exit Sub
            End If

            Pipe1_Headers()
            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Label1 joins DN, the size cell from column ListCol, the unit sign, NPS, Title and the
    ''' schedule. The weight uses WeightFactor and WeightSign as the last entry sub left them.
    ''' </summary>
    Public Sub Ftbw1_Headers()
        Try

            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & "  Sch-" & Sch

            ' Column 6 holds the weight. For example, 10 kg times 2.20462 gives 22.0462, shown as
            ' 22.05.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 6)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            ' Labels 3 to 6 are cleared so that text from the tab shown before does not stay on
            ' screen.
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 sits 8 pixels above the status strip. It is half the strip's width, and its
            ' right edge is 8 pixels inside the strip's right edge. For a strip at Left 0 with
            ' Width 800, Label7 gets Width 400 and Left 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Identical to Ftbw1_Headers, reading the weight from column 6.
    ''' </summary>
    Public Sub Ftbw2_Headers()
        Try

            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & "  Sch-" & Sch
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 6)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    Public Sub Ftbw3_Headers()
        Try

            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & "  Sch-" & Sch
            ' This tab reads its weight from column 7, not column 6.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 7)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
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
    ''' Same layout as Ftbw1_Headers, with the weight from column 6.
    ''' </summary>
    Public Sub Ftbw4_Headers()
        Try

            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & "  Sch-" & Sch
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 6)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

End Module
