' Each public Sub here sets up one socket-weld fitting tab by writing shared module state and then
' running a fixed sequence of calls. It first records the tab identity (SubTab, TabbCount,
' TabbQty), the size floor MinMainSize and the unit fields. It then builds DataBaseName1 from
' Rating and Units, sets DataFolder1 and Sensor1, and only then calls LoadDataBase1, whose
' LineQtyDbase1 is used to pull MainSize back into range. Next come the button tooltips, ChkType
' and the disabled rating buttons, a missing-data test on ActiveDba(1, MainSize, Sensor1), and the
' tab's own headers routine before GotoForm. Any exception inside a Sub ends in ErrorCatch after
' ActiveSub is set to ActiveTab.
Partial Module Module1

    ''' <summary>
    ''' Prepares the tab whose table names carry the 45 degree elbow. Every later step reads the
    ''' module fields written at its top, so those assignments must come before LoadDataBase1.
    ''' </summary>
    Public Sub Ftsw2()
        Try
            ' TabbQty is 14 in every Sub here, while TabbCount matches the number in the Sub's
            ' name and SubTab is that name plus "a".
            SubTab = "Ftsw2a"
            TabbCount = 2
            TabbQty = 14
            ' MinMainSize is the smallest MainSize allowed: 3 here and through Ftsw7, 5 for Ftsw8
            ' and Ftsw9, and 6 for Ftsw10 and Ftsw11.
            MinMainSize = 3
            ' Any Units value other than exactly Imperial takes the metric branch.
            If Units = "Imperial" Then
                ' Chr(34) is the double-quote character, used as the inch mark; the metric branch
                ' leaves the sign empty.
                Inchsign = Chr(34)
                ' 2.20462 is the number of pounds in a kilogram; the metric branch pairs a factor
                ' of 1 with the kg sign.
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' Mid(Rating, 1, Len(Rating) - 1) drops the last character of Rating, so a
                ' five-character rating keeps its first four. A zero-length Rating gives Mid a
                ' negative length, Mid throws, and control goes to the Catch block.
                DataBaseName1 = "Ftsw2_Socketwelded_45_Deg_Elbow_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg"
                DataBaseName1 = "Ftsw2_Socketwelded_45_Deg_Elbow_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If
            DataFolder1 = "Ftsw"
            ' Sensor1 is set on the same line as the load and before it: 3 here, and 6 in Ftsw6
            ' and Ftsw7. The same value is the third index of the missing-data test below.
            Sensor1 = 3 : LoadDataBase1()
            '-------Checks Largest Mainsize --- Changes to largest possible if out of range----
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            ' A single-line If runs all of its colon-separated statements only when its condition
            ' holds, so SaveSettings and Clicker run only when MainSize actually changes. The
            ' floor check runs after the ceiling check, so when LineQtyDbase1 is below
            ' MinMainSize, MainSize ends at MinMainSize. Example: with 20 rows, a MainSize of 25
            ' becomes 20 and a MainSize of 1 becomes 3.
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            '-------Designs Tab Buttons------------------------
            frmPipedata.Btn1.ToolTipText = "Size"
            ' This tab uses two tooltips, size on Btn1 and rating on Btn2; Ftsw8, Ftsw10 and
            ' Ftsw11 use three and move the rating to Btn3.
            frmPipedata.Btn2.ToolTipText = "Rating"
            ' DesigBtns runs after the tooltips are assigned and before any button is disabled, so
            ' the Enabled settings below are applied last.
            Call DesigBtns()
            ChkType = "U_R_Z"
            ' Throughout this file each disabled rating button is paired with RatingEnabled at the
            ' index equal to the button's suffix.
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            '------Error Message for missing data----------
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ' Reached when ActiveDba(1, MainSize, Sensor1) is empty or N/A after the clamp.
                ' The Exit Sub inside Try skips Ftsw2_Headers and GotoForm without entering Catch.
                ErrorMessageSizeRating()
                Exit Sub
            End If
            ' Headers are written before GotoForm, and only when the data check above has passed.
            Ftsw2_Headers()
            '-------Makes the active Form for data manipulation-------
            GotoForm()
        Catch
            ' ActiveSub takes the ActiveTab value before ErrorCatch runs. The Catch has no
            ' exception filter, so a failure in loading, clamping or button setup lands here the
            ' same way.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same sequence as Ftsw2 for the Tee tables; only SubTab, TabbCount, the table name
    ''' and the headers routine differ.
    ''' </summary>
    Public Sub Ftsw3()
        Try
            SubTab = "Ftsw3a"
            TabbCount = 3
            TabbQty = 14
            MinMainSize = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsw3_Socketwelded_Tee_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg"
                DataBaseName1 = "Ftsw3_Socketwelded_Tee_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If
            DataFolder1 = "Ftsw"
            Sensor1 = 3 : LoadDataBase1()
            '-------Checks Largest Mainsize --- Changes to largest possible if out of range----
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            '-------Designs Tab Buttons------------------------
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Rating"
            Call DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            '------Error Message for missing data----------
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If
            ' Ftsw3_Headers is the only tab-specific call made after the load.
            Ftsw3_Headers()
            '-------Makes the active Form for data manipulation-------
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Follows Ftsw2 step for step, pointing at the Cross tables and ending with Ftsw4_Headers.
    ''' </summary>
    Public Sub Ftsw4()
        Try
            SubTab = "Ftsw4a"
            TabbCount = 4
            TabbQty = 14
            MinMainSize = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsw4_Socketwelded_Cross_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg"
                DataBaseName1 = "Ftsw4_Socketwelded_Cross_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If
            DataFolder1 = "Ftsw"
            Sensor1 = 3 : LoadDataBase1()
            '-------Checks Largest Mainsize --- Changes to largest possible if out of range----
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            '-------Designs Tab Buttons------------------------
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Rating"
            Call DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            '------Error Message for missing data----------
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If
            Ftsw4_Headers()
            '-------Makes the active Form for data manipulation-------
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Follows Ftsw2 step for step for the Coupling tables, with Sensor1 still 3 and one disabled
    ''' rating button.
    ''' </summary>
    Public Sub Ftsw5()
        Try
            SubTab = "Ftsw5a"
            TabbCount = 5
            TabbQty = 14
            MinMainSize = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsw5_Socketwelded_Coupling_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg"
                DataBaseName1 = "Ftsw5_Socketwelded_Coupling_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If
            DataFolder1 = "Ftsw"
            Sensor1 = 3 : LoadDataBase1()
            '-------Checks Largest Mainsize --- Changes to largest possible if out of range----
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            '-------Designs Tab Buttons------------------------
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Rating"
            Call DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            '------Error Message for missing data----------
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If
            Ftsw5_Headers()
            '-------Makes the active Form for data manipulation-------
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Differs from Ftsw2 to Ftsw5 only in its table names and in setting Sensor1 to 6, so the
    ''' missing-data test reads ActiveDba with third index 6.
    ''' </summary>
    Public Sub Ftsw6()
        Try
            SubTab = "Ftsw6a"
            TabbCount = 6
            TabbQty = 14
            MinMainSize = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsw6_Socketwelded_Half_Coupling_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg"
                DataBaseName1 = "Ftsw6_Socketwelded_Half_Coupling_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If
            DataFolder1 = "Ftsw"
            ' Sensor1 is 6 here and in Ftsw7, and must be assigned before LoadDataBase1 on this
            ' line.
            Sensor1 = 6 : LoadDataBase1()
            '-------Checks Largest Mainsize --- Changes to largest possible if out of range----
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            '-------Designs Tab Buttons------------------------
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Rating"
            Call DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            '------Error Message for missing data----------
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If
            Ftsw6_Headers()
            '-------Makes the active Form for data manipulation-------
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the Cap tables, with Sensor1 at 6 as in Ftsw6 and otherwise the Ftsw2 sequence.
    ''' </summary>
    Public Sub Ftsw7()
        Try
            SubTab = "Ftsw7a"
            TabbCount = 7
            TabbQty = 14
            MinMainSize = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsw7_Socketwelded_Cap_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg"
                DataBaseName1 = "Ftsw7_Socketwelded_Cap_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If
            DataFolder1 = "Ftsw"
            Sensor1 = 6 : LoadDataBase1()
            '-------Checks Largest Mainsize --- Changes to largest possible if out of range----
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            '-------Designs Tab Buttons------------------------
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Rating"
            Call DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            '------Error Message for missing data----------
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If
            Ftsw7_Headers()
            '-------Makes the active Form for data manipulation-------
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Uses three tab buttons and a size floor of 5, and builds a table name that does not depend
    ''' on Units.
    ''' </summary>
    Public Sub Ftsw8()
        Try
            SubTab = "Ftsw8a"
            TabbCount = 8
            TabbQty = 14
            ' With a floor of 5, any MainSize below 5 is raised to 5 and saved by the clamp below.
            MinMainSize = 5
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' Len(Rating) - 3 drops the last three characters of Rating: a six-character
                ' rating keeps its first three, appended straight after Ftsw8 with no separator. A
                ' Rating shorter than three characters makes the length negative, Mid throws, and
                ' the Catch runs.
                DataBaseName1 = "Ftsw8" & Mid(Rating, 1, Len(Rating) - 3)
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg"
                ' Both unit branches build the same name, so here only the sign and weight fields
                ' vary with Units.
                DataBaseName1 = "Ftsw8" & Mid(Rating, 1, Len(Rating) - 3)
            End If
            DataFolder1 = "Ftsw"
            Sensor1 = 3 : LoadDataBase1()
            '-------Checks Largest Mainsize --- Changes to largest possible if out of range----
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            '-------Designs Tab Buttons------------------------
            frmPipedata.Btn1.ToolTipText = "Size"
            ' Btn2 carries the small size, so the rating controls move to Btn3 and ChkType gains
            ' the _M suffix.
            frmPipedata.Btn2.ToolTipText = "Small Size"
            frmPipedata.Btn3.ToolTipText = "Rating"
            Call DesigBtns()
            ChkType = "U_R_Z_M"
            ' Ratings 1 and 4 are disabled on Btn3, each paired with its RatingEnabled slot.
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False
            '------Error Message for missing data----------
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If
            Ftsw8_Headers()
            '-------Makes the active Form for data manipulation-------
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Builds its name like Ftsw8 with a floor of 5, but uses two buttons like Ftsw2, so the rating
    ''' stays on Btn2 and ChkType is U_R_Z.
    ''' </summary>
    Public Sub Ftsw9()
        Try
            SubTab = "Ftsw9a"
            TabbCount = 9
            TabbQty = 14
            MinMainSize = 5
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsw9" & Mid(Rating, 1, Len(Rating) - 3)
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg"
                DataBaseName1 = "Ftsw9" & Mid(Rating, 1, Len(Rating) - 3)
            End If
            DataFolder1 = "Ftsw"
            Sensor1 = 3 : LoadDataBase1()
            '-------Checks Largest Mainsize --- Changes to largest possible if out of range----
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            '-------Designs Tab Buttons------------------------
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Rating"
            Call DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            ' Two ratings, 1 and 4, are disabled on Btn2 here, against one in Ftsw2 to Ftsw7.
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False
            '------Error Message for missing data----------
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If
            Ftsw9_Headers()
            '-------Makes the active Form for data manipulation-------
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Works like Ftsw8, but with a size floor of 6 and a third disabled rating button.
    ''' </summary>
    Public Sub Ftsw10()
        Try
            SubTab = "Ftsw10a"
            TabbCount = 10
            TabbQty = 14
            ' With a floor of 6, a MainSize of 5 is raised to 6, saved, and followed by Clicker.
            MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsw10" & Mid(Rating, 1, Len(Rating) - 3)
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg"
                DataBaseName1 = "Ftsw10" & Mid(Rating, 1, Len(Rating) - 3)
            End If
            DataFolder1 = "Ftsw"
            Sensor1 = 3 : LoadDataBase1()
            '-------Checks Largest Mainsize --- Changes to largest possible if out of range----
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            '-------Designs Tab Buttons------------------------
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Small Size"
            frmPipedata.Btn3.ToolTipText = "Rating"
            Call DesigBtns()
            ChkType = "U_R_Z_M"
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            ' Btn3_3 and RatingEnabled(3) are also disabled, so three rating entries are off here,
            ' against two in Ftsw8 and Ftsw11.
            frmPipedata.Btn3_3.Enabled = False
            RatingEnabled(3) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False
            '------Error Message for missing data----------
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If
            Ftsw10_Headers()
            '-------Makes the active Form for data manipulation-------
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same as Ftsw10 except that rating 3 stays enabled; the floor is 6 and the table name is
    ''' Ftsw11 plus the shortened Rating.
    ''' </summary>
    Public Sub Ftsw11()
        Try
            SubTab = "Ftsw11a"
            TabbCount = 11
            TabbQty = 14
            MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsw11" & Mid(Rating, 1, Len(Rating) - 3)
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg"
                DataBaseName1 = "Ftsw11" & Mid(Rating, 1, Len(Rating) - 3)
            End If
            DataFolder1 = "Ftsw"
            Sensor1 = 3 : LoadDataBase1()
            '-------Checks Largest Mainsize --- Changes to largest possible if out of range----
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            '-------Designs Tab Buttons------------------------
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Small Size"
            frmPipedata.Btn3.ToolTipText = "Rating"
            Call DesigBtns()
            ChkType = "U_R_Z_M"
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False
            '------Error Message for missing data----------
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If
            ' Ftsw11_Headers runs last before GotoForm, and only after the data check passes.
            Ftsw11_Headers()
            '-------Makes the active Form for data manipulation-------
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
End Module
