' Handles five related valve screens. Each VlswN sub sets the unit-dependent globals, builds the
' data table name from the unit system and the valve class, and loads that table. It then clamps
' MainSize to the table's rows. If the chosen row has data, it fills the headers and calls
' GotoForm. The VlscN_Headers subs write frmPipedata's labels from row MainSize of table 1 in
' ActiveDba, scaled by WeightFactor, so they depend on that shared state being set first. Each sub
' sends any exception to ErrorCatch after copying ActiveTab into ActiveSub.
Partial Module Module1


    ''' <summary>
    ''' Fills frmPipedata's header labels from row MainSize of table 1 in ActiveDba, reading the
    ''' globals DN, ListCol, ListUnitsSign, NPS, Title, ValveClass, WeightFactor and WeightSign
    ''' without setting them.
    ''' </summary>
    Public Sub Vlsc1_Headers()

        Try


            ' Joins DN, the size cell from column ListCol, the units sign and NPS with no
            ' separators, then adds a space before Title and before ValveClass.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ValveClass
            ' Column 9 holds the weight here. Val reads the cell as a number, giving 0 for text
            ' that is not numeric. The factor converts it and Math.Round keeps two decimals, so a
            ' cell of "10" under Imperial gives 10 × 2.20462 = 22.0462, shown as 22.05.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 9)) * WeightFactor), 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            ' Labels 3 to 6 are blanked so text written there by an earlier screen does not stay
            ' visible.
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            ' Puts Label7 8 pixels above the status strip. Width is set before Left because Left
            ' uses the new width to right-align the label 8 pixels inside the strip's right edge:
            ' a strip at Left 0 with Width 800 gives Width 400 and Left 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8


        Catch
            ' Any failure above, such as MainSize or a column outside ActiveDba's bounds, skips
            ' the remaining label updates and lands here.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
    ''' <summary>
    ''' Same label layout as Vlsc1_Headers, with the weight also taken from column 9.
    ''' </summary>
    Public Sub Vlsc2_Headers()

        Try


            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ValveClass
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 9)) * WeightFactor), 2)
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
    ''' <summary>
    ''' Same label layout as Vlsc1_Headers, except for the weight column.
    ''' </summary>
    Public Sub Vlsc3_Headers()

        Try


            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ValveClass
            ' This sub reads the weight from column 5, not column 9 as in the first, second and
            ' fourth header subs.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 5)) * WeightFactor), 2)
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
    Public Sub Vlsc4_Headers()

        Try


            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ValveClass
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 9)) * WeightFactor), 2)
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
    ''' <summary>
    ''' Same label layout as Vlsc1_Headers, except for the weight column.
    ''' </summary>
    Public Sub Vlsc5_Headers()

        Try

            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ValveClass
            ' The weight comes from column 11 in this sub.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 11)) * WeightFactor), 2)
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
    ''' <summary>
    ''' Prepares screen 1 of 5. Unit globals and the table name must be set before LoadDataBase1,
    ''' and the table must be loaded before MainSize is clamped and checked.
    ''' </summary>
    Public Sub Vlsw1()

        Try


            SubTab = "Ftsc1a"
            TabbCount = 1
            TabbQty = 5
            MinMainSize = 6
            ' Only the exact text "Imperial" picks pounds and the inch mark; any other value,
            ' including an empty one, falls to the kilogram branch.
            If Units = "Imperial" Then
                ' Chr(34) is the double-quote character used as the inch mark, and 2.20462
                ' converts kilograms to pounds.
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' Mid keeps all but the last character of ValveClass, so "ABC" becomes "AB". An
                ' empty ValveClass makes the length −1, which makes Mid throw, and the Catch
                ' handles it.
                DataBaseName1 = "Vlsc1_Imperial_" & Mid(ValveClass, 1, Len(ValveClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlsc1_" & Mid(ValveClass, 1, Len(ValveClass) - 1)
            End If
            DataFolder1 = "Vlsc"
            ' Sensor1 names column 2, the cell later checked to decide whether this size exists
            ' for the valve class.
            Sensor1 = 2
            LoadDataBase1()
            ' LineQtyDbase1 is read only after LoadDataBase1 has run. With 9 rows, a MainSize of
            ' 12 becomes 9, and each change is passed to SaveSettings and Clicker.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If
            ' This check runs second, so if the table has fewer rows than MinMainSize, MainSize
            ' ends at MinMainSize rather than at the row count.
            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Valve Class"
            DesigBtns()
            ChkType = "U_V_Z"
            ' A blank or "N/A" cell at row MainSize, column Sensor1 means no entry for this size
            ' and class. The user gets a message, and Exit Sub skips both the headers and
            ' GotoForm.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeValveClass()
                Exit Sub
            End If
            ' Headers are written only after the row check passes, and GotoForm runs only after
            ' they are written.
            Vlsw1_Headers()
            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as Vlsw1 for screen 2 of 5, with tables named Vlsc2 in the Vlsc folder.
    ''' </summary>
    Public Sub Vlsw2()
        Try

            SubTab = "Ftsc2a"
            TabbCount = 2
            TabbQty = 5
            MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Vlsc2_Imperial_" & Mid(ValveClass, 1, Len(ValveClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlsc2_" & Mid(ValveClass, 1, Len(ValveClass) - 1)
            End If
            DataFolder1 = "Vlsc"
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
            frmPipedata.Btn2.ToolTipText = "Valve Class"
            DesigBtns()
            ChkType = "U_V_Z"
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeValveClass()
                Exit Sub
            End If
            Vlsw2_Headers()
            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
    ''' <summary>
    ''' Same steps as Vlsw1 for screen 3 of 5, with tables named Vlsc3 in the Vlsc folder.
    ''' </summary>
    Public Sub Vlsw3()

        Try


            SubTab = "Ftsc3a"
            TabbCount = 3
            TabbQty = 5
            MinMainSize = 6
            If Units = "Imperial" Then
                ' The doubled quote inside the literal escapes to one double-quote character, the
                ' same inch mark that Chr(34) gives in Vlsw1 and Vlsw2.
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Vlsc3_Imperial_" & Mid(ValveClass, 1, Len(ValveClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlsc3_" & Mid(ValveClass, 1, Len(ValveClass) - 1)
            End If
            DataFolder1 = "Vlsc"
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
            frmPipedata.Btn2.ToolTipText = "Valve Class"
            DesigBtns()
            ChkType = "U_V_Z"
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeValveClass()
                Exit Sub
            End If
            Vlsw3_Headers()
            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
    ''' <summary>
    ''' Same steps as Vlsw1 for screen 4 of 5, with tables named Vlsc4 in the Vlsc folder.
    ''' </summary>
    Public Sub Vlsw4()
        Try


            SubTab = "Ftsc4a"
            TabbCount = 4
            TabbQty = 5
            MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Vlsc4_Imperial_" & Mid(ValveClass, 1, Len(ValveClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlsc4_" & Mid(ValveClass, 1, Len(ValveClass) - 1)
            End If
            DataFolder1 = "Vlsc"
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
            frmPipedata.Btn2.ToolTipText = "Valve Class"
            DesigBtns()
            ChkType = "U_V_Z"
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeValveClass()
                Exit Sub
            End If
            Vlsw4_Headers()
            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
    ''' <summary>
    ''' Screen 5 of 5 follows the same steps, but it loads tables prefixed Vlsw5 from the Vlsw
    ''' folder instead of Vlsc.
    ''' </summary>
    Public Sub Vlsw5()
        Try


            SubTab = "Ftsc5a"
            TabbCount = 5
            TabbQty = 5
            ' The lowest allowed MainSize is 5 here, one below the value used by the other four
            ' screens.
            MinMainSize = 5
            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Vlsw5_Imperial_" & Mid(ValveClass, 1, Len(ValveClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlsw5_" & Mid(ValveClass, 1, Len(ValveClass) - 1)
            End If
            DataFolder1 = "Vlsw"
            Sensor1 = 2
            LoadDataBase1()
            ' The same upper and lower clamp as in Vlsw1: the upper check uses the row count of
            ' the newly loaded Vlsw5 table, and the lower check wins if the two conflict.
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
            frmPipedata.Btn2.ToolTipText = "Valve Class"
            DesigBtns()
            ChkType = "U_V_Z"
            ' Column 2 of the Vlsw5 table decides here whether the size exists for this class,
            ' just as in the other four screens.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeValveClass()
                Exit Sub
            End If
            Vlsw5_Headers()
            GotoForm()

        Catch
            ' Exceptions from loading, clamping or the header call all end here, with ActiveTab
            ' copied into ActiveSub before ErrorCatch is called.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

End Module
