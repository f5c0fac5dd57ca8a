Partial Module Module1

    ''' <summary>
    ''' Wbpi1 sets up the first wall-pipe table. Its data table is named from the current Sch, and
    ''' it is the only schedule sub that leaves schedules 17 and 18 enabled.
    ''' </summary>
    Public Sub Wbpi1()
        Try
            ' TabbCount matches the digit in SubTab in every sub, and TabbQty is 12 in all nine.
            SubTab = "Wbpi1" 'code letters for Wall Pipe Insulation
            TabbCount = 1
            TabbQty = 12
            'The Minimum Main Size That Only One Branch Calculated On
            MinMainSize = 5
            'Size Range From Small to Large End Of Table
            LowerLimit = 5
            ' HigherLimit is copied from MainSize before the cap below, so when the cap lowers
            ' MainSize, HigherLimit keeps the larger value.
            HigherLimit = MainSize

            'Price List DataBase
            DataBaseName1 = "PipeSTD"

            'Data DataBase In Access ac10 DataBase 
            DataBaseName2 = "Wbpi1_" & Sch

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbpi"

            Sensor1 = 3
            Sensor2 = 3

            LoadDataBase1()
            LoadDataBase2()

            ' This check runs after both loads, so the cap uses whatever LineQtyDbase1 holds once
            ' this table's data is in. SaveSettings and Clicker run only when the size is actually
            ' lowered.
            If MainSize > LineQtyDbase1 Then
                'Main Size Reset To Max Main Available On Table
                MainSize = CInt(LineQtyDbase1)
                'Save Workbook Settings
                SaveSettings()
                Clicker()
            End If

            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn1.ToolTipText = "Size"
            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            'Change Button Name (Schedule or Rating to U on Form)  only if enabled
            frmPipedata.Btn3.ToolTipText = "Schedule"
            DesigBtns()

            ' Schedule tables use this check type; the rating tables use "U_R_Z_M".
            ChkType = "U_S_Z_M"

            ' Each button's Enabled state is paired with the same index in ScheduleEnabled, so
            ' keep every pair in step when changing which schedules a table offers. Index 0 is
            ' never set here, and the array must already reach index 18.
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
            ScheduleEnabled(8) = True
            frmPipedata.Btn3_9.Enabled = False
            ScheduleEnabled(9) = False
            frmPipedata.Btn3_10.Enabled = False
            ScheduleEnabled(10) = False
            frmPipedata.Btn3_11.Enabled = False
            ScheduleEnabled(11) = False
            frmPipedata.Btn3_12.Enabled = True
            ScheduleEnabled(12) = True
            frmPipedata.Btn3_13.Enabled = False
            ScheduleEnabled(13) = False
            frmPipedata.Btn3_14.Enabled = False
            ScheduleEnabled(14) = False
            frmPipedata.Btn3_15.Enabled = False
            ScheduleEnabled(15) = False
            frmPipedata.Btn3_16.Enabled = False
            ScheduleEnabled(16) = False
            frmPipedata.Btn3_17.Enabled = True
            ScheduleEnabled(17) = True
            frmPipedata.Btn3_18.Enabled = True
            ScheduleEnabled(18) = True


            'Allow access only under these conditions
            If ActiveDba(1, MainSize, CInt(Sensor1)) = "" Or ActiveDba(1, MainSize, CInt(Sensor1)) = "N/A" Then
                ErrorMessageSizeSchedule()
                Exit Sub
            End If

            'Quantity Charts Each Info Item And Quantity On Excel Sheet Under Column Headers
            Wbpi1_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    ''' <summary>
    ''' Wbpi2 loads three tables, the third being the elbow table, and enables only schedules 8 and
    ''' 12.
    ''' </summary>
    Public Sub Wbpi2()

        Try
            SubTab = "Wbpi2" 'code letters for Wall Pipe Insulation
            TabbCount = 2
            TabbQty = 12
            'The Minimum Main Size That Only One Branch Calculated On
            MinMainSize = 5
            'Size Range From Small to Large End Of Table
            LowerLimit = 5
            HigherLimit = MainSize

            'Price List DataBase
            DataBaseName1 = "PipeSTD"

            'Data DataBase In Access ac10 DataBase 
            DataBaseName2 = "Wbpi2_" & Sch
            ' The elbow subs load a third table. The two-table subs never reset DataBaseName3,
            ' DataFolder3 or Sensor3, so those keep whatever the last three-table sub set.
            DataBaseName3 = "90ElbowSTD"

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbpi"
            DataFolder3 = "Ftbw"

            Sensor1 = 3
            Sensor2 = 3
            Sensor3 = 3

            LoadDataBase1()
            LoadDataBase2()
            LoadDataBase3()

            If MainSize > LineQtyDbase1 Then
                'Main Size Reset To Max Main Available On Table
                MainSize = CInt(LineQtyDbase1)
                'Save Workbook Settings
                SaveSettings()
                Clicker()
            End If

            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn1.ToolTipText = "Size"
            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            'Change Button Name (Schedule or Rating to U on Form)  only if enabled
            frmPipedata.Btn3.ToolTipText = "Schedule"
            DesigBtns()

            ChkType = "U_S_Z_M"

            ' As in Wbpi3, only schedules 8 and 12 stay enabled; Wbpi1 also enables 17 and 18.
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
            ScheduleEnabled(8) = True
            frmPipedata.Btn3_9.Enabled = False
            ScheduleEnabled(9) = False
            frmPipedata.Btn3_10.Enabled = False
            ScheduleEnabled(10) = False
            frmPipedata.Btn3_11.Enabled = False
            ScheduleEnabled(11) = False
            frmPipedata.Btn3_12.Enabled = True
            ScheduleEnabled(12) = True
            frmPipedata.Btn3_13.Enabled = False
            ScheduleEnabled(13) = False
            frmPipedata.Btn3_14.Enabled = False
            ScheduleEnabled(14) = False
            frmPipedata.Btn3_15.Enabled = False
            ScheduleEnabled(15) = False
            frmPipedata.Btn3_16.Enabled = False
            ScheduleEnabled(16) = False
            frmPipedata.Btn3_17.Enabled = False
            ScheduleEnabled(17) = False
            frmPipedata.Btn3_18.Enabled = False
            ScheduleEnabled(18) = False

            'Allow access only under these conditions
            If ActiveDba(1, MainSize, CInt(Sensor1)) = "" Or ActiveDba(1, MainSize, CInt(Sensor1)) = "N/A" Then
                ErrorMessageSizeSchedule()
                Exit Sub
            End If
            'Quantity Charts Each Info Item And Quantity On Excel Sheet Under Column Headers
            Wbpi2_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Wbpi3 matches Wbpi1 except for its data table and the schedules it enables.
    ''' </summary>
    Public Sub Wbpi3()


        Try
            SubTab = "Wbpi3" 'code letters for Wall Pipe Insulation
            TabbCount = 3
            TabbQty = 12
            'The Minimum Main Size That Only One Branch Calculated On
            MinMainSize = 5
            'Size Range From Small to Large End Of Table
            LowerLimit = 5
            HigherLimit = MainSize

            'Price List DataBase
            DataBaseName1 = "PipeSTD"

            'Data DataBase In Access ac10 DataBase 
            DataBaseName2 = "Wbpi3_" & Sch

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbpi"

            Sensor1 = 3
            Sensor2 = 3

            LoadDataBase1()
            LoadDataBase2()

            If MainSize > LineQtyDbase1 Then
                'Main Size Reset To Max Main Available On Table
                MainSize = CInt(LineQtyDbase1)
                'Save Workbook Settings
                SaveSettings()
                Clicker()
            End If

            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn1.ToolTipText = "Size"
            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            'Change Button Name (Schedule or Rating to U on Form)  only if enabled
            frmPipedata.Btn3.ToolTipText = "Schedule"
            DesigBtns()

            ChkType = "U_S_Z_M"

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
            ScheduleEnabled(8) = True
            frmPipedata.Btn3_9.Enabled = False
            ScheduleEnabled(9) = False
            frmPipedata.Btn3_10.Enabled = False
            ScheduleEnabled(10) = False
            frmPipedata.Btn3_11.Enabled = False
            ScheduleEnabled(11) = False
            frmPipedata.Btn3_12.Enabled = True
            ScheduleEnabled(12) = True
            frmPipedata.Btn3_13.Enabled = False
            ScheduleEnabled(13) = False
            frmPipedata.Btn3_14.Enabled = False
            ScheduleEnabled(14) = False
            frmPipedata.Btn3_15.Enabled = False
            ScheduleEnabled(15) = False
            frmPipedata.Btn3_16.Enabled = False
            ScheduleEnabled(16) = False
            frmPipedata.Btn3_17.Enabled = False
            ScheduleEnabled(17) = False
            frmPipedata.Btn3_18.Enabled = False
            ScheduleEnabled(18) = False


            'Allow access only under these conditions
            If ActiveDba(1, MainSize, CInt(Sensor1)) = "" Or ActiveDba(1, MainSize, CInt(Sensor1)) = "N/A" Then
                ErrorMessageSizeSchedule()
                Exit Sub
            End If
            'Quantity Charts Each Info Item And Quantity On Excel Sheet Under Column Headers
            Wbpi3_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Wbpi4 is the first rating sub. Its data table is named from Rating, its lowest size is 4,
    ''' and its single-branch minimum is 3.
    ''' </summary>
    Public Sub Wbpi4()

        Try

            SubTab = "Wbpi4" 'code letters for Threaded Pipe Insulation
            TabbCount = 4
            TabbQty = 12
            'The Minimum Main Size That Only One Branch Calculated On
            MinMainSize = 3
            'Size Range From Small to Large End Of Table
            LowerLimit = 4
            HigherLimit = MainSize

            'Price List DataBase
            DataBaseName1 = "PipeSTD"

            'Data DataBase In Access ac10 DataBase 
            DataBaseName2 = "ThreadedPipet_" & Mid(Rating, 1, Len(Rating) - 1)


            DataFolder1 = "Pipe"
            DataFolder2 = "Wbpi"

            Sensor1 = 3
            Sensor2 = 3

            LoadDataBase1()
            LoadDataBase2()

            If MainSize > LineQtyDbase1 Then
                'Main Size Reset To Max Main Available On Table
                MainSize = CInt(LineQtyDbase1)
                'Save Workbook Settings
                SaveSettings()
                Clicker()
            End If

            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn1.ToolTipText = "Size"
            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            'Change Button Name (Schedule or Rating to U on Form) only if enabled
            frmPipedata.Btn3.ToolTipText = "Rating"
            DesigBtns()

            ChkType = "U_R_Z_M"

            ' Only rating buttons 1 and 4 are switched off, together with their RatingEnabled
            ' entries. Every other rating button keeps the state it had before this call.
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False

            'Allow access only under these conditions
            If ActiveDba(1, MainSize, CInt(Sensor1)) = "" Or ActiveDba(1, MainSize, CInt(Sensor1)) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If
            'Quantity Charts Each Info Item And Quantity On Excel Sheet Under Column Headers
            Wbpi4_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Wbpi5 is the threaded elbow sub and loads three tables, like Wbpi2.
    ''' </summary>
    Public Sub Wbpi5()

        Try

            SubTab = "Wbpi5" 'code letters for Threaded Pipe Insulation
            TabbCount = 5
            TabbQty = 12
            'The Minimum Main Size That Only One Branch Calculated On
            MinMainSize = 3
            'Size Range From Small to Large End Of Table
            LowerLimit = 4
            HigherLimit = MainSize

            'Price List DataBase
            DataBaseName1 = "PipeSTD"

            'Data DataBase In Access ac10 DataBase 
            DataBaseName2 = "ThreadedElbowPipet_" & Mid(Rating, 1, Len(Rating) - 1)
            DataBaseName3 = "90ElbowSTD"

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbpi"
            DataFolder3 = "Ftbw"

            Sensor1 = 3
            Sensor2 = 3
            Sensor3 = 3

            LoadDataBase1()
            LoadDataBase2()
            LoadDataBase3()

            If MainSize > LineQtyDbase1 Then
                'Main Size Reset To Max Main Available On Table
                MainSize = CInt(LineQtyDbase1)
                'Save Workbook Settings
                SaveSettings()
                Clicker()
            End If

            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn1.ToolTipText = "Size"
            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            'Change Button Name (Schedule or Rating to U on Form) only if enabled
            frmPipedata.Btn3.ToolTipText = "Rating"
            DesigBtns()

            ChkType = "U_R_Z_M"

            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False

            'Allow access only under these conditions
            If ActiveDba(1, MainSize, CInt(Sensor1)) = "" Or ActiveDba(1, MainSize, CInt(Sensor1)) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If
            'Quantity Charts Each Info Item And Quantity On Excel Sheet Under Column Headers
            Wbpi5_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Wbpi6 is the threaded lateral sub and loads two tables.
    ''' </summary>
    Public Sub Wbpi6()

        Try

            SubTab = "Wbpi6" 'code letters for Threaded Pipe Insulation
            TabbCount = 6
            TabbQty = 12
            'The Minimum Main Size That Only One Branch Calculated On
            MinMainSize = 3
            'Size Range From Small to Large End Of Table
            LowerLimit = 4
            HigherLimit = MainSize

            'Price List DataBase
            DataBaseName1 = "PipeSTD"

            'Data DataBase In Access ac10 DataBase 
            DataBaseName2 = "ThreadedLateralPipet_" & Mid(Rating, 1, Len(Rating) - 1)

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbpi"

            Sensor1 = 3
            Sensor2 = 3

            LoadDataBase1()
            LoadDataBase2()

            If MainSize > LineQtyDbase1 Then
                'Main Size Reset To Max Main Available On Table
                MainSize = CInt(LineQtyDbase1)
                'Save Workbook Settings
                SaveSettings()
                Clicker()
            End If

            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn1.ToolTipText = "Size"
            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            'Change Button Name (Schedule or Rating to U on Form) only if enabled
            frmPipedata.Btn3.ToolTipText = "Rating"
            DesigBtns()

            ChkType = "U_R_Z_M"

            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False

            'Allow access only under these conditions
            If ActiveDba(1, MainSize, CInt(Sensor1)) = "" Or ActiveDba(1, MainSize, CInt(Sensor1)) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If
            'Quantity Charts Each Info Item And Quantity On Excel Sheet Under Column Headers
            Wbpi6_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Wbpi7 is the socket-welded sub. It follows Wbpi4 except for the data table name.
    ''' </summary>
    Public Sub Wbpi7()

        Try

            SubTab = "Wbpi7" 'code letters for Threaded Pipe Insulation
            TabbCount = 7
            TabbQty = 12
            'The Minimum Main Size That Only One Branch Calculated On
            MinMainSize = 3
            'Size Range From Small to Large End Of Table
            LowerLimit = 4
            HigherLimit = MainSize

            'Price List DataBase
            DataBaseName1 = "PipeSTD"

            'Data DataBase In Access ac10 DataBase 
            DataBaseName2 = "SocketweldedPipet_" & Mid(Rating, 1, Len(Rating) - 1)

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbpi"

            Sensor1 = 3
            Sensor2 = 3

            LoadDataBase1()
            LoadDataBase2()

            If MainSize > LineQtyDbase1 Then
                'Main Size Reset To Max Main Available On Table
                MainSize = CInt(LineQtyDbase1)
                'Save Workbook Settings
                SaveSettings()
                Clicker()
            End If

            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn1.ToolTipText = "Size"
            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            'Change Button Name (Schedule or Rating to U on Form) only if enabled
            frmPipedata.Btn3.ToolTipText = "Rating"
            DesigBtns()

            ChkType = "U_R_Z_M"

            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False


            'Allow access only under these conditions
            If ActiveDba(1, MainSize, CInt(Sensor1)) = "" Or ActiveDba(1, MainSize, CInt(Sensor1)) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If
            'Quantity Charts Each Info Item And Quantity On Excel Sheet Under Column Headers
            Wbpi7_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Wbpi8 is the socket-welded elbow sub and loads three tables, like Wbpi5.
    ''' </summary>
    Public Sub Wbpi8()

        Try
            SubTab = "Wbpi8" 'code letters for Threaded Pipe Insulation
            TabbCount = 8
            TabbQty = 12
            'The Minimum Main Size That Only One Branch Calculated On
            MinMainSize = 3
            'Size Range From Small to Large End Of Table
            LowerLimit = 4
            HigherLimit = MainSize

            'Price List DataBase
            DataBaseName1 = "PipeSTD"

            'Data DataBase In Access ac10 DataBase 
            DataBaseName2 = "SocketweldedElbowPipet_" & Mid(Rating, 1, Len(Rating) - 1)
            DataBaseName3 = "90ElbowSTD"

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbpi"
            DataFolder3 = "Ftbw"

            Sensor1 = 3
            Sensor2 = 3
            Sensor3 = 3

            LoadDataBase1()
            LoadDataBase2()
            LoadDataBase3()

            If MainSize > LineQtyDbase1 Then
                'Main Size Reset To Max Main Available On Table
                MainSize = CInt(LineQtyDbase1)
                'Save Workbook Settings
                SaveSettings()
                Clicker()
            End If

            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn1.ToolTipText = "Size"
            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            'Change Button Name (Schedule or Rating to U on Form) only if enabled
            frmPipedata.Btn3.ToolTipText = "Rating"
            DesigBtns()

            ChkType = "U_R_Z_M"


            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False

            'Allow access only under these conditions
            If ActiveDba(1, MainSize, CInt(Sensor1)) = "" Or ActiveDba(1, MainSize, CInt(Sensor1)) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If
            'Quantity Charts Each Info Item And Quantity On Excel Sheet Under Column Headers
            Wbpi8_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Wbpi9 is the socket-welded lateral sub and loads two tables.
    ''' </summary>
    Public Sub Wbpi9()

        Try

            SubTab = "Wbpi9" 'code letters for Threaded Pipe Insulation
            TabbCount = 9
            TabbQty = 12
            'The Minimum Main Size That Only One Branch Calculated On
            MinMainSize = 3
            'Size Range From Small to Large End Of Table
            LowerLimit = 4
            HigherLimit = MainSize

            'Price List DataBase
            DataBaseName1 = "PipeSTD"

            'Data DataBase In Access ac10 DataBase 
            DataBaseName2 = "SocketweldedLateralPipet_" & Mid(Rating, 1, Len(Rating) - 1)

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbpi"

            Sensor1 = 3
            Sensor2 = 3

            LoadDataBase1()
            LoadDataBase2()

            If MainSize > LineQtyDbase1 Then
                'Main Size Reset To Max Main Available On Table
                MainSize = CInt(LineQtyDbase1)
                'Save Workbook Settings
                SaveSettings()
                Clicker()
            End If

            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn1.ToolTipText = "Size"
            'Change Button Name (Type to Size on Form)
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            'Change Button Name (Schedule or Rating to U on Form) only if enabled
            frmPipedata.Btn3.ToolTipText = "Rating"
            DesigBtns()

            ChkType = "U_R_Z_M"

            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False

            'Allow access only under these conditions
            If ActiveDba(1, MainSize, CInt(Sensor1)) = "" Or ActiveDba(1, MainSize, CInt(Sensor1)) = "N/A" Then
                ' As in Wbpi4 to Wbpi8, this sub reports a missing size through
                ' ErrorMessageSizeRating.
                ErrorMessageSizeRating()
                Exit Sub
            End If
            'Quantity Charts Each Info Item And Quantity On Excel Sheet Under Column Headers
            Wbpi9_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
