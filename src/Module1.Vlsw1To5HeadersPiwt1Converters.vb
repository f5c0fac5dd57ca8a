' Fills the header labels of frmPipedata for five valve tables and for the carbon-steel pipe
' weight table, and converts the shared nominal bore and wall thickness between inch and metric
' values. Piwt1 picks units and a database, loads it, clamps MainSize, builds the wall thickness
' list through DesigWallThkList and then calls Piwt1_Headers, which copies the matching row into
' row MainSize of ActiveDba before showing it. All routines share module-level state such as
' ActiveDba, MainSize, ListCol, PipeNominalBore and PipeWallThk. On an exception each one stores
' ActiveTab in ActiveSub and calls ErrorCatch.
Partial Module Module1

    ' Declare globals

    Sub Vlsw1_Headers()
        ' Label1 joins DN, the list-column value of row MainSize, the unit sign, NPS, the title
        ' and the valve class.
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ValveClass
            ' Val turns the column 9 text into a number, and empty or non-numeric text gives 0.
            ' The result is scaled by WeightFactor and rounded to two places, so "10.5" with
            ' factor 2.20462 gives 23.15.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 9)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 sits 8 pixels above the status strip and takes half its width. Its right edge
            ' stays 8 pixels in from the strip's right edge: a strip at Left 0 with Width 800
            ' gives Width 400 and Left 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' ActiveTab is recorded in ActiveSub before ErrorCatch runs, so the handler knows
            ' which tab failed.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Sub Vlsw2_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ValveClass
            ' Same layout as Vlsw1_Headers, with the weight also read from column 9.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 9)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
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
    Sub Vlsw3_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ValveClass
            ' This valve table keeps its weight in column 5 rather than column 9.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 5)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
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
    Sub Vlsw4_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ValveClass
            ' Same as Vlsw1_Headers: the weight comes from column 9.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 9)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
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
    Sub Vlsw5_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ValveClass
            ' This valve table keeps its weight in column 11.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 11)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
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

    Public Sub Piwt1()
        Try
            '. Piping weight in air and water tables with flange drilling information - From: Crane Technical Paper No.410   Imperial pipe uses: Inch/inch (smallest usable unit in Imperial is inch)
            SubTab = "Piwt1a"
            ' MinMainSize 3 makes Piwt1_Headers start its search at row 3.
            TabbCount = 1
            TabbQty = 1
            MinMainSize = 3
            ' Imperial selects the imperial database, the inch sign and lb/ft. Any other Units
            ' value gets the metric database, no inch sign and kg/m.
            If Units = "Imperial" Then
                Inchsign = Chr(34)      '" character add to NPS when displaying information on screen
                WeightFactor = 2.20462
                WeightSign = "lb/ft"
                DataBaseName1 = "Piwt1_CarbonSteel_Imperial"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg/m"
                DataBaseName1 = "Piwt1_CarbonSteel_Metric"
            End If
            DataFolder1 = "Piwt"
            ' Sensor1 names column 4, the wall thickness column tested further down.
            Sensor1 = 4
            Call LoadDataBase1()
            ' Check to make sure that current Main pipe size is still correct for data type
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                Call SaveSettings()
                Call Clicker()
            End If
            ' The wall thickness list must be built before the headers, because it may replace
            ' PipeWallThk, which Piwt1_Headers then matches.
            Call DesigWallThkList()
            frmPipedata.Btn1.ToolTipText = "Nominal Bore"
            frmPipedata.Btn2.ToolTipText = "Wall Thickness"
            Call DesigBtns()
            ' An empty or "N/A" wall thickness in row MainSize shows the size/schedule error and
            ' skips both the headers and GotoForm.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ' Option 1 What is piping weight of a piece of ... calculated need more from user
                Call ErrorMessageSizeSchedule()
                Exit Sub
            End If
            Call Piwt1_Headers()
            Call GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub Piwt1_Headers()
        Try
            ' The loop finds the first row whose list column equals PipeNominalBore and whose
            ' column 4 equals PipeWallThk. If no row matches, row MainSize keeps its loaded values
            ' and Label5 keeps its old text.
            For Row As Integer = MinMainSize To LineQtyDbase1
                AnyInt = ActiveDba(1, 16, 1)
                AnyInt2 = ActiveDba(1, Row, ListCol)
                AnyInt3 = ActiveDba(1, Row, 4)
                ' Find the Wall Thickness of the current nominal bore and determine schedule number
                If ActiveDba(1, Row, ListCol) = PipeNominalBore And ActiveDba(1, Row, 4) = PipeWallThk Then
                    ' Schedules come from columns 6 and 7. Column 6 alone gives "Corresponding
                    ' Schedule", column 7 alone gives "Matching Schedule", both are joined with
                    ' "and", and neither leaves "None".
                    frmPipedata.Label5.Text = "Matching Schedule None"
                    If ActiveDba(1, Row, 6) <> "" And ActiveDba(1, Row, 7) = "" Then
                        frmPipedata.Label5.Text = "Corresponding Schedule: Sch-" & ActiveDba(1, Row, 6)
                    End If
                    AnyString = ActiveDba(1, Row, 7)
                    If ActiveDba(1, Row, 7) <> "" And ActiveDba(1, Row, 6) = "" Then
                        frmPipedata.Label5.Text = "Matching Schedule Sch-" & ActiveDba(1, Row, 7)
                    End If
                    If ActiveDba(1, Row, 6) <> "" And ActiveDba(1, Row, 7) <> "" Then
                        frmPipedata.Label5.Text = "Matching Schedule Sch-" & ActiveDba(1, Row, 6) & " and " & "Sch-" & ActiveDba(1, Row, 7)
                    End If
                    ' Column 9 of the matched row is read here, before column 9 of row MainSize is
                    ' overwritten below. When the match is row MainSize itself, reading later
                    ' would lose the value.
                    AnyInt = ActiveDba(1, Row, 9)
                    ' The matched row is copied over row MainSize, so every later read of row
                    ' MainSize shows the chosen pipe.
                    ActiveDba(1, MainSize, 1) = ActiveDba(1, Row, 1)
                    ActiveDba(1, MainSize, 2) = ActiveDba(1, Row, 2)
                    ActiveDba(1, MainSize, 3) = ActiveDba(1, Row, 3)
                    ActiveDba(1, MainSize, 4) = ActiveDba(1, Row, 4)
                    ActiveDba(1, MainSize, 5) = ActiveDba(1, Row, 5)
                    ' Column 8 is column 3 minus twice column 4, and column 9 is half of column 3.
                    ' For 10.75 and 0.365 this gives 10.02 and 5.375.
                    ActiveDba(1, MainSize, 8) = Val(ActiveDba(1, Row, 3)) - (Val(ActiveDba(1, Row, 4)) * 2)
                    ActiveDba(1, MainSize, 9) = Val(ActiveDba(1, Row, 3)) / 2
                    ActiveDba(1, MainSize, 10) = AnyInt
                    Exit For
                Else
                    A = A
                End If
            Next
            ' The header reads the copied row, so it shows the matched bore and wall thickness.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " Pipe x " & ActiveDba(1, MainSize, 4) & Inchsign & " Wall Thickness"
            ' FormatDim is given its value in TempString and the text is read back from it, so
            ' each value is loaded into TempString just before the call.
            TempString = ActiveDba(1, MainSize, 5)
            Call FormatDim()
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            ' Column 10 holds the value saved from the matched row's column 9, shown as the weight
            ' full with water.
            TempString = ActiveDba(1, MainSize, 10)
            Call FormatDim()
            frmPipedata.Label3.Text = "Weight full with water =  " & TempString & " " & WeightSign
            frmPipedata.Label4.Text = ""
            ' Label6 is placed 8 pixels above the status strip, and Label5 is stacked 8 pixels
            ' above Label6.
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "Material: Carbon Steel"
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub DesigWallThkList() ' Designated Wall Thickness 
        Try
            ' The database is reloaded so the list matches the current units and table.
            Call LoadDataBase1()
            ssc = 0
            For Row As Object = 1 To LineQtyDbase1
                ' Each row with the chosen bore adds one entry to the 1-based arrays. WThk holds
                ' the column 4 thickness, WThk2 and WThk3 hold schedule text from columns 6 and 7,
                ' and WThk4 holds ", " only when both schedules exist.
                If ActiveDba(1, Row, ListCol) = PipeNominalBore Then
                    ssc = ssc + 1
                    WThk2(ssc) = ""
                    WThk3(ssc) = ""
                    WThk4(ssc) = ""
                    AnyInt = ActiveDba(1, Row, 4)
                    WThk(ssc) = ActiveDba(1, Row, 4)
                    If ActiveDba(1, Row, 6) <> "" Then WThk2(ssc) = "Sch-" & ActiveDba(1, Row, 6)
                    If ActiveDba(1, Row, 7) <> "" Then WThk3(ssc) = "Sch-" & ActiveDba(1, Row, 7)
                    If ActiveDba(1, Row, 6) <> "" And ActiveDba(1, Row, 7) <> "" Then WThk4(ssc) = ", "
                End If
            Next
            ' WThkQty is how many thicknesses the bore has, and entries above it may keep data
            ' from an earlier bore.
            WThkQty = ssc
            WT_Found = "No"
            ' PipeWallThk is kept if it equals any listed thickness.
            For Index As Integer = 1 To WThkQty
                If WThk(Index) = PipeWallThk Then
                    WT_Found = "Yes"
                End If
            Next
            If WT_Found = "No" Then
                ' When no wall thickness matches, the middle entry is shown first. WThkQty / 2
                ' gives a Double, and the index conversion rounds half to even: 5 entries give
                ' 2.5, so index 2; 7 entries give 3.5, so index 4. A single entry gives index 1.
                ' When no row has this bore, WThkQty is 0 and index 0 is read.
                If WThkQty = 1 Then PipeWallThk = WThk(1) Else PipeWallThk = WThk(WThkQty / 2) ' pick wall thickness in center of array to display first
            End If
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub Convert_Inch_to_Metric()
        Try
            Call LoadCoverterList()
            ' Converter rows 1 to 44 pair an inch bore in column 1 with a metric bore in column 2.
            For Row As Integer = 1 To 44
                ' The search stops at the first match, so the converted value is not compared
                ' again.
                If PipeNominalBore = ConterterValue(Row, 1) Then
                    PipeNominalBore = ConterterValue(Row, 2)
                    Exit For
                End If
            Next
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub Convert_Metric_to_Inch()
        Try
            Call LoadCoverterList()
            ' There is no Exit For here, so every row is tested. After a replacement, later rows
            ' are compared with the new inch value.
            For Row As Integer = 1 To 44
                If PipeNominalBore = ConterterValue(Row, 2) Then
                    PipeNominalBore = ConterterValue(Row, 1)
                End If
            Next
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub Convert_WT_Metric_to_Inch()
        Try
            Call LoadWallThicknessConverter()
            ' The wall thickness table has 766 rows, with the metric value in column 1 and the
            ' inch value in column 2. Its column order is reversed from the bore table.
            For Row As Integer = 1 To 766
                ' Every row is tested without stopping, so a value changed here is compared again
                ' by later rows.
                If PipeWallThk = ConterterValue(Row, 1) Then
                    PipeWallThk = ConterterValue(Row, 2)
                End If
            Next
            ' Saved at once: the settings form reloads the settings before it saves them.
            SavePipeWallThk()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub Convert_WT_Inch_to_Metric()
        Try
            Call LoadWallThicknessConverter()
            For Row As Integer = 1 To 766
                ' Inch values in column 2 are replaced by the metric value in column 1, scanning
                ' all 766 rows.
                If PipeWallThk = ConterterValue(Row, 2) Then
                    PipeWallThk = ConterterValue(Row, 1)
                End If
            Next
            ' Saved at once: the settings form reloads the settings before it saves them.
            SavePipeWallThk()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
End Module
