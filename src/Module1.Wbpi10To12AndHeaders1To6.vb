' Prepares and shows pipe data views. Wbpi10, Wbpi11 and Wbpi12 each set the shared module state
' (tab identity, size limits, database names, folders and sensor columns), load the tables and
' clamp MainSize to the rows of the first table. They then configure the form buttons and, only
' when the main-size row holds data, fill the headers and open the form. The WbpiN_Headers
' routines write the title, weight and spec labels of frmPipedata, and each also writes derived
' values back into column 10 (some also column 9) of the main-size row of table 1. They read
' MainSize, SmallSize and tables already loaded, and every routine copies ActiveTab into ActiveSub
' and calls ErrorCatch on any exception.
Partial Module Module1

    Public Sub Wbpi10()
        Try

            ' The names, folders and sensor columns are all assigned before the loads further
            ' down, and the clamp and data check read the tables those loads fill.
            SubTab = "Wbpi10"

            TabbCount = 10
            TabbQty = 12

            MinMainSize = 5

            LowerLimit = 5
            ' HigherLimit takes MainSize as it stands here, before the clamp below can lower
            ' MainSize.
            HigherLimit = MainSize

            DataBaseName1 = "PipeSTD"
            DataBaseName2 = "Pipt4"

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbpi"

            Sensor1 = 3
            Sensor2 = 3

            LoadDataBase1()
            LoadDataBase2()

            'Limit MainSizes
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Call Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "ASME Class"

            DesigBtns()

            'Limit the ASME Classes
            ChkType = "U_C_Z_M"
            ' The third ASME class is turned off both on the form button and in ASMEClassEnabled,
            ' so the two agree.
            frmPipedata.Btn3_3.Enabled = False
            ASMEClassEnabled(3) = False

            'Check if there is Data
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
                Exit Try
            End If

            ' The headers run only after the data check has passed for the main-size row.
            Call Wbpi10_Headers()

            GotoForm()

        Catch
            ' Any exception in setup, loading or headers ends here, so GotoForm is skipped.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as Wbpi10, but a third table is loaded, with its own name, folder and Sensor3
    ''' column.
    ''' </summary>
    Public Sub Wbpi11()
        Try

            SubTab = "Wbpi11"

            TabbCount = 11
            TabbQty = 12

            MinMainSize = 5

            LowerLimit = 5
            HigherLimit = MainSize

            DataBaseName1 = "PipeSTD"
            DataBaseName2 = "Pipt4"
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

            'Limit MainSizes
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Call Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "ASME Class"

            DesigBtns()

            'Limit the ASME Classes
            ChkType = "U_C_Z_M"
            frmPipedata.Btn3_3.Enabled = False
            ASMEClassEnabled(3) = False

            'Check if there is Data
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
                Exit Try
            End If

            Call Wbpi11_Headers()

            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Matches Wbpi10 apart from SubTab, TabbCount and the header routine it calls.
    ''' </summary>
    Public Sub Wbpi12()
        Try

            SubTab = "Wbpi12"

            TabbCount = 12
            TabbQty = 12

            MinMainSize = 5

            LowerLimit = 5
            HigherLimit = MainSize

            DataBaseName1 = "PipeSTD"
            DataBaseName2 = "Pipt4"

            DataFolder1 = "Pipe"
            DataFolder2 = "Wbpi"

            Sensor1 = 3
            Sensor2 = 3

            LoadDataBase1()
            LoadDataBase2()

            'Limit MainSizes
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Call Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Branch Size"
            frmPipedata.Btn3.ToolTipText = "ASME Class"

            DesigBtns()

            'Limit the ASME Classes
            ChkType = "U_C_Z_M"
            frmPipedata.Btn3_3.Enabled = False
            ASMEClassEnabled(3) = False

            'Check if there is Data
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
                Exit Try
            End If

            Call Wbpi12_Headers()

            GotoForm()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Writes labels for the current MainSize and SmallSize and stores two derived values in
    ''' columns 9 and 10 of the main-size row of table 1.
    ''' </summary>
    Public Sub Wbpi1_Headers()
        Try

            ' Main and branch sizes both come from ListCol of table 1, the branch from row
            ' SmallSize, and the title ends with the schedule.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " Sch - " & Sch

            ' Weight is column 5 of the table 2 row at SmallSize, scaled by WeightFactor and
            ' rounded to 2 decimals; e.g. 3.456 with factor 1 shows 3.46.
            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 5)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign

            ' Half of column 3 of the main row plus column 3 of the table 2 branch row; e.g. 168.3
            ' and 50 give 134.15, stored through Str, which prefixes a space for positive numbers
            ' (" 134.15").
            ActiveDba(1, MainSize, 9) = Str(Val(ActiveDba(1, MainSize, 3)) / 2 + Val(ActiveDba(2, SmallSize, 3)))
            ActiveDba(1, MainSize, 10) = ActiveDba(2, SmallSize, 4)

            ' Labels 3 to 6 are blanked so no text from an earlier view remains.
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 sits 8 px above the status strip at half its width with its right edge 8 px
            ' in; e.g. strip Top 500, Left 0, Width 800 and label Height 20 give Top 472, Width
            ' 400, Left 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = (frmPipedata.StatusStrip1.Width) / 2
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same title and label layout as Wbpi1_Headers, but weight comes from column 4 and only column
    ''' 10 is written, using table 3.
    ''' </summary>
    Public Sub Wbpi2_Headers()
        Try

            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " Sch - " & Sch

            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 4)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign

            ' Half of column 3 of the main row, used as h below.
            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2

            ' With R as column 5 of the table 3 main row, the root is the other leg of a right
            ' triangle with hypotenuse R + h and leg R; e.g. R 150 and h 50 give sqrt(200² − 150²)
            ' = sqrt(17500) ≈ 132.29, plus a table 2 column 3 of 40 gives about 172.29.
            ActiveDba(1, MainSize, 10) = Val(ActiveDba(2, SmallSize, 3)) + ((Val(ActiveDba(3, MainSize, 5)) + AnyInt) ^ 2 - Val(ActiveDba(3, MainSize, 5)) ^ 2) ^ 0.5

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""


            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = (frmPipedata.StatusStrip1.Width) / 2
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Like Wbpi2_Headers, but column 10 uses a diagonal of h rather than table 3.
    ''' </summary>
    Public Sub Wbpi3_Headers()
        Try

            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " Sch - " & Sch

            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 4)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign

            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
            ' sqrt(2·h²) is h times the square root of 2, the diagonal of a square of side h; e.g.
            ' h 50 gives 50√2.
            AnyInt = ((AnyInt ^ 2) * 2) ^ 0.5

            ' The diagonal plus column 3 of the table 2 branch row.
            ActiveDba(1, MainSize, 10) = AnyInt + Val(ActiveDba(2, SmallSize, 3))

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = (frmPipedata.StatusStrip1.Width) / 2
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' From here on, the branch size in the title comes from table 2 at SmallSize, and the title
    ''' ends with Rating instead of the schedule.
    ''' </summary>
    Public Sub Wbpi4_Headers()
        Try

            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(2, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            ' Weight and the column 9 and 10 values follow Wbpi1_Headers exactly.
            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 5)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign

            ActiveDba(1, MainSize, 9) = Str(Val(ActiveDba(1, MainSize, 3)) / 2 + Val(ActiveDba(2, SmallSize, 3)))
            ActiveDba(1, MainSize, 10) = ActiveDba(2, SmallSize, 4)

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""


            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = (frmPipedata.StatusStrip1.Width) / 2
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Rating-style title combined with the column-10 arithmetic of Wbpi2_Headers, which reads
    ''' table 3 at MainSize.
    ''' </summary>
    Public Sub Wbpi5_Headers()
        Try

            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(2, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 4)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign

            ' h is half of column 3 of the main row, as in Wbpi2_Headers.
            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2

            ActiveDba(1, MainSize, 10) = Val(ActiveDba(2, SmallSize, 3)) + ((Val(ActiveDba(3, MainSize, 5)) + AnyInt) ^ 2 - Val(ActiveDba(3, MainSize, 5)) ^ 2) ^ 0.5

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = (frmPipedata.StatusStrip1.Width) / 2
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Rating-style title combined with the diagonal-based column 10 of Wbpi3_Headers.
    ''' </summary>
    Public Sub Wbpi6_Headers()
        Try

            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(2, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating

            TempString = Math.Round(Val(ActiveDba(2, SmallSize, 4)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign

            AnyInt = Val(ActiveDba(1, MainSize, 3)) / 2
            ' Same h times root 2 step as Wbpi3_Headers.
            AnyInt = ((AnyInt ^ 2) * 2) ^ 0.5

            ActiveDba(1, MainSize, 10) = AnyInt + Val(ActiveDba(2, SmallSize, 3))

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = (frmPipedata.StatusStrip1.Width) / 2
            frmPipedata.Label7.Left = (frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width) - frmPipedata.Label7.Width - 8

        Catch
            ' ActiveTab is copied into ActiveSub before ErrorCatch runs, as in every routine here.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
