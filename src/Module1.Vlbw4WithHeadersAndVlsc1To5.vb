''' <summary>
''' Sets up valve weight pages. Each Vlbw4 or Vlsc routine writes the shared page state (sub tab,
''' tab position, minimum size, unit factor and sign), builds a data file name from the selected
''' class, loads it and clamps MainSize into range. It then prepares the buttons and either shows a
''' size/class error or fills the header labels and opens the form. The header routines here show a
''' title and a weight, taken from a data column, scaled by WeightFactor and rounded to 2 places,
''' and place the footer labels above the status strip. WeightFactor and the loaded data must be set
''' before any header routine reads ActiveDba.
''' </summary>
Module Module1

    ''' <summary>
    ''' Class value the Vlsc routines use to build their data file name, less its last character.
    ''' </summary>
    Public ValveClass As String
    ''' <summary>
    ''' Lowest MainSize the current table accepts. Each setup routine assigns it before the clamp
    ''' that uses it.
    ''' </summary>
    Public MinMainSize As Object

    Public Sub Vlbw4()
        Try
            SubTab = "Vlbw4a"
            TabbCount = 4
            TabbQty = 4
            MinMainSize = 8

            ' Imperial shows weights in pounds with a double-quote inch sign. Otherwise weights
            ' stay in kilograms with no sign.
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462 'Convert Kg to Lbs
                WeightSign = "lb"
                ' Mid with length Len-1 drops the last character of ASMEClass, so a 4-character
                ' value keeps 3. An empty ASMEClass gives a length of -1, which Mid rejects, and
                ' the Catch below handles that.
                DataBaseName1 = "Vlv5_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlv5" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            DataFolder1 = "Vlfl"
            Sensor1 = 5
            ' DataBaseName1 and DataFolder1 are set first so the load uses them. The clamps below
            ' then compare MainSize with LineQtyDbase1.
            LoadDataBase1()

            ' The upper clamp runs before the lower one, so the minimum wins when the table is
            ' short. With LineQtyDbase1 = 6 and MainSize = 10, MainSize becomes 6 and then 8. Each
            ' change is saved and followed by Clicker.
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"

            DesigBtns()

            ChkType = "U_C_Z"
            ' Class button 3 is disabled and its flag cleared, so this table cannot be opened with
            ' that class.
            frmPipedata.Btn2_3.Enabled = False : ASMEClassEnabled(3) = False 'Button not to be used for this table

            ' A blank or "N/A" cell in column Sensor1 (5 here) for the current size marks a
            ' size/class pair with no data. The error is shown and the headers and form are
            ' skipped.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
                Exit Sub
            End If

            Vlbw4Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Vlbw1Headers()
        Try
            ' Title line: DN prefix, the size taken from column ListCol, the unit sign, NPS, Title
            ' and the class.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            ' Val reads the leading number of column 12, so text with no number gives 0. For
            ' example, 12.5 kg in Imperial is 12.5 * 2.20462 = 27.55775, shown as 27.56.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 12)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""

            ' Sets Label6's bottom edge 8 pixels above the top of the status strip.
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "Weight based on 'SLB' valves"

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            ' Label7 takes half the strip width and is right-aligned with an 8 pixel margin. For a
            ' strip at Left 0 with Width 800, that gives Width 400 and Left 0 + 800 - 400 - 8 =
            ' 392.
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Gives the same labels and layout as Vlbw1Headers, with the weight from column 12.
    ''' </summary>
    Public Sub Vlbw2Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 12)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""

            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "Weight based on 'SLB' valves"

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Vlbw3Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass

            ' Column 13 is tested for "N/A" first, so that case shows the text rather than Val's
            ' 0. The trailing space gives "Weight = N/A kg".
            If ActiveDba(1, MainSize, 13) = "N/A" Then
                TempString = "N/A "
            Else
                TempString = Math.Round(Val(ActiveDba(1, MainSize, 13)) * WeightFactor, 2)
            End If

            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""

            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            ' This footer names reduced bore valves, matching the column 13 weight above.
            frmPipedata.Label6.Text = "Weight based on 'SLB' reduced bore valves"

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
    ''' Vlbw4 calls this only after the data is loaded and the cell check has passed, so
    ''' WeightFactor already matches Units.
    ''' </summary>
    Public Sub Vlbw4Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 12)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""

            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "Weight based on 'SLB' valves"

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
    ''' First of five valve tables that share the "Vlsc" folder. They take their file name from
    ''' ValveClass and check column 2. Unlike Vlbw4, no class button is disabled.
    ''' </summary>
    Public Sub Vlsc1()
        Try
            SubTab = "Ftsc1a"
            TabbCount = 1
            TabbQty = 5
            MinMainSize = 6

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462 'Convert Kg to Lbs
                WeightSign = "lb"
                ' For example, Vlsc1_Imperial_ followed by ValveClass without its last character.
                ' The metric name keeps the underscore after Vlsc1.
                DataBaseName1 = "Vlsc1_Imperial_" & Mid(ValveClass, 1, Len(ValveClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlsc1_" & Mid(ValveClass, 1, Len(ValveClass) - 1)
            End If

            DataFolder1 = "Vlsc"
            ' Column 2 is the cell tested below to decide whether the size/class pair has data.
            Sensor1 = 2
            LoadDataBase1()

            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            ' With the minimum of 6, MainSize 3 is raised to 6, saved, and Clicker runs.
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Valve Class"

            DesigBtns()

            ChkType = "U_V_Z"
            ' A blank or "N/A" cell shows the valve class version of the size error and returns
            ' before the headers and form.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeValveClass()
                Exit Sub
            End If

            Vlsc1_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Second of the five valve tables. It differs from Vlsc1 only in sub tab, tab position, file
    ''' name and header routine.
    ''' </summary>
    Public Sub Vlsc2()
        Try
            SubTab = "Ftsc2a"
            TabbCount = 2
            TabbQty = 5
            MinMainSize = 6

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462 'Convert Kg to Lbs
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

            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Valve Class"

            DesigBtns()

            ChkType = "U_V_Z"
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeValveClass()
                Exit Sub
            End If

            Vlsc2_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Third of the five valve tables, with the same flow and the same minimum size of 6.
    ''' </summary>
    Public Sub Vlsc3()
        Try
            SubTab = "Ftsc3a"
            TabbCount = 3
            TabbQty = 5
            MinMainSize = 6

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462 'Convert Kg to Lbs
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

            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Valve Class"

            DesigBtns()

            ChkType = "U_V_Z"
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeValveClass()
                Exit Sub
            End If

            Vlsc3_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Fourth of the five valve tables, with the same flow and the same minimum size of 6.
    ''' </summary>
    Public Sub Vlsc4()
        Try
            SubTab = "Ftsc4a"
            TabbCount = 4
            TabbQty = 5
            MinMainSize = 6

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462 'Convert Kg to Lbs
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

            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Valve Class"

            DesigBtns()

            ChkType = "U_V_Z"
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeValveClass()
                Exit Sub
            End If

            Vlsc4_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Fifth and last tab, so TabbCount equals TabbQty.
    ''' </summary>
    Public Sub Vlsc5()
        Try
            SubTab = "Ftsc5a"
            TabbCount = 5
            TabbQty = 5
            ' This table accepts size 5, one lower than the other four valve tables.
            MinMainSize = 5

            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462 'Convert Kg to Lbs
                WeightSign = "lb"
                DataBaseName1 = "Vlsc5_Imperial_" & Mid(ValveClass, 1, Len(ValveClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlsc5_" & Mid(ValveClass, 1, Len(ValveClass) - 1)
            End If

            DataFolder1 = "Vlsc"
            Sensor1 = 2
            LoadDataBase1()

            ' With LineQtyDbase1 = 4, MainSize is lowered to 4 and then raised to 5, so the cell
            ' check reads row 5.
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Valve Class"

            DesigBtns()

            ChkType = "U_V_Z"
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeValveClass()
                Exit Sub
            End If

            Vlsc5_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
End Module
