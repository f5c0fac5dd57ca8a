' Sets up strainer and gasket screens on frmPipedata and fills their header labels. Each setup
' routine stores tab and size limits in module-wide globals, picks table names and folders, loads
' one or three tables into ActiveDba through LoadDataBase1 to LoadDataBase3, sets button tooltips
' and calls DesigBtns. It then checks the sensor column of the selected row for a blank or "N/A"
' value, and if it finds one it shows ErrorMessageSizeClass and stops. Otherwise it runs the
' matching _Headers routine and then GotoForm, in that order. The _Headers routines read weight
' columns from the current row, scale them by WeightFactor and stack note labels above the form's
' status strip. Every routine handles exceptions by setting ActiveSub from ActiveTab and calling
' ErrorCatch.
Partial Module Module1

    '=====  Module Variables: ===== 

    '&&&&&& START OF SUBS: &&&&&&&&&&&&


    ' **********************************************************
    ' *****  SRRC1 SETUP: REDUCER, CONCENTRIC (1 INSULATION)    *****
    ' **********************************************************
    Public Sub Srrc1_Headers()
        Try
            ' The title joins the size cell from column ListCol of the current MainSize row in
            ' table 1 with the DN, ListUnitsSign and NPS globals, then adds Title and ASMEClass
            ' separated by spaces.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            ' Val turns the cell text into a number, and an empty or non-numeric cell gives 0, so
            ' the label reads "Weight = 0". For example, a cell of "12.5" under the Imperial
            ' factor 2.20462 gives 27.55775, which rounds to 27.56.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 8)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & " " & WeightSign
            ' For this table the long-option weight is in column 9, one column after the plain
            ' weight in column 8. Srrd1_Headers reads columns 9 and 10 instead, so the column
            ' layout differs from table to table.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 9)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "Weight Long Option = " & TempString & " " & WeightSign
            ' Label6 sits 8 pixels above the status strip. For example, a strip top of 500 and a
            ' label height of 20 put it at 472.
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "averaged dimensions are used."
            ' Label5 is placed relative to Label6, so Label6 must be positioned first. With the
            ' numbers above and a height of 20, Label5 lands at 444, and the two lines read as one
            ' note.
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label5.Text = "Strainers are not standardized,"
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            ' Label7 takes half the strip width and is right-aligned with an 8 pixel margin. A
            ' strip at left 0 that is 800 wide gives a width of 400 and a left of 392.
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - _
             frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ' An exception on any label ends the Try here, so the labels after the failing one
            ' keep their previous text.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    '=====// END OF SUB //=====

    ' **********************************************************
    ' *****  SRRD1 SETUP: REDUCER, ECCENTRIC (1 INSULATION)    *****
    ' **********************************************************
    Public Sub Srrd1()
        Try
            ' SubTab, TabbCount and TabbQty are shared globals, and this screen is tab 1 of 1.
            SubTab = "Srrd1a"
            TabbCount = 1 : TabbQty = 1
            ' HigherLimit takes MainSize before the clamping below, so it keeps the value as it
            ' was on entry even if MainSize is then changed.
            MinMainSize = 7 : LowerLimit = 7 : HigherLimit = MainSize
            If Units = "Imperial" Then
                ' In Imperial mode, Chr(34) is the double-quote inch mark and 2.20462 converts
                ' kilograms to pounds, so the table weights are taken as kilograms. In metric mode
                ' the factor is 1.
                Inchsign = Chr(34) : WeightFactor = 2.20462 : WeightSign = "lb"
                ' The table name drops the last character of ASMEClass. For example, a
                ' five-character class value contributes only its first four characters.
                DataBaseName1 = "Srrd1_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg"
                DataBaseName1 = "Srrd1_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            DataFolder1 = "Srrd"
            Sensor1 = 2
            ' LoadDataBase1 reads the table named by DataBaseName1 from DataFolder1, and
            ' LineQtyDbase1 is used below as its row count. Both globals must be set before this
            ' call.
            LoadDataBase1()
            ' The upper clamp runs before the lower one, so if the table has fewer rows than
            ' MinMainSize, MainSize ends up at MinMainSize. Each clamp persists the new size with
            ' SaveSettings and then calls Clicker.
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
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            DesigBtns()
            ChkType = "U_C_Z"
            ' Class buttons 3 to 7 are disabled both on the form and in ASMEClassEnabled, so code
            ' that reads the array sees the same state as the buttons.
            frmPipedata.Btn2_3.Enabled = False : ASMEClassEnabled(3) = False
            frmPipedata.Btn2_4.Enabled = False : ASMEClassEnabled(4) = False
            frmPipedata.Btn2_5.Enabled = False : ASMEClassEnabled(5) = False
            frmPipedata.Btn2_6.Enabled = False : ASMEClassEnabled(6) = False
            frmPipedata.Btn2_7.Enabled = False : ASMEClassEnabled(7) = False
            'VIA LINE FROM HERE DB CONTENT IS LOADED INTO ARRAY: 
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ' Reached when column Sensor1 (column 2 here) of the selected row is empty or
                ' "N/A". Exit Sub then skips both the header fill and GotoForm.
                ErrorMessageSizeClass()
                Exit Sub
            End If
            'VIA LINE FROM HERE HEADER ROW DATA IS FILLED TO LABELS 
            Srrd1_Headers()
            'VIA LINE FROM HERE THE NUMERICAL WEIGHT SET UP, FOR IMPERIAL AND METRIC UNITS CORRECT DATA: 
            GotoForm()
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    '=====// END OF SUB //=====

    ' **********************************************************
    ' *****  SRRD1 SETUP: REDUCER, CONCENTRIC (1 INSULATION)    *****
    ' **********************************************************
    Public Sub Srrd1_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            ' This table keeps its weights in columns 9 and 10, one column later than the table
            ' read by Srrc1_Headers.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 9)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & " " & WeightSign
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 10)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "Weight Long Option = " & TempString & " " & WeightSign
            ' Column 14 of the current row is overwritten with the size text alone, without Title
            ' or class. Every call refreshes it, so later readers of ActiveDba find the size
            ' designation there.
            ActiveDba(1, MainSize, 14) = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "averaged dimensions are used."
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label5.Text = "Strainers are not standardized,"
            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 uses the same layout as in Srrc1_Headers: half the strip width, right-aligned
            ' 8 pixels from the strip's right edge.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - _
             frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ' Any exception in the label writes, including one from the column 14 write-back, ends
            ' up here.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    '=====// END OF SUB //=====

    ' **********************************************************
    ' *****  SRRE1 SETUP: REDUCER, ECCENTRIC (1 INSULATION)    *****
    ' **********************************************************
    Public Sub Srre1()
        Try
            SubTab = "Srre1a"
            TabbCount = 1 : TabbQty = 1
            ' The minimum size for this table is 11 rather than the 7 used by Srrd1. The clamps
            ' below apply that minimum in the same way.
            MinMainSize = 11 : LowerLimit = 11 : HigherLimit = MainSize
            If Units = "Imperial" Then
                Inchsign = Chr(34) : WeightFactor = 2.20462 : WeightSign = "lb"
                DataBaseName1 = "Srre1_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg"
                DataBaseName1 = "Srre1_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            DataFolder1 = "Srre"
            Sensor1 = 2
            ' The load must come before the clamps, because LineQtyDbase1 only reflects this table
            ' after the load.
            LoadDataBase1()
            ' Here too the upper clamp runs first, so the minimum of 11 takes precedence when the
            ' two bounds conflict.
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
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            DesigBtns()
            ChkType = "U_C_Z"
            frmPipedata.Btn2_3.Enabled = False : ASMEClassEnabled(3) = False
            frmPipedata.Btn2_4.Enabled = False : ASMEClassEnabled(4) = False
            frmPipedata.Btn2_5.Enabled = False : ASMEClassEnabled(5) = False
            frmPipedata.Btn2_6.Enabled = False : ASMEClassEnabled(6) = False
            frmPipedata.Btn2_7.Enabled = False : ASMEClassEnabled(7) = False
            'VIA LINE FROM HERE DB CONTENT IS LOADED INTO ARRAY: 
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ' Exit Sub inside the Try skips Srre1_Headers and GotoForm, so the labels keep
                ' whatever they showed before.
                ErrorMessageSizeClass()
                Exit Sub
            End If
            'VIA LINE FROM HERE HEADER ROW DATA IS FILLED TO LABELS 
            Srre1_Headers()
            'VIA LINE FROM HERE THE NUMERICAL WEIGHT SET UP, FOR IMPERIAL AND METRIC UNITS CORRECT DATA: 
            GotoForm()
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    '=====// END OF SUB //=====

    ' **********************************************************
    ' *****  SRRE1 SETUP: REDUCER, ECCENTRIC (1 INSULATION)    *****
    ' **********************************************************
    Public Sub Srre1_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            ' Only one weight label is written for this table, taken from column 8 of the current
            ' row.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 8)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & " " & WeightSign
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "averaged dimensions are used."
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label5.Text = "Strainers are not standardized,"
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - _
                frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    '=====// END OF SUB //=====

    ' ***************************************************************
    ' ********************  GPAS1 :  Gasket  ************************
    ' ***************************************************************
    Public Sub Gpas1()
        Try
            SubTab = "Gpas1a"
            ' This is tab 1 of four gasket tabs, and Gpas2 to Gpas4 set TabbCount to 2, 3 and 4
            ' with the same TabbQty.
            TabbCount = 1 : TabbQty = 4
            ' The minimum and limits are only stored here. Unlike the strainer setups, MainSize is
            ' not clamped against the row count or the minimum in this routine.
            MinMainSize = 3 : LowerLimit = 3 : HigherLimit = MainSize
            ' There is no units branch, so the same pipe table name is used in both unit modes.
            DataBaseName1 = "PipeSTD"
            DataFolder1 = "Pipe"
            ' The sensor column for the pipe table is 3, while the strainer tables use 2.
            Sensor1 = 3
            LoadDataBase1()
            frmPipedata.Btn1.ToolTipText = "Pipe 1 Size"
            frmPipedata.Btn2.ToolTipText = "Pipe 2 Size"
            DesigBtns()
            'VIA LINE FROM HERE DB CONTENT IS LOADED INTO ARRAY: 
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ' Reached when column 3 of the pipe row at MainSize is empty or "N/A".
                ErrorMessageSizeClass()
                Exit Sub
            End If
            'VIA LINE FROM HERE HEADER ROW DATA IS FILLED TO LABELS 
            Gpas1_Headers()
            'VIA LINE FROM HERE WEIGHTS ARE: 
            GotoForm()
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    '=====// END OF SUB //=====

    ' ***************************************************************************
    ' ********************  GPAS2 : GASKET  *************************************
    ' ***************************************************************************
    Public Sub Gpas2()
        Try
            SubTab = "Gpas2a"
            TabbCount = 2 : TabbQty = 4
            MinMainSize = 3 : LowerLimit = 3 : HigherLimit = MainSize
            DataBaseName1 = "PipeSTD"
            DataFolder1 = "Pipe"
            Sensor1 = 3
            LoadDataBase1()
            frmPipedata.Btn1.ToolTipText = "Pipe 1 Size"
            ' Both sizes and both insulation thicknesses are assigned to the first four buttons.
            ' Btn5 keeps a placeholder tooltip.
            frmPipedata.Btn2.ToolTipText = "Pipe 1 Insulation Thickness"
            frmPipedata.Btn3.ToolTipText = "Pipe 2 Size"
            frmPipedata.Btn4.ToolTipText = "Pipe 2 Insulation Thickness"
            frmPipedata.Btn5.ToolTipText = "Btn5"
            DesigBtns()
            'VIA LINE FROM HERE DB CONTENT IS LOADED INTO ARRAY: 
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ' Only the pipe table row at MainSize is checked, because this screen loads no
                ' flange tables.
                ErrorMessageSizeClass()
                Exit Sub
            End If
            'VIA LINE FROM HERE HEADER ROW DATA IS FILLED TO LABELS 
            Gpas2_Headers()
            'VIA LINE FROM HERE WEIGHTS ARE : 
            GotoForm()
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    '=====// END OF SUB //=====

    ' **************************************************************************************************************************
    ' ********************  GPAS3 : GASKET   ***********************************************************************************
    ' **************************************************************************************************************************
    Public Sub Gpas3()
        Try
            SubTab = "Gpas3a"
            TabbCount = 3 : TabbQty = 4
            ' The minimum size is 6 here, while Gpas1 and Gpas2 use 3.
            MinMainSize = 6 : LowerLimit = 6 : HigherLimit = MainSize
            DataBaseName1 = "PipeSTD"
            ' Tables 2 and 3 are flange tables named from ASMEClass and ASMEClass2, each without
            ' its last character, so the two pipes can have different classes.
            DataBaseName2 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            DataBaseName3 = "Flg" & Mid(ASMEClass2, 1, Len(ASMEClass2) - 1)
            DataFolder1 = "Pipe" : DataFolder2 = "Flan" : DataFolder3 = "Flan"
            Sensor1 = 3 : Sensor2 = 3 : Sensor3 = 3
            ' All three tables are loaded before any row check, because the checks below read
            ' ActiveDba slots 1, 2 and 3.
            LoadDataBase1()
            LoadDataBase2()
            LoadDataBase3()
            frmPipedata.Btn1.ToolTipText = "Pipe 1 Size"
            frmPipedata.Btn2.ToolTipText = "Pipe 1 ASME Class"
            frmPipedata.Btn3.ToolTipText = "Pipe 2 Size"
            frmPipedata.Btn4.ToolTipText = "Pipe 2 ASME Class"
            frmPipedata.Btn5.ToolTipText = "Btn5"
            DesigBtns()
            'MAKE SHURE, THAT OBJECT SIZE FITS WITHIN NEW ARRAY RANGE: 
            If MainSize > LineQtyDbase2 Then
                MainSize = LineQtyDbase2
                SaveSettings()
                Clicker()
            End If
            If SmallSize > LineQtyDbase3 Then
                SmallSize = LineQtyDbase3
                SaveSettings()
                Clicker()
            End If
            'VIA LINE FROM HERE DB CONTENT IS LOADED INTO ARRAY: 
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or _
             ActiveDba(2, MainSize, Sensor2) = "" Or ActiveDba(2, MainSize, Sensor2) = "N/A" Or _
             ActiveDba(3, SmallSize, Sensor3) = "" Or ActiveDba(3, SmallSize, Sensor3) = "N/A" Then
                ' Reached if any of three cells is blank or "N/A": column 3 of the MainSize row in
                ' the pipe table or in flange table 2, or column 3 of the SmallSize row in flange
                ' table 3.
                ErrorMessageSizeClass()
                Exit Sub
            End If
            'VIA LINE FROM HERE HEADER ROW DATA IS FILLED TO LABELS 
            Gpas3_Headers()
            'VIA LINE FROM HERE WEIGHTS ARE: 
            GotoForm()
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    '=====// END OF SUB //=====

    ' **************************************************************************************************************************
    ' ********************  GPAS4 : GASKET   ***********************************************************************************
    ' **************************************************************************************************************************
    Public Sub Gpas4()
        Try
            SubTab = "Gpas4a"
            ' This is the last of the four gasket tabs, and it loads the same three tables as
            ' Gpas3.
            TabbCount = 4 : TabbQty = 4
            MinMainSize = 6 : LowerLimit = 6 : HigherLimit = MainSize
            DataBaseName1 = "PipeSTD"
            DataBaseName2 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            DataBaseName3 = "Flg" & Mid(ASMEClass2, 1, Len(ASMEClass2) - 1)
            DataFolder1 = "Pipe" : DataFolder2 = "Flan" : DataFolder3 = "Flan"
            Sensor1 = 3 : Sensor2 = 3 : Sensor3 = 3
            LoadDataBase1()
            LoadDataBase2()
            LoadDataBase3()
            frmPipedata.Btn1.ToolTipText = "Pipe 1 Size"
            frmPipedata.Btn2.ToolTipText = "Pipe 1 ASME Class"
            ' Each pipe here gets three buttons (size, class and insulation thickness), so six
            ' tooltips are set.
            frmPipedata.Btn3.ToolTipText = "Pipe 1 Insulation Thickness"
            frmPipedata.Btn4.ToolTipText = "Pipe 2 Size"
            frmPipedata.Btn5.ToolTipText = "Pipe 2 ASME Class"
            frmPipedata.Btn6.ToolTipText = "Pipe 2 Insulation Thickness"
            DesigBtns()
            'MAKE SHURE, THAT OBJECT SIZE FITS WITHIN NEW ARRAY RANGE: 
            If MainSize > LineQtyDbase2 Then
                MainSize = LineQtyDbase2
                SaveSettings()
                Clicker()
            End If
            If SmallSize > LineQtyDbase3 Then
                SmallSize = LineQtyDbase3
                SaveSettings()
                Clicker()
            End If
            'VIA LINE FROM HERE DB CONTENT IS LOADED INTO ARRAY: 
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or _
             ActiveDba(2, MainSize, Sensor2) = "" Or ActiveDba(2, MainSize, Sensor2) = "N/A" Or _
             ActiveDba(3, SmallSize, Sensor3) = "" Or ActiveDba(3, SmallSize, Sensor3) = "N/A" Then
                ' As in Gpas3, a single blank or "N/A" cell among the three looked-up cells stops
                ' the setup before Gpas4_Headers runs.
                ErrorMessageSizeClass()
                Exit Sub
            End If
            'VIA LINE FROM HERE HEADER ROW DATA IS FILLED TO LABELS 
            Gpas4_Headers()
            'VIA LINE FROM HERE WEIGHTS ARE: 
            GotoForm()
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    '=====// END OF SUB //=====

End Module
