' Three entry routines set up a reducing-swage view on frmPipedata, and two header routines fill
' its labels from the shared ActiveDba table. Each entry routine records its tab position, picks
' units and a table name, loads that table with LoadDataBase1, and pulls MainSize back inside the
' row range. It then sets tooltips and schedule buttons, and hands over to a header routine and
' GotoForm. Everything passes through module-level variables, so the order of the assignments
' matters.
Imports System.Data.OleDb
Imports System.Reflection
Imports System.Drawing.Printing
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks
Partial Module Module1

#Region "Declarations"

    ''' <summary>
    ''' First of three tabs (TabbCount 1 of TabbQty 3). MinMainSize 4 makes row 4 the lowest size
    ''' row that the clamp below allows.
    ''' </summary>
    Public Sub Fswa1()
        Try
            PipeReducedSize = PipeReducedSize
            PipeNominalBore2 = PipeNominalBore2
            SubTab = "Fswa1a"
            TabbCount = 1
            TabbQty = 3

            MinMainSize = 4
            '''  Sets Unit type
            If Units = "Imperial" Then
                ' Imperial adds a double-quote inch mark and multiplies weights by 2.20462, the
                ' pounds-per-kilogram factor, so a stored 10 shows as 22.05 lb. Metric keeps the
                ' stored value (factor 1) in kg. The units also choose between the _USCust and
                ' _Metric tables.
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Fswa1_USCust"
            Else

                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Fswa1_Metric"
            End If
            DataFolder1 = "Fswa"
            '''Sets Default Schedle 
            Sensor1 = 3 ''' ligne 1 via sch 160 (20 x 18)
            ' LoadDataBase1 runs only after DataBaseName1, DataFolder1 and Sensor1 are set for the
            ' chosen units. The size checks that follow compare MainSize with LineQtyDbase1 as it
            ' stands after this load.
            LoadDataBase1()
            ' The upper bound is checked first, then the lower one. For example, a MainSize of 25
            ' with LineQtyDbase1 = 20 becomes 20. Each change is saved with SaveSettings and
            ' followed by Clicker. If LineQtyDbase1 were below MinMainSize, the second check wins
            ' and MainSize ends at MinMainSize.
            If MainSize > LineQtyDbase1 Then        'prevents size selection errors after changing spec data
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If

            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If
            ' Runs after both clamps, so it sees a MainSize already held inside the range.
            DesigSwageSmallSizeList()
            '''' Size Button ToolTip Title Set
            frmPipedata.Btn1.ToolTipText = "Nominal Bore"
            frmPipedata.Btn2.ToolTipText = "Reduced Size"

            '''' Schedule Tooltip Title Set
            frmPipedata.Btn3.ToolTipText = "Schedule"
            ' Whatever DesigBtns does to the schedule row, the Enabled values below are written
            ' after it, so they are the ones left when this routine ends.
            DesigBtns()
            '' _____________Hide Unused Schedules___________
            ChkType = "U_S_Z" '   3x2 is not available in Schedules   B36,19,10
            '' _____________Hide Unused Schedules___________
            frmPipedata.Btn3_1.Enabled = False
            ScheduleEnabled(1) = False
            frmPipedata.Btn3_2.Enabled = False
            ScheduleEnabled(2) = False
            frmPipedata.Btn3_3.Enabled = False
            ScheduleEnabled(3) = False
            frmPipedata.Btn3_4.Enabled = False
            ScheduleEnabled(4) = False
            frmPipedata.Btn3_5.Enabled = False
            ScheduleEnabled(5) = False
            frmPipedata.Btn3_6.Enabled = False
            ScheduleEnabled(6) = False
            frmPipedata.Btn3_7.Enabled = False
            ScheduleEnabled(7) = False
            frmPipedata.Btn3_8.Enabled = True
            frmPipedata.Btn3_9.Enabled = True
            ScheduleEnabled(9) = False
            frmPipedata.Btn3_10.Enabled = False
            ScheduleEnabled(10) = False
            frmPipedata.Btn3_11.Enabled = False
            ScheduleEnabled(11) = False
            frmPipedata.Btn3_12.Enabled = True
            frmPipedata.Btn3_13.Enabled = True
            ScheduleEnabled(13) = False    ' XS
            frmPipedata.Btn3_14.Enabled = False
            ScheduleEnabled(14) = False
            frmPipedata.Btn3_15.Enabled = False
            ScheduleEnabled(15) = False
            frmPipedata.Btn3_16.Enabled = False
            ScheduleEnabled(16) = False
            frmPipedata.Btn3_17.Enabled = True
            frmPipedata.Btn3_18.Enabled = True

            ' Fswa1 goes straight to the headers and GotoForm, with no check on the ActiveDba cell
            ' at row MainSize, column Sensor1.
            Fswa1_Headers()
            GotoForm()                                      '''default module
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Second tab. It repeats Fswa1's units, the same Fswa1 tables, the size clamp and the Btn3
    ''' schedule layout, but sets a different ChkType and guards its final step.
    ''' </summary>
    Public Sub Fswa2()
        Try
            PipeReducedSize = PipeReducedSize
            PipeNominalBore = PipeNominalBore
            SubTab = "Fswa2a"
            TabbCount = 2
            TabbQty = 3

            MinMainSize = 4
            '''  Sets Unit type
            If Units = "Imperial" Then
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Fswa1_USCust"
            Else

                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Fswa1_Metric"
            End If
            DataFolder1 = "Fswa"
            '''Sets Default Schedle 
            Sensor1 = 3 ''' ligne 1 via sch 160 (20 x 18)
            ' The same ordering holds as in Fswa1: the names and Sensor1 are set first, then the
            ' load, then the clamp against LineQtyDbase1.
            LoadDataBase1()
            If MainSize > LineQtyDbase1 Then        'prevents size selection errors after changing spec data
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If

            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If
            DesigSwageSmallSizeList()
            '''' Size Button ToolTip Title Set
            frmPipedata.Btn1.ToolTipText = "Nominal Bore"
            frmPipedata.Btn2.ToolTipText = "Reduced Size"

            '''' Schedule Tooltip Title Set
            frmPipedata.Btn3.ToolTipText = "Schedule"
            DesigBtns()
            '' _____________Hide Unused Schedules___________
            ChkType = "U_R_Z" '   3x2 is not available in Schedules   B36,19,10
            '' _____________Hide Unused Schedules___________
            frmPipedata.Btn3_1.Enabled = False
            ScheduleEnabled(1) = False
            frmPipedata.Btn3_2.Enabled = False
            ScheduleEnabled(2) = False
            frmPipedata.Btn3_3.Enabled = False
            ScheduleEnabled(3) = False
            frmPipedata.Btn3_4.Enabled = False
            ScheduleEnabled(4) = False
            frmPipedata.Btn3_5.Enabled = False
            ScheduleEnabled(5) = False
            frmPipedata.Btn3_6.Enabled = False
            ScheduleEnabled(6) = False
            frmPipedata.Btn3_7.Enabled = False
            ScheduleEnabled(7) = False
            frmPipedata.Btn3_8.Enabled = True
            frmPipedata.Btn3_9.Enabled = True
            ScheduleEnabled(9) = False
            frmPipedata.Btn3_10.Enabled = False
            ScheduleEnabled(10) = False
            frmPipedata.Btn3_11.Enabled = False
            ScheduleEnabled(11) = False
            frmPipedata.Btn3_12.Enabled = True
            frmPipedata.Btn3_13.Enabled = True
            ScheduleEnabled(13) = False    ' XS
            frmPipedata.Btn3_14.Enabled = False
            ScheduleEnabled(14) = False
            frmPipedata.Btn3_15.Enabled = False
            ScheduleEnabled(15) = False
            frmPipedata.Btn3_16.Enabled = False
            ScheduleEnabled(16) = False
            frmPipedata.Btn3_17.Enabled = True
            frmPipedata.Btn3_18.Enabled = True

            ' The guard reads row MainSize, column Sensor1 (3), before Fswa1_Headers rewrites that
            ' row. An empty cell or "N/A" shows ErrorMessageSizeRating and skips both the headers
            ' and GotoForm. Or evaluates both comparisons.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
            Else
                Fswa1_Headers()
                GotoForm()                                      '''default module
            End If
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Third tab. It reads the Fswa2 tables and allows row 3 as the lowest size. Btn1 is the size
    ''' button and Btn2 the schedule button, so the schedule choices here are the Btn2 row rather
    ''' than Btn3.
    ''' </summary>
    Public Sub Fswa3()
        Try
            SubTab = "Fswa3a"
            TabbCount = 3
            TabbQty = 3

            MinMainSize = 3
            '''  Sets Unit type
            If Units = "Imperial" Then
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Fswa2_USCust"
            Else

                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Fswa2_Metric"
            End If
            DataFolder1 = "Fswa"
            '''Sets Default Sch to DefaultDatabases_030_Ligne = 3
            Sensor1 = 3
            LoadDataBase1()
            If MainSize > LineQtyDbase1 Then        'prevents size selection errors after changing spec data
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

            '''' Schedule Tooltip Title Set
            frmPipedata.Btn2.ToolTipText = "Schedule"

            DesigBtns()
            '' _____________Hide Unused Schedules___________
            ChkType = "U_R_Z" '   3x2 is not available in Schedules   B36,19,10
            '' _____________Hide Unused Schedules___________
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
            frmPipedata.Btn2_8.Enabled = True
            frmPipedata.Btn2_9.Enabled = True
            ScheduleEnabled(9) = False
            frmPipedata.Btn2_10.Enabled = False
            ScheduleEnabled(10) = False
            frmPipedata.Btn2_11.Enabled = False
            ScheduleEnabled(11) = False
            frmPipedata.Btn2_12.Enabled = True
            frmPipedata.Btn2_13.Enabled = True
            ScheduleEnabled(13) = False    ' XS
            frmPipedata.Btn2_14.Enabled = False
            ScheduleEnabled(14) = False
            frmPipedata.Btn2_15.Enabled = False
            ScheduleEnabled(15) = False
            frmPipedata.Btn2_16.Enabled = False
            ScheduleEnabled(16) = False
            frmPipedata.Btn2_17.Enabled = True
            frmPipedata.Btn2_18.Enabled = True
            ' This guard works as in Fswa2, but a valid row leads to Fswa3_Headers instead of
            ' Fswa1_Headers.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
            Else
                Fswa3_Headers()
                GotoForm()                                      '''default module
            End If
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' This routine relies on ActiveDba being loaded and on MainSize, ListCol, PipeNominalBore2,
    ''' PipeReducedSize, Sch and WeightFactor being set. After a match, row MainSize is overwritten
    ''' and no longer holds its loaded values.
    ''' </summary>
    Public Sub Fswa1_Headers()
        Try
            PipeNominalBore2 = PipeNominalBore2
            Dim Z As Integer
            ' The loop searches rows MinMainSize through LineQtyDbase1. It looks for the first row
            ' whose ListCol column equals PipeNominalBore2 and whose ListCol+2 column equals
            ' PipeReducedSize. If no row matches, row MainSize keeps its loaded values and the
            ' labels below show them.
            For Z = MinMainSize To LineQtyDbase1
                If (ActiveDba(1, Z, ListCol) = PipeNominalBore2) And (ActiveDba(1, Z, ListCol + 2) = PipeReducedSize) Then
                    ' Sch picks one column from each of three groups of four. 40/STD takes 8, 12
                    ' and 16; 80/XS takes 9, 13 and 17; 160 takes 10, 14 and 18; XXS takes 11, 15
                    ' and 19. Any other Sch leaves AnyInt, AnyInt2 and AnyInt3 at whatever they
                    ' held before.
                    If Sch = "40" Or Sch = "STD" Then
                        AnyInt = 8
                        AnyInt2 = 12
                        AnyInt3 = 16
                    End If
                    If Sch = "80" Or Sch = "XS" Then
                        AnyInt = 9
                        AnyInt2 = 13
                        AnyInt3 = 17
                    End If
                    If Sch = "160" Then
                        AnyInt = 10
                        AnyInt2 = 14
                        AnyInt3 = 18
                    End If
                    If Sch = "XXS" Then
                        AnyInt = 11
                        AnyInt2 = 15
                        AnyInt3 = 19
                    End If
                    ' Columns 1-7 and 20 are copied unchanged. Columns 8, 12 and 16 receive the
                    ' schedule's columns: with Sch "80", column 8 gets column 9, 12 gets 13, and
                    ' 16 gets 17. If Z equals MainSize, the copy happens within the same row.
                    ActiveDba(1, MainSize, 1) = ActiveDba(1, Z, 1)      ' Line Item#
                    ActiveDba(1, MainSize, 2) = ActiveDba(1, Z, 2)      ' Nominal bore
                    ActiveDba(1, MainSize, 3) = ActiveDba(1, Z, 3)      ''on Schedule Button #1 to set column variable
                    ActiveDba(1, MainSize, 4) = ActiveDba(1, Z, 4)
                    ActiveDba(1, MainSize, 5) = ActiveDba(1, Z, 5)
                    ActiveDba(1, MainSize, 6) = ActiveDba(1, Z, 6)
                    ActiveDba(1, MainSize, 7) = ActiveDba(1, Z, 7)
                    ActiveDba(1, MainSize, 8) = ActiveDba(1, Z, AnyInt)
                    ActiveDba(1, MainSize, 12) = ActiveDba(1, Z, AnyInt2)
                    ActiveDba(1, MainSize, 16) = ActiveDba(1, Z, AnyInt3)
                    ActiveDba(1, MainSize, 20) = ActiveDba(1, Z, 20)
                    ' Columns 21-26 always receive these fixed texts, whatever the matched row
                    ' held.
                    ActiveDba(1, MainSize, 21) = "37.5*"
                    ActiveDba(1, MainSize, 22) = "45*"
                    ActiveDba(1, MainSize, 23) = "Max"
                    ActiveDba(1, MainSize, 24) = "Plain End"
                    ActiveDba(1, MainSize, 25) = "Threaded End"
                    ActiveDba(1, MainSize, 26) = "Bevel End"
                    ' The search stops at the first match, so a later row with the same size pair
                    ' never replaces it.
                    Exit For
                Else
                    A = A
                End If
            Next
            ' The title is built from row MainSize after the copy. Each size is wrapped in DN,
            ' ListUnitsSign and NPS, the two sizes are joined by " x ", and Title and "Sch-" plus
            ' Sch are appended.
            frmPipedata.Label1.Text = DN & _
                ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " x " & _
                DN & ActiveDba(1, MainSize, ListCol + 2) & ListUnitsSign & NPS & " " & Title & " Sch-" & Sch
            ' Weight comes from column 16, which now holds the schedule's value. For example,
            ' Val("12.5") * 2.20462 = 27.55775, which rounds to 27.56. Val turns blank or
            ' non-numeric text into 0, and a result of 0 is shown as "N/A".
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 16)) * WeightFactor, 2)
            If TempString = "0" Then TempString = "N/A"
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 sits above the bottom right of StatusStrip1. Its top is 8 pixels above the
            ' strip and its width is half the strip's. Its right edge is 8 pixels in from the
            ' strip's right edge. For example, a strip at Left 0 and Width 800 gives Width 400 and
            ' Left 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' This routine repeats Fswa1_Headers step for step: the same row search, schedule columns,
    ''' fixed texts, weight rule and label layout. Fswa2 itself finishes with Fswa1_Headers.
    ''' </summary>
    Public Sub Fswa2_Headers()
        Try
            PipeNominalBore2 = PipeNominalBore2
            Dim Z As Integer
            ' The search follows the same rule as Fswa1_Headers: it keeps the first row whose two
            ' size columns match, and with no match it leaves row MainSize as loaded.
            For Z = MinMainSize To LineQtyDbase1
                If (ActiveDba(1, Z, ListCol) = PipeNominalBore2) And (ActiveDba(1, Z, ListCol + 2) = PipeReducedSize) Then
                    If Sch = "40" Or Sch = "STD" Then
                        AnyInt = 8
                        AnyInt2 = 12
                        AnyInt3 = 16
                    End If
                    If Sch = "80" Or Sch = "XS" Then
                        AnyInt = 9
                        AnyInt2 = 13
                        AnyInt3 = 17
                    End If
                    If Sch = "160" Then
                        AnyInt = 10
                        AnyInt2 = 14
                        AnyInt3 = 18
                    End If
                    If Sch = "XXS" Then
                        AnyInt = 11
                        AnyInt2 = 15
                        AnyInt3 = 19
                    End If
                    ActiveDba(1, MainSize, 1) = ActiveDba(1, Z, 1)      ' Line Item#
                    ActiveDba(1, MainSize, 2) = ActiveDba(1, Z, 2)      ' Nominal bore
                    ActiveDba(1, MainSize, 3) = ActiveDba(1, Z, 3)      ''on Schedule Button #1 to set column variable
                    ActiveDba(1, MainSize, 4) = ActiveDba(1, Z, 4)
                    ActiveDba(1, MainSize, 5) = ActiveDba(1, Z, 5)
                    ActiveDba(1, MainSize, 6) = ActiveDba(1, Z, 6)
                    ActiveDba(1, MainSize, 7) = ActiveDba(1, Z, 7)
                    ActiveDba(1, MainSize, 8) = ActiveDba(1, Z, AnyInt)
                    ActiveDba(1, MainSize, 12) = ActiveDba(1, Z, AnyInt2)
                    ActiveDba(1, MainSize, 16) = ActiveDba(1, Z, AnyInt3)
                    ActiveDba(1, MainSize, 20) = ActiveDba(1, Z, 20)
                    ActiveDba(1, MainSize, 21) = "37.5*"
                    ActiveDba(1, MainSize, 22) = "45*"
                    ActiveDba(1, MainSize, 23) = "Max"
                    ActiveDba(1, MainSize, 24) = "Plain End"
                    ActiveDba(1, MainSize, 25) = "Threaded End"
                    ActiveDba(1, MainSize, 26) = "Bevel End"
                    Exit For
                Else
                    A = A
                End If
            Next
            frmPipedata.Label1.Text = DN & _
                ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " x " & _
                DN & ActiveDba(1, MainSize, ListCol + 2) & ListUnitsSign & NPS & " " & Title & " Sch-" & Sch
            ' The weight rule matches Fswa1_Headers: column 16 times WeightFactor, rounded to two
            ' places, with 0 shown as "N/A".
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 16)) * WeightFactor, 2)
            If TempString = "0" Then TempString = "N/A"
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 is anchored to StatusStrip1 exactly as in Fswa1_Headers, with 8-pixel margins
            ' and half the strip's width.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
#End Region
End Module
