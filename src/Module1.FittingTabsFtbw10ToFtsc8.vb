' Each public sub here sets up the shared module state for one fitting tab, then either shows that
' tab's data or reports an invalid selection. They all run in the same order: set the tab identity
' and minimum size, choose the unit symbols, weight factor and table names, load the tables, and
' clamp MainSize into range. Then they set button tooltips and availability and test the looked-up
' cell for the chosen size. The Ftbw subs load a fitting table plus a pipe table named from Sch,
' while the Ftsc subs load one threaded-fitting table named from Rating. Any exception copies
' ActiveTab into ActiveSub and then calls ErrorCatch.
Partial Module Module1


    ''' <summary>
    ''' Tab 10 of 11 in the Ftbw family. It reads a reducer table and a pipe table, both named from
    ''' Sch, and forces MainSize up to at least 7.
    ''' </summary>
    Public Sub Ftbw10()
        Try

            SubTab = "Ftbw10a"
            TabbCount = 10
            TabbQty = 11
            MinMainSize = 7

            ' Units must equal the exact text "Imperial". Any other value, including an empty one,
            ' takes the metric branch with factor 1 and no inch mark.
            If Units = "Imperial" Then
                ' Chr(34) is the double-quote character, used as the inch mark.
                Inchsign = Chr(34)
                ' 2.20462 is the number of pounds per kilogram. The metric branch pairs a factor
                ' of 1 with "kg".
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' Imperial names put "_Imperial_" before Sch, and metric names append Sch
                ' directly. For example, Sch "10S" gives "Reducers_Imperial_10S" or "Reducers10S".
                DataBaseName1 = "Reducers_Imperial_" & Sch
                DataBaseName2 = "Pipe_Imperial_" & Sch
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Reducers" & Sch
                DataBaseName2 = "Pipe" & Sch
            End If

            DataFolder1 = "Ftbw"
            DataFolder2 = "Pipe"
            ' Sensor1 and Sensor2 are the third index in the ActiveDba checks below. Sensor1 goes
            ' with table 1 and Sensor2 with table 2.
            Sensor1 = 3
            Sensor2 = 4

            ' Both loads run before the size clamp below, which compares MainSize with
            ' LineQtyDbase1.
            LoadDataBase1()
            LoadDataBase2()

            ' The upper bound is applied first and the lower bound second, so the minimum wins
            ' when they conflict. With LineQtyDbase1 = 5 and MainSize = 9, MainSize becomes 5 and
            ' then 7, so SaveSettings and Clicker each run twice. Neither runs when MainSize is
            ' already in range.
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
            ' This tab labels three selector buttons. The Ftsc tabs label only two.
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Small Size"
            frmPipedata.Btn3.ToolTipText = "Schedule"

            DesigBtns()
            ChkType = "U_S_Z_M"
            ' The button and its ScheduleEnabled flag are switched off together so they stay in
            ' step. This happens after DesigBtns, so these are the last values written here.
            frmPipedata.Btn3_2.Enabled = False
            ScheduleEnabled(2) = False
            ' A blank or "N/A" cell at row MainSize, column Sensor1 of table 1 means there is no
            ' entry for this size and schedule. VB's Or evaluates both sides, so ActiveDba is read
            ' twice.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeSchedule()
            Else
                ' The headers are built, and the form is opened, only when the cell holds data.
                Ftbw10_Headers()
                GotoForm()

            End If

        Catch ex As Exception

            ' ActiveSub takes the current tab before ErrorCatch runs, so the handler sees which
            ' tab failed.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Tab 11 of 11 in the Ftbw family. It reads a stub-end table and a pipe table, with a minimum
    ''' MainSize of 6.
    ''' </summary>
    Public Sub Ftbw11()
        Try

            SubTab = "Ftbw11a"
            TabbCount = 11
            TabbQty = 11
            MinMainSize = 6

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' The stub-end table name is fixed to the 10S variant in both unit branches, while
                ' the pipe table below still follows Sch.
                DataBaseName1 = "StubEnd_Imperial_10S"
                DataBaseName2 = "Pipe_Imperial_" & Sch
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "StubEnd10S"
                DataBaseName2 = "Pipe" & Sch
            End If

            DataFolder1 = "Ftbw"
            DataFolder2 = "Pipe"
            Sensor1 = 3
            Sensor2 = 4

            LoadDataBase1()
            LoadDataBase2()

            ' This uses the same clamp as Ftbw10, bounded by the stub-end table's LineQtyDbase1
            ' and by 6.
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
            ' Only two tooltips are set here, and Btn3's tooltip is left as it was.
            frmPipedata.Btn2.ToolTipText = "Schedule"

            DesigBtns()
            ChkType = "U_S_Z"
            ' Unlike Ftbw10, the check reads table 2 with Sensor2. A missing pipe entry for
            ' MainSize under the current Sch therefore blocks the tab even when the stub-end data
            ' exists.
            If ActiveDba(2, MainSize, Sensor2) = "" Or ActiveDba(2, MainSize, Sensor2) = "N/A" Then
                ErrorMessageSizeSchedule()
            Else
                Ftbw11_Headers()
                GotoForm()

            End If

        Catch ex As Exception

            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Tab 1 of 25 in the Ftsc family. It reads one threaded-fitting table chosen by Rating and
    ''' Units, with a minimum MainSize of 3, and loads no second table.
    ''' </summary>
    Public Sub Ftsc1()
        Try

            SubTab = "Ftsc1a"
            TabbCount = 1
            TabbQty = 25
            MinMainSize = 3

            ' The Ftsc table names end in "_Inches" or "_Millimetres" instead of carrying an
            ' "_Imperial_" part.
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' Mid(Rating, 1, Len(Rating) - 1) drops the last character, so "2000#" yields
                ' "Ftsc1_Threaded_90deg_Elbow_2000_Inches". An empty Rating gives a length of -1,
                ' which makes Mid throw ArgumentException, and the Catch below handles it.
                DataBaseName1 = "Ftsc1_Threaded_90deg_Elbow_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc1_Threaded_90deg_Elbow_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
            Sensor1 = 3

            ' Only table 1 is loaded, so the checks below use table index 1 alone.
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
            frmPipedata.Btn2.ToolTipText = "Rating"

            DesigBtns()
            ChkType = "U_R_Z"
            ' Rating button 4 and its RatingEnabled flag are disabled together.
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False
            ' The "9000#" test rejects a Rating that is already selected, since disabling Btn2_4
            ' does not change the stored Rating.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or Rating = "9000#" Then
                ErrorMessageSizeRating()
            Else
                Ftsc1_Headers()
                GotoForm()
            End If

        Catch ex As Exception

            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Tab 2 of 25. It matches Ftsc1 except for the tee table name and the column used in the
    ''' check.
    ''' </summary>
    Public Sub Ftsc2()
        Try

            SubTab = "Ftsc2a"
            TabbCount = 2
            TabbQty = 25
            MinMainSize = 3

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc2_Threaded_Tee_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc2_Threaded_Tee_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
            ' Sensor1 is 2 here and 3 in the other Ftsc subs, so the validity check reads a
            ' different column of the tee table.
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
            frmPipedata.Btn2.ToolTipText = "Rating"

            DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False
            ' Any of three conditions sends the user to ErrorMessageSizeRating instead of the
            ' form: a blank cell, "N/A", or Rating "9000#".
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or Rating = "9000#" Then
                ErrorMessageSizeRating()
            Else
                Ftsc2_Headers()
                GotoForm()
            End If

        Catch ex As Exception

            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Tab 3 of 25. It follows the same steps as Ftsc1 against the threaded cross table.
    ''' </summary>
    Public Sub Ftsc3()
        Try

            SubTab = "Ftsc3a"
            TabbCount = 3
            TabbQty = 25
            MinMainSize = 3

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' The table name is built the same way as in Ftsc1, with a different prefix.
                DataBaseName1 = "Ftsc3_Threaded_Cross_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc3_Threaded_Cross_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
            Sensor1 = 3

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
            frmPipedata.Btn2.ToolTipText = "Rating"

            DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or Rating = "9000#" Then
                ErrorMessageSizeRating()
            Else
                Ftsc3_Headers()
                GotoForm()
            End If

        Catch ex As Exception

            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Tab 4 of 25. It follows the same steps as Ftsc1 against the 45-degree elbow table.
    ''' </summary>
    Public Sub Ftsc4()
        Try

            SubTab = "Ftsc4a"
            TabbCount = 4
            TabbQty = 25
            MinMainSize = 3

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc4_Threaded_45deg_Elbow_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc4_Threaded_45deg_Elbow_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
            Sensor1 = 3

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
            frmPipedata.Btn2.ToolTipText = "Rating"

            DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False
            ' The size is checked against column 3 of the loaded table, as in Ftsc1.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or Rating = "9000#" Then
                ErrorMessageSizeRating()
            Else
                Ftsc4_Headers()
                GotoForm()
            End If

        Catch ex As Exception

            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Tab 5 of 25. It is the first of four subs that also exclude rating button 1 and the "2000#"
    ''' rating.
    ''' </summary>
    Public Sub Ftsc5()
        Try

            SubTab = "Ftsc5a"
            TabbCount = 5
            TabbQty = 25
            MinMainSize = 3

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' The street elbow table name keeps the same Rating-minus-last-character pattern,
                ' for example "Ftsc5_Threaded_90deg_Street_Elbow_2000_Millimetres".
                DataBaseName1 = "Ftsc5_Threaded_90deg_Street_Elbow_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc5_Threaded_90deg_Street_Elbow_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
            Sensor1 = 3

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
            frmPipedata.Btn2.ToolTipText = "Rating"

            DesigBtns()
            ChkType = "U_R_Z"
            ' Rating buttons 1 and 4 are both disabled, with their RatingEnabled flags cleared to
            ' match.
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False
            ' The check now has four conditions. "2000#" and "9000#" are rejected here even if one
            ' was selected before its button was disabled.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or Rating = "2000#" Or Rating = "9000#" Then
                ErrorMessageSizeRating()
            Else
                Ftsc5_Headers()
                GotoForm()
            End If

        Catch ex As Exception

            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Tab 6 of 25, for couplings. It uses the same rating exclusions as Ftsc5.
    ''' </summary>
    Public Sub Ftsc6()
        Try

            SubTab = "Ftsc6a"
            TabbCount = 6
            TabbQty = 25
            MinMainSize = 3

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc6_Threaded_Coupling_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc6_Threaded_Coupling_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
            Sensor1 = 3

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
            frmPipedata.Btn2.ToolTipText = "Rating"

            DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False
            ' Blocked ratings and empty cells both lead to ErrorMessageSizeRating, and only a
            ' valid cell reaches Ftsc6_Headers.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or Rating = "2000#" Or Rating = "9000#" Then
                ErrorMessageSizeRating()
            Else
                Ftsc6_Headers()
                GotoForm()
            End If

        Catch ex As Exception

            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Tab 7 of 25, for half couplings. It uses the same rating exclusions as Ftsc5.
    ''' </summary>
    Public Sub Ftsc7()
        Try

            SubTab = "Ftsc7a"
            TabbCount = 7
            TabbQty = 25
            MinMainSize = 3

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc7_Threaded_Half_Coupling_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc7_Threaded_Half_Coupling_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
            Sensor1 = 3

            LoadDataBase1()

            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If

            ' The minimum of 3 is applied after the table-length bound, so it holds even if the
            ' table has fewer lines.
            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Rating"

            DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or Rating = "2000#" Or Rating = "9000#" Then
                ErrorMessageSizeRating()
            Else
                Ftsc7_Headers()
                GotoForm()
            End If

        Catch ex As Exception

            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Tab 8 of 25, for caps. It uses the same rating exclusions as Ftsc5 and Ftsc6.
    ''' </summary>
    Public Sub Ftsc8()
        Try

            SubTab = "Ftsc8a"
            TabbCount = 8
            TabbQty = 25
            MinMainSize = 3

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc8_Threaded_Cap_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc8_Threaded_Cap_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
            Sensor1 = 3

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
            frmPipedata.Btn2.ToolTipText = "Rating"

            DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False
            ' The same four-way check guards Ftsc8_Headers and GotoForm.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or Rating = "2000#" Or Rating = "9000#" Then
                ErrorMessageSizeRating()
            Else
                Ftsc8_Headers()
                GotoForm()
            End If

        Catch ex As Exception

            ' As in every sub here, the failing tab is recorded before ErrorCatch, and nothing
            ' after the failing step runs.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
