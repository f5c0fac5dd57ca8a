' Builds the nut and pipe-fitting header views on frmPipedata from the shared ActiveDba tables and
' module-level globals. Nuts1 and Nuts2 follow the same sequence: set the table name, folder and
' limits, call LoadDataBase1, cap the stored nut size at the loaded row count, then check the
' selected row before drawing headers and calling GotoForm. The Wbpi header routines read a
' main-size row and a small-size row, fill Label1 and Label2, and write a derived value into
' column 10 of the main row. Each routine sends failures to ErrorCatch after copying ActiveTab
' into ActiveSub.
Partial Module Module1


    ' BEGIN "Nuts" DECLARATIONS *****************************************

    ' END "Nuts" DECLARATIONS *******************************************

    ' BEGIN "WBPI Pipe Cut Lengths Dialog" DECLARATIONS *****************

    ' END "WBPI Pipe Cut Lengths Dialog" DECLARATIONS *******************

    ' *******************************************************************
    ' *******************************************************************
    ' *******************************************************************
    '                    "NUTS" SUBROUTINES
    ' *******************************************************************
    ' *******************************************************************
    ' *******************************************************************

    Public Sub Nuts1()
        Try
            ' All of these globals are set before LoadDataBase1 is called. HigherLimit takes
            ' ISO_NutSize as it is before the cap below.
            SubTab = "Nuts1a"
            TabbCount = 1
            TabbQty = 1
            MinISO_NutSize = 3
            LowerLimit = 3
            HigherLimit = ISO_NutSize
            DataBaseName1 = "Nuts1"
            DataFolder1 = "Nuts"
            Sensor1 = 3

            LoadDataBase1()

            ' LineQtyDbase1 is only compared after LoadDataBase1 has run. For example, a saved
            ' size of 40 against 30 loaded rows becomes 30, is saved, and Clicker is called.
            If ISO_NutSize > LineQtyDbase1 Then
                ISO_NutSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "ISO Nut Size"

            DesigBtns()

            ChkType = "U_Z"

            ' A blank or "N/A" in column Sensor1 (3) of the selected row shows ErrorMessageNuts
            ' and returns before the headers or GotoForm. Both sides of Or are evaluated.
            If ActiveDba(1, ISO_NutSize, Sensor1) = "" Or ActiveDba(1, ISO_NutSize, Sensor1) = "N/A" Then
                ErrorMessageNuts()
                Exit Sub
            End If

            ' The headers are filled before GotoForm is called.
            Nuts1_Headers()
            GotoForm()
        Catch
            ' ActiveSub records ActiveTab, not SubTab, for ErrorCatch.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Nuts2()
        Try
            ' Same sequence as Nuts1, but it uses the UNC size globals and the "Nuts2" table.
            SubTab = "Nuts2"
            TabbCount = 1
            TabbQty = 1
            MinUNC_NutSize = 3
            LowerLimit = 3
            HigherLimit = UNC_NutSize
            DataBaseName1 = "Nuts2"
            DataFolder1 = "Nuts"
            Sensor1 = 3

            LoadDataBase1()
            ' Caps UNC_NutSize at the loaded row count, as in Nuts1.
            If UNC_NutSize > LineQtyDbase1 Then
                UNC_NutSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "UNC Nut Size"

            DesigBtns()

            ChkType = "U_Z"

            ' Stops on a blank or "N/A" cell in the selected UNC row.
            If ActiveDba(1, UNC_NutSize, Sensor1) = "" Or ActiveDba(1, UNC_NutSize, Sensor1) = "N/A" Then
                ErrorMessageNuts()
                Exit Sub
            End If

            Nuts2_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Wbpi7_Headers()
        Try

            ' The main size comes from table 1 and the small size from table 2, both in column
            ' ListCol.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(2, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' Val gives 0 for text that is not numeric, so a missing cell shows a weight of 0. The
            ' result is rounded to two places, e.g. 10.5 times a factor of 2 gives 21.
            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 5)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            ' Column 9 of the main row is half of main column 3 plus small column 3, e.g. 200 and
            ' 50 give 150. Str stores it as " 150" with a leading space.
            ActiveDba(1, MainSize, 9) = Str(Val(ActiveDba(1, MainSize, 3)) / 2 + (Val(ActiveDba(2, SmallSize, 3))))
            ' Column 10 is copied from column 4 of the small row without conversion.
            ActiveDba(1, MainSize, 10) = ActiveDba(2, SmallSize, 4)
            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 sits 8 pixels above the status strip at half its width, with its right edge 8
            ' pixels inside. For a strip 800 wide, Label7 is 400 wide and Left is strip.Left +
            ' 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Wbpi8_Headers()
        Try

            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(2, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' The weight here is read from column 4 of table 2, not column 5.
            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 4)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            ' AnyInt holds half of main column 3.
            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
            ' Column 10 is small column 3 plus sqrt((r + AnyInt)^2 - r^2), where r is main column
            ' 5 of table 3. For example, r = 3 and AnyInt = 2 give sqrt(25 - 9) = 4, and adding a
            ' small column 3 of 10 gives 14. The value is stored without Str.
            ActiveDba(1, MainSize, 10) = (Val(ActiveDba(2, SmallSize, 3))) + (((((Val(ActiveDba(3, MainSize, 5))) + AnyInt) ^ 2) - (((Val(ActiveDba(3, MainSize, 5))) ^ 2))) ^ 0.5)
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

    Public Sub Wbpi9_Headers()
        Try

            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(2, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 4)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
            ' sqrt(2 * AnyInt^2) equals AnyInt times the square root of 2, e.g. 50 gives about
            ' 70.71.
            AnyInt = ((AnyInt ^ 2) * 2) ^ 0.5
            ' Column 10 is that product plus small column 3.
            ActiveDba(1, MainSize, 10) = AnyInt + (Val(ActiveDba(2, SmallSize, 3)))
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

    Public Sub Wbpi10_Headers()
        Try
            ' Unlike Wbpi7 to Wbpi9, both sizes are read from table 1, and ASMEClass replaces
            ' Rating.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            ' c is set from ASMEClassIndex: 1→3, 2→5, 4→7, 5→9, 6→11, 7→13. Any other index,
            ' including 3, leaves c at its previous value.
            If ASMEClassIndex = 1 Then c = 3
            If ASMEClassIndex = 2 Then c = 5
            If ASMEClassIndex = 4 Then c = 7
            If ASMEClassIndex = 5 Then c = 9
            If ASMEClassIndex = 6 Then c = 11
            If ASMEClassIndex = 7 Then c = 13
            ' The weight comes from the column just after c, e.g. index 2 reads column 6.
            TempString = Math.Round(Val(ActiveDba(2, SmallSize, c + 1)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            ' Column 10 is half of main column 3 plus small column c, stored through Str.
            ActiveDba(1, MainSize, 10) = Str(Val(ActiveDba(1, MainSize, 3)) / 2 + (Val(ActiveDba(2, SmallSize, c))))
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

    Public Sub Wbpi11_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            If ASMEClassIndex = 1 Then c = 3
            If ASMEClassIndex = 2 Then c = 5
            If ASMEClassIndex = 4 Then c = 7
            If ASMEClassIndex = 5 Then c = 9
            If ASMEClassIndex = 6 Then c = 11
            If ASMEClassIndex = 7 Then c = 13
            ' Same column selection and weight lookup as Wbpi10.
            TempString = Math.Round(Val(ActiveDba(2, SmallSize, c + 1)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
            ' Same as Wbpi8, except it uses small column c and then subtracts r. With r = 3,
            ' AnyInt = 2 and column c = 10, the result is 10 + 4 - 3 = 11.
            ActiveDba(1, MainSize, 10) = (Val(ActiveDba(2, SmallSize, c))) + (((((Val(ActiveDba(3, MainSize, 5))) + AnyInt) ^ 2) - (((Val(ActiveDba(3, MainSize, 5))) ^ 2))) ^ 0.5) - (Val(ActiveDba(3, MainSize, 5)))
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

    Public Sub Wbpi12_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            If ASMEClassIndex = 1 Then c = 3
            If ASMEClassIndex = 2 Then c = 5
            If ASMEClassIndex = 4 Then c = 7
            If ASMEClassIndex = 5 Then c = 9
            If ASMEClassIndex = 6 Then c = 11
            If ASMEClassIndex = 7 Then c = 13
            ' The weight again comes from column c + 1.
            TempString = Math.Round(Val(ActiveDba(2, SmallSize, c + 1)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
            ' AnyInt becomes half of main column 3 times the square root of 2, as in Wbpi9.
            AnyInt = ((AnyInt ^ 2) * 2) ^ 0.5
            ' Column 10 is that value plus small column c, stored through Str with its leading
            ' space.
            ActiveDba(1, MainSize, 10) = Str(AnyInt + (Val(ActiveDba(2, SmallSize, c))))
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' As in the other routines, errors go to ErrorCatch with ActiveSub set to ActiveTab.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
