' Sets up the pipe data form for butt-weld fitting tables and fills its labels from the loaded
' table rows. Each FtbwN routine records its sub-tab, picks the unit marks, weight factor and
' table names from Units and Sch, and loads one or two tables. It then keeps MainSize within the
' loaded rows, sets the button tooltips, and checks a sensor cell of the current row before it
' calls the headers routine and GotoForm. Flap2_Headers writes the title, the converted flange and
' bolt weights and the stud bolt size from row MainSize of table 1. All state passes through
' module-level globals, so Units, Sch and MainSize must be set before a routine runs. Any error
' sets ActiveSub to ActiveTab and goes to ErrorCatch.
Partial Module Module1
    'Module1 Menugroup variables and constants

    Public Sub Flap2_Headers()
        Try
            ' The title reads the size from column ListCol of row MainSize in table 1, then adds
            ' the units sign, NPS, Title, ASMEClass and Face.
            frmPipedata.Label1.Text = DN + ActiveDba(1, MainSize, ListCol) + ListUnitsSign _
                & NPS + " " + Title + " " + ASMEClass + " " + Face
            ' Weight is converted, then rounded to the nearest 5. For example, 12.3 kg x 2.20462 =
            ' 27.1 lb; 27.1 / 5 = 5.42, which rounds to 5, so 25 lb is shown. Math.Round rounds
            ' halves to even, so 12.5 shows as 10, not 15. A non-numeric cell counts as 0.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 17)) * WeightFactor / 5) * 5
            ' FormatDim runs after each weight is worked out and before TempString goes into a
            ' label, so each label shows TempString as FormatDim leaves it.
            FormatDim()
            frmPipedata.Label2.Text = "Flange Wt = " + TempString + " " + WeightSign
            ' Val reads a blank or non-numeric bolt weight as 0, as for the flange weight above.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 21)) * WeightFactor / 5) * 5
            FormatDim()
            frmPipedata.Label3.Text = "S/Bolts and Nuts = " + TempString + " " + WeightSign
            ' These two lines write derived text back into columns 19 and 20 of the row. A column
            ' 7 value of 8 becomes "8 Holes", and a column 9 value of 0.75 becomes 0.75" Dia. The
            ' source columns are left unchanged, so running this again gives the same text.
            ActiveDba(1, MainSize, 19) = ActiveDba(1, MainSize, 7) + " Holes"
            ActiveDba(1, MainSize, 20) = ActiveDba(1, MainSize, 9) + """ Dia"
            ' Label6 sits 8 pixels above the top of the status strip. Label7 is placed by the same
            ' rule below, so both sit on one row above the strip.
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            ' With columns 8, 18 and 10 holding 3/4, 20 and 4.5 in Imperial units, this shows:
            ' StudBolt Size : 3/4" UNC  (or M20)  x 4.5" Long. In metric units Inchsign is empty,
            ' so the length has no inch mark.
            frmPipedata.Label6.Text = "StudBolt Size : " _
                & ActiveDba(1, MainSize, 8) + """ UNC  (or M" + ActiveDba(1, MainSize, 18) _
                + ")  x " & ActiveDba(1, MainSize, 10) + Inchsign + " Long"
            ' Labels 4 and 5 are cleared so text from an earlier view does not stay on screen.
            frmPipedata.Label5.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            ' Label7 takes half the strip width and is right-aligned with an 8-pixel margin. For a
            ' strip at Left 0 and 800 wide, the width is 400 and Left is 0 + 800 - 400 - 8 = 392.
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub


    Public Sub Ftbw1()
        ' SubTab and TabbCount mark this as sub-tab 1 of the 11 that TabbQty counts; each FtbwN
        ' routine sets its own number.
        Try
            SubTab = "Ftbw1a"
            TabbCount = 1 : TabbQty = 11 'Total number of "SubTab"
            MinMainSize = 6
            ' Imperial table names put "_Imperial_" before Sch, while metric names add Sch
            ' directly. With Sch "40" this gives 45Elbow_Imperial_40 or 45Elbow40. The 2.20462
            ' factor turns kg into lb for the weight labels.
            If Units = "Imperial" Then
                Inchsign = """" : WeightFactor = 2.20462 : WeightSign = "lb" : DataBaseName1 = "45Elbow_Imperial_" & Sch
            Else : Inchsign = "" : WeightFactor = 1 : WeightSign = "kg" : DataBaseName1 = "45Elbow" & Sch
            End If
            DataFolder1 = "Ftbw" : Sensor1 = 6 : LoadDataBase1()
            ' MainSize is clamped into range. With a 20-row table, 25 becomes 20; a size of 3 with
            ' MinMainSize 6 becomes 6. SaveSettings and Clicker run only when the value changes.
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size" : frmPipedata.Btn2.ToolTipText = "Schedule" : DesigBtns()
            ' Single-size fittings turn off Btn2_2 and clear ScheduleEnabled(2).
            ChkType = "U_S_Z" : frmPipedata.Btn2_2.Enabled = False : ScheduleEnabled(2) = False
            ' An empty or "N/A" sensor cell means the size and schedule pair has no data. The
            ' routine shows a message and leaves before the headers and GotoForm, so the form is
            ' not refreshed.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeSchedule() : Exit Sub
            ' Headers are filled before GotoForm, so the form opens with current text.
            Ftbw1_Headers() : GotoForm()
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    Public Sub Ftbw2()
        Try
            SubTab = "Ftbw2a"
            TabbCount = 2 : TabbQty = 11 'Total number of "SubTab"
            MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = """" : WeightFactor = 2.20462 : WeightSign = "lb" : DataBaseName1 = "90Elbow_Imperial_" & Sch 'Sensor data & Scheduled Pipedatadbase
            Else : Inchsign = "" : WeightFactor = 1 : WeightSign = "kg" : DataBaseName1 = "90Elbow" & Sch 'Sensor data & Scheduled Pipedatadbase
            End If
            DataFolder1 = "Ftbw" : Sensor1 = 6 : LoadDataBase1() 'Required Pipedatadbase 
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size" : frmPipedata.Btn2.ToolTipText = "Schedule" : DesigBtns()
            ChkType = "U_S_Z" : frmPipedata.Btn2_2.Enabled = False : ScheduleEnabled(2) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeSchedule() : Exit Sub
            Ftbw2_Headers() : GotoForm()
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    Public Sub Ftbw3()
        Try
            SubTab = "Ftbw3a"
            TabbCount = 3 : TabbQty = 11 'Total number of "SubTab"
            MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = """" : WeightFactor = 2.20462 : WeightSign = "lb" : DataBaseName1 = "Return_Imperial_" & Sch
            Else : Inchsign = "" : WeightFactor = 1 : WeightSign = "kg" : DataBaseName1 = "Return" & Sch
            End If
            ' Returns test column 7 for data, while the elbows above test column 6.
            DataFolder1 = "Ftbw" : Sensor1 = 7 : LoadDataBase1()
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size" : frmPipedata.Btn2.ToolTipText = "Schedule" : DesigBtns()
            ChkType = "U_S_Z" : frmPipedata.Btn2_2.Enabled = False : ScheduleEnabled(2) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeSchedule() : Exit Sub
            Ftbw3_Headers() : GotoForm()
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    Public Sub Ftbw4()
        Try
            SubTab = "Ftbw4a"
            TabbCount = 4 : TabbQty = 11 'Total number of "SubTab"
            ' Short-radius fittings start at size row 8 rather than 6.
            MinMainSize = 8
            If Units = "Imperial" Then
                Inchsign = """" : WeightFactor = 2.20462 : WeightSign = "lb" : DataBaseName1 = "90ShortRadiusElbow_Imperial_" & Sch
            Else : Inchsign = "" : WeightFactor = 1 : WeightSign = "kg" : DataBaseName1 = "90ShortRadiusElbow" & Sch
            End If
            DataFolder1 = "Ftbw" : Sensor1 = 6 : LoadDataBase1()
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size" : frmPipedata.Btn2.ToolTipText = "Schedule" : DesigBtns()
            ChkType = "U_S_Z" : frmPipedata.Btn2_2.Enabled = False : ScheduleEnabled(2) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeSchedule() : Exit Sub
            Ftbw4_Headers() : GotoForm()
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    Public Sub Ftbw5()
        Try
            SubTab = "Ftbw5a"
            TabbCount = 5 : TabbQty = 11 'Total number of "SubTab"
            MinMainSize = 8
            If Units = "Imperial" Then
                Inchsign = """" : WeightFactor = 2.20462 : WeightSign = "lb" : DataBaseName1 = "ShortRadiusReturn_Imperial_" & Sch
            Else : Inchsign = "" : WeightFactor = 1 : WeightSign = "kg" : DataBaseName1 = "ShortRadiusReturn" & Sch
            End If
            ' Short-radius returns also test column 7, like the long-radius return.
            DataFolder1 = "Ftbw" : Sensor1 = 7 : LoadDataBase1()
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size" : frmPipedata.Btn2.ToolTipText = "Schedule" : DesigBtns()
            ChkType = "U_S_Z" : frmPipedata.Btn2_2.Enabled = False : ScheduleEnabled(2) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeSchedule() : Exit Sub
            Ftbw5_Headers() : GotoForm()
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    Public Sub Ftbw6()
        Try
            SubTab = "Ftbw6a"
            TabbCount = 6 : TabbQty = 11 'Total number of "SubTab"
            MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = """" : WeightFactor = 2.20462 : WeightSign = "lb" : DataBaseName1 = "StraightTee_Imperial_" & Sch
            Else : Inchsign = "" : WeightFactor = 1 : WeightSign = "kg" : DataBaseName1 = "StraightTee" & Sch
            End If
            DataFolder1 = "Ftbw" : Sensor1 = 6 : LoadDataBase1()
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size" : frmPipedata.Btn2.ToolTipText = "Schedule" : DesigBtns()
            ChkType = "U_S_Z" : frmPipedata.Btn2_2.Enabled = False : ScheduleEnabled(2) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeSchedule() : Exit Sub
            Ftbw6_Headers() : GotoForm()
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    Public Sub Ftbw7()
        Try
            SubTab = "Ftbw7a"
            TabbCount = 7 : TabbQty = 11 'Total number of "SubTab"
            MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = """" : WeightFactor = 2.20462 : WeightSign = "lb" : DataBaseName1 = "ReducingTee_Imperial_" & Sch
            Else : Inchsign = "" : WeightFactor = 1 : WeightSign = "kg" : DataBaseName1 = "ReducingTee" & Sch
            End If
            ' The reducing tee tests column 3 for data instead of column 6.
            DataFolder1 = "Ftbw" : Sensor1 = 3 : LoadDataBase1()
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            ' Reducing fittings use three buttons: size, small size and schedule. The schedule
            ' button is Btn3, so Btn3_2 is the one turned off, and ChkType gains a trailing "_M".
            frmPipedata.Btn1.ToolTipText = "Size" : frmPipedata.Btn2.ToolTipText = "Small Size"
            frmPipedata.Btn3.ToolTipText = "Schedule" : DesigBtns()
            ChkType = "U_S_Z_M" : frmPipedata.Btn3_2.Enabled = False : ScheduleEnabled(2) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeSchedule() : Exit Sub
            Ftbw7_Headers() : GotoForm()
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub
    Public Sub Ftbw8()
        Try
            SubTab = "Ftbw8a"
            ' Only the cap routine sets SchMenuItemQty, to 18; the other routines leave it as it
            ' was.
            SchMenuItemQty = 18 : TabbCount = 8 : TabbQty = 11 'Total number of "SubTab"
            MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = """" : WeightFactor = 2.20462 : WeightSign = "lb"
                DataBaseName1 = "Cap_Imperial_" & Sch : DataBaseName2 = "Pipe_Imperial_" & Sch
            Else : Inchsign = "" : WeightFactor = 1 : WeightSign = "kg"
                DataBaseName1 = "Cap" & Sch : DataBaseName2 = "Pipe" & Sch
            End If
            ' The cap loads a second table from the Pipe folder with sensor column 4. MainSize is
            ' still bounded only by the row count of table 1.
            DataFolder1 = "Ftbw" : DataFolder2 = "Pipe" : Sensor1 = 9 : Sensor2 = 4 : LoadDataBase1() : LoadDataBase2()
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size" : frmPipedata.Btn2.ToolTipText = "Schedule" : DesigBtns()
            ChkType = "U_S_Z" : frmPipedata.Btn2_2.Enabled = False : ScheduleEnabled(2) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeSchedule() : Exit Sub
            Ftbw8_Headers() : GotoForm()
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

    Public Sub Ftbw9()
        Try
            SubTab = "Ftbw9a"
            TabbCount = 9 : TabbQty = 11 'Total number of "SubTab"
            ' Reducers start at size row 7.
            MinMainSize = 7
            If Units = "Imperial" Then
                Inchsign = """" : WeightFactor = 2.20462 : WeightSign = "lb" : DataBaseName1 = "Reducers_Imperial_" & Sch : DataBaseName2 = "Pipe_Imperial_" & Sch
            Else : Inchsign = "" : WeightFactor = 1 : WeightSign = "kg" : DataBaseName1 = "Reducers" & Sch : DataBaseName2 = "Pipe" & Sch
            End If
            ' Ftbw9_Headers shows the pipe walls of both ends from table 2, so the pipe table is loaded as in Ftbw10.
            DataFolder1 = "Ftbw" : DataFolder2 = "Pipe" : Sensor1 = 3 : Sensor2 = 4 : LoadDataBase1() : LoadDataBase2()
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size" : frmPipedata.Btn2.ToolTipText = "Small Size"
            frmPipedata.Btn3.ToolTipText = "Schedule" : DesigBtns()
            ' As with the reducing tee, the schedule button is Btn3, so Btn3_2 is turned off.
            ChkType = "U_S_Z_M" : frmPipedata.Btn3_2.Enabled = False : ScheduleEnabled(2) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeSchedule() : Exit Sub
            Ftbw9_Headers() : GotoForm()
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub


End Module
