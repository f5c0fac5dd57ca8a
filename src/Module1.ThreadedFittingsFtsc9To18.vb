' Each sub here prepares one threaded-fitting table (Ftsc9 to Ftsc18) and then opens it, working
' only through shared module variables. The steps run in a fixed order: set the tab and size
' limits, pick unit strings and the weight factor, build DataBaseName1 from Rating, load the
' database, and clamp MainSize into range. Next come the button tooltips and DesigBtns, then a
' check of the active database entry, the table headers and GotoForm. Because LoadDataBase1 and
' the later calls take no arguments, every variable they might read has to be assigned before they
' run. Any exception sets ActiveSub from ActiveTab and goes to ErrorCatch.
Partial Module Module1
    ''' <summary>
    ''' Prepares the square head plug table; Ftsc10 to Ftsc13 repeat these steps exactly, changing
    ''' only SubTab, TabbCount and the table name.
    ''' </summary>
    Sub Ftsc9()
        Try
            SubTab = "Ftsc9a"
            TabbCount = 9
            TabbQty = 25
            MinMainSize = 3
            If Units = "Imperial" Then
                ' Chr(34) is the double-quote character; the metric branch leaves Inchsign empty
                ' instead.
                Inchsign = Chr(34)
                ' 2.20462 is the number of pounds in one kilogram and is paired with the lb sign;
                ' the metric branch pairs a factor of 1 with kg.
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' Mid(Rating, 1, Len(Rating) - 1) drops the last character of the rating, so
                ' "3000#" gives "Ftsc9_Threaded_Square_Head_Plug_3000_Inches". An empty Rating
                ' makes the length -1, so Mid throws and the Catch below handles it.
                DataBaseName1 = "Ftsc9_Threaded_Square_Head_Plug_" + Mid(Rating, 1, Len(Rating) - 1) + "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc9_Threaded_Square_Head_Plug_" + Mid(Rating, 1, Len(Rating) - 1) + "_Millimetres"
            End If
            ' DataFolder1 and Sensor1 are set with DataBaseName1 before LoadDataBase1, which takes
            ' no arguments; Sensor1 is also the third index of the ActiveDba check further down.
            DataFolder1 = "Ftsc"
            Sensor1 = 3
            LoadDataBase1()
            ' The upper clamp uses LineQtyDbase1 as it stands after the load. For example,
            ' MainSize 30 with LineQtyDbase1 at 20 becomes 20. Settings are saved and Clicker is
            ' called only when a clamp actually changes the size.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If
            ' The lower clamp runs second, so if LineQtyDbase1 were below MinMainSize the final
            ' value would be MinMainSize. For example, MainSize 1 with MinMainSize 3 becomes 3.
            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If
            ' This table uses a two-button layout, size and rating; the tooltips are assigned
            ' before DesigBtns is called.
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Rating"
            DesigBtns()
            ' Ftsc14, Ftsc15 and Ftsc16 set "U_R_Z_M" here instead, to go with their third button.
            ChkType = "U_R_Z"
            ' VB's Or evaluates both lookups. An empty or "N/A" value at ActiveDba(1, MainSize,
            ' Sensor1) shows the size/rating error and exits before the headers are built or the
            ' form is shown.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeRating() : Exit Sub
            Ftsc9_Headers()
            GotoForm()
        Catch
            ' ActiveSub takes ActiveTab before ErrorCatch runs. This bare Catch also receives the
            ' Mid failure caused by an empty Rating.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as Ftsc9, for the hex head plug table with TabbCount 10.
    ''' </summary>
    Sub Ftsc10()
        Try
            SubTab = "Ftsc10a"
            TabbCount = 10
            TabbQty = 25
            MinMainSize = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc10_Threaded_Hex_Head_Plug_" + Mid(Rating, 1, Len(Rating) - 1) + "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc10_Threaded_Hex_Head_Plug_" + Mid(Rating, 1, Len(Rating) - 1) + "_Millimetres"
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
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeRating() : Exit Sub
            Ftsc10_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as Ftsc9, for the round head plug table with TabbCount 11.
    ''' </summary>
    Sub Ftsc11()
        Try
            SubTab = "Ftsc11a"
            TabbCount = 11
            TabbQty = 25
            MinMainSize = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc11_Threaded_Round_Head_Plug_" + Mid(Rating, 1, Len(Rating) - 1) + "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc11_Threaded_Round_Head_Plug_" + Mid(Rating, 1, Len(Rating) - 1) + "_Millimetres"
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
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeRating() : Exit Sub
            Ftsc11_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as Ftsc9, for the hex head bushing table with TabbCount 12.
    ''' </summary>
    Sub Ftsc12()
        Try
            SubTab = "Ftsc12a"
            TabbCount = 12
            TabbQty = 25
            MinMainSize = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc12_Threaded_Hex_Head_Bushing_" + Mid(Rating, 1, Len(Rating) - 1) + "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc12_Threaded_Hex_Head_Bushing_" + Mid(Rating, 1, Len(Rating) - 1) + "_Millimetres"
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
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeRating() : Exit Sub
            Ftsc12_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as Ftsc9, for the flush bushing table with TabbCount 13.
    ''' </summary>
    Sub Ftsc13()
        Try
            SubTab = "Ftsc13a"
            TabbCount = 13
            TabbQty = 25
            MinMainSize = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc13_Threaded_Flush_Bushing_" + Mid(Rating, 1, Len(Rating) - 1) + "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc13_Threaded_Flush_Bushing_" + Mid(Rating, 1, Len(Rating) - 1) + "_Millimetres"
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
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeRating() : Exit Sub
            Ftsc13_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Differs from Ftsc9 in four ways: minimum size 5, a three-button layout (size, small size,
    ''' rating), a shorter database-name form, and a rating forced to 3000#.
    ''' </summary>
    Sub Ftsc14()
        Try
            SubTab = "Ftsc14a"
            TabbCount = 14
            TabbQty = 25
            MinMainSize = 5
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' Mid(Rating, 1, Len(Rating) - 3) drops the last three characters and no
                ' underscore follows the prefix, so "3000#" gives "Ftsc1430_Inches". A Rating
                ' shorter than three characters makes Mid throw into the Catch.
                DataBaseName1 = "Ftsc14" + Mid(Rating, 1, Len(Rating) - 3) + "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc14" + Mid(Rating, 1, Len(Rating) - 3) + "_Millimetres"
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
            ' The rating correction runs after LoadDataBase1 and the size clamps, so the database
            ' name above was built from the rating active on entry. When the rating is replaced,
            ' settings are saved and Clicker is called, as with the size clamps.
            If Not Rating = "3000#" Then
                Rating = "3000#"
                MsgBox("This component isn't manufactured at the current active rating, the active rating will change to 3000#")
                SaveSettings()
                Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Small Size"
            frmPipedata.Btn3.ToolTipText = "Rating"
            DesigBtns()
            ChkType = "U_R_Z_M"
            ' Rating buttons 1, 3 and 4 are disabled on the form, and each one's RatingEnabled
            ' entry is cleared at the same index, which keeps the two in step.
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_3.Enabled = False
            RatingEnabled(3) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeRating() : Exit Sub
            Ftsc14_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Like Ftsc14 but with minimum size 4 and MinSmallSize 2. The rating is not forced; instead,
    ''' 2000# and 9000# are rejected at the final check.
    ''' </summary>
    Sub Ftsc15()
        Try
            SubTab = "Ftsc15a"
            TabbCount = 15
            TabbQty = 25
            MinMainSize = 4
            ' Among these subs, only this one assigns MinSmallSize; the others leave it holding
            ' whatever value it already had.
            MinSmallSize = 2
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc15" + Mid(Rating, 1, Len(Rating) - 3) + "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc15" + Mid(Rating, 1, Len(Rating) - 3) + "_Millimetres"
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
            frmPipedata.Btn2.ToolTipText = "Small Size"
            frmPipedata.Btn3.ToolTipText = "Rating"
            DesigBtns()
            ChkType = "U_R_Z_M"
            ' Only rating buttons 1 and 4 are disabled here, so button 3 stays available, unlike
            ' in Ftsc14.
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False
            ' Besides missing data, a rating of 2000# or 9000# leads to the size/rating error.
            ' Disabling buttons does not change Rating, so a rating still active from another
            ' table is caught here.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or Rating = "2000#" Or Rating = "9000#" Then ErrorMessageSizeRating() : Exit Sub
            Ftsc15_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Same as Ftsc15 with minimum size 5 and without setting MinSmallSize.
    ''' </summary>
    Sub Ftsc16()
        Try
            SubTab = "Ftsc16a"
            TabbCount = 16
            TabbQty = 25
            MinMainSize = 5
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc16" + Mid(Rating, 1, Len(Rating) - 3) + "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc16" + Mid(Rating, 1, Len(Rating) - 3) + "_Millimetres"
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
            frmPipedata.Btn2.ToolTipText = "Small Size"
            frmPipedata.Btn3.ToolTipText = "Rating"
            DesigBtns()
            ChkType = "U_R_Z_M"
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or Rating = "2000#" Or Rating = "9000#" Then ErrorMessageSizeRating() : Exit Sub
            Ftsc16_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Uses the two-button layout of Ftsc9 together with the Ftsc14-style database name and the
    ''' 2000#/9000# rejection of Ftsc15.
    ''' </summary>
    Sub Ftsc17()
        Try
            SubTab = "Ftsc17a"
            TabbCount = 17
            TabbQty = 25
            MinMainSize = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc17" + Mid(Rating, 1, Len(Rating) - 3) + "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc17" + Mid(Rating, 1, Len(Rating) - 3) + "_Millimetres"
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
            ' Rating sits on Btn2 in this layout, so Btn2_1 and Btn2_4 are disabled, with the same
            ' RatingEnabled indexes 1 and 4 as in Ftsc15 and Ftsc16.
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or Rating = "2000#" Or Rating = "9000#" Then ErrorMessageSizeRating() : Exit Sub
            Ftsc17_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Same as Ftsc17 with minimum size 4 and TabbCount 18.
    ''' </summary>
    Sub Ftsc18()
        Try
            SubTab = "Ftsc18a"
            TabbCount = 18
            TabbQty = 25
            MinMainSize = 4
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc18" + Mid(Rating, 1, Len(Rating) - 3) + "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc18" + Mid(Rating, 1, Len(Rating) - 3) + "_Millimetres"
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
            ' As in the other subs, a failed check exits before Ftsc18_Headers and GotoForm, so
            ' the form opens only after the data and rating checks pass.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or Rating = "2000#" Or Rating = "9000#" Then ErrorMessageSizeRating() : Exit Sub
            Ftsc18_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
End Module
