' Gspr1, Gspr2 and Gspr3 each prepare one of three tabs. Each one picks a unit system and a
' database name, loads that database, clamps MainSize to the valid row range and checks one cell
' for the chosen size and class. It then either shows an error or fills the header through its
' matching _Headers routine and calls GotoForm. The Gflt and Gspr header routines build the title
' and weight labels from the current ActiveDba row, pass raw dimensions through the shared
' TempString and FormatDim, and write the results back into fixed cells of that row. All these
' routines read shared state set elsewhere (MainSize, ASMEClassIndex, WeightFactor, Inchsign), so
' the unit and database setup must run before any header routine. Any exception records ActiveTab
' in ActiveSub and goes to ErrorCatch.
Imports System.Math

Partial Module Module1

    ''' <summary>
    ''' Fills the header for the current row. The weight comes from column 13 + ASMEClassIndex, is
    ''' scaled by WeightFactor and is rounded to two decimals. For example, a stored 10 with the
    ''' imperial factor 2.20462 gives 22.0462, which shows as 22.05. Val turns text that does not
    ''' start with a number into 0.
    ''' </summary>
    Public Sub Gflt1_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 13 + ASMEClassIndex)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            ' The dimension from column 6 + ASMEClassIndex is handed over through TempString. The
            ' result is read back from TempString after FormatDim and FractionizeIfNeccessary, so
            ' both calls must sit between this assignment and the write below.
            TempString = ActiveDba(1, MainSize, 6 + ASMEClassIndex)
            FormatDim()
            FractionizeIfNeccessary()

            ' These writes replace cells of the current row in memory only, so they must run after
            ' the dimension has been read above.
            ActiveDba(1, MainSize, 12) = TempString & Inchsign
            ActiveDba(1, MainSize, 3) = "Client specified"
            ActiveDba(1, MainSize, 5) = ""
            ActiveDba(1, MainSize, 6) = "Self centering"

            ' Labels 3 to 6 are emptied so they show nothing for this tab.
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            ' Puts Label7 8 pixels above the status strip, makes it half the strip's width and
            ' right-aligns it with an 8 pixel margin. For example, a strip with Left 0, Width 800
            ' and Top 500 and a label 20 high gives Width 400, Top 472 and Left 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same column layout and steps as Gflt1_Headers: weight in 13 + ASMEClassIndex,
    ''' dimension in 6 + ASMEClassIndex, and results in cells 12, 3, 5 and 6.
    ''' </summary>
    Public Sub Gflt2_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 13 + ASMEClassIndex)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            TempString = ActiveDba(1, MainSize, 6 + ASMEClassIndex)
            FormatDim()
            FractionizeIfNeccessary()

            ActiveDba(1, MainSize, 12) = TempString & Inchsign
            ActiveDba(1, MainSize, 3) = "Client specified"
            ActiveDba(1, MainSize, 5) = ""
            ActiveDba(1, MainSize, 6) = "Self centering"

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same column layout and steps as Gflt1_Headers and Gflt2_Headers.
    ''' </summary>
    Public Sub Gflt3_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 13 + ASMEClassIndex)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            TempString = ActiveDba(1, MainSize, 6 + ASMEClassIndex)
            FormatDim()
            FractionizeIfNeccessary()

            ActiveDba(1, MainSize, 12) = TempString & Inchsign
            ActiveDba(1, MainSize, 3) = "Client specified"
            ActiveDba(1, MainSize, 5) = ""
            ActiveDba(1, MainSize, 6) = "Self centering"

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the first of three tabs (TabbCount 1 of TabbQty 3), with a size index no lower than
    ''' 6.
    ''' </summary>
    Public Sub Gspr1()
        Try
            SubTab = "Gspr1a"
            TabbCount = 1
            TabbQty = 3
            MinMainSize = 6           ' Set minimum size index
            ' Any Units value other than "Imperial" takes the metric branch: no inch sign, factor
            ' 1 and kg. The imperial branch uses a double-quote character as the inch sign and
            ' 2.20462 to turn kilograms into pounds.
            If Units = "Imperial" Then
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Gspr1_Imperial"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Gspr1"
            End If
            DataFolder1 = "Gspr"

            ' Sensor1 chooses the column whose cell decides, further down, whether this size and
            ' class exist. For example, ASMEClassIndex 3 gives column 5.
            Sensor1 = 2 + ASMEClassIndex
            LoadDataBase1()

            ' The upper bound is checked before the lower bound, so if LineQtyDbase1 were below
            ' MinMainSize, MainSize would end at MinMainSize. For example, 40 with 30 rows becomes
            ' 30, and 2 becomes 6. Each change saves the settings and calls Clicker.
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
            ' An empty or "N/A" cell means this size and class have no data, so only the error
            ' message is shown and neither the header nor the form is reached.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
            Else
                Gspr1_Headers()
                GotoForm()
            End If
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Differs from Gspr1 in its database, its minimum size index of 27 and its Sensor1 base of 22,
    ''' and it also disables class buttons 6 and 7.
    ''' </summary>
    Public Sub Gspr2()
        Try
            SubTab = "Gspr2a"
            TabbCount = 2
            TabbQty = 3
            MinMainSize = 27          ' Set minimum size index

            If Units = "Imperial" Then
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Gspr2_Imperial"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Gspr2"
            End If
            DataFolder1 = "Gspr"

            ' For example, ASMEClassIndex 2 gives Sensor1 = 24. This is the same column
            ' Gspr2_Headers later reads as the weight.
            Sensor1 = 22 + ASMEClassIndex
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
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            DesigBtns()

            ChkType = "U_C_Z"
            ' Both the button and its ASMEClassEnabled entry are turned off for classes 6 and 7.
            ' This comes after DesigBtns, so these settings are the last ones applied to those
            ' buttons here.
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = False
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
            Else
                Gspr2_Headers()
                GotoForm()
            End If
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Identical to Gspr2 apart from the database name and TabbCount 3, so it follows the same
    ''' clamp to 27, Sensor1 base 22 and class 6 and 7 limits.
    ''' </summary>
    Public Sub Gspr3()
        Try
            SubTab = "Gspr3a"
            TabbCount = 3
            TabbQty = 3
            MinMainSize = 27          ' Set minimum size index
            If Units = "Imperial" Then
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Gspr3_Imperial"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Gspr3"
            End If
            DataFolder1 = "Gspr"
            Sensor1 = 22 + ASMEClassIndex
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
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            DesigBtns()
            ChkType = "U_C_Z"
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = False
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
            Else
                Gspr3_Headers()
                GotoForm()
            End If
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    ''' <summary>
    ''' Writes formatted dimensions into cells 34 to 37 and the word "Compressed" into 38. Unlike
    ''' the Gflt routines, values only pass through FormatDim, with no fraction step and no inch
    ''' sign. The weight comes from column 25 + ASMEClassIndex.
    ''' </summary>
    Public Sub Gspr1_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 25 + ASMEClassIndex)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            ' Each value goes into TempString, through FormatDim, and out again, so each group of
            ' three lines must stay in this order.
            TempString = ActiveDba(1, MainSize, 2 + ASMEClassIndex)
            FormatDim()
            ActiveDba(1, MainSize, 34) = TempString

            TempString = ActiveDba(1, MainSize, 9 + ASMEClassIndex)
            FormatDim()
            ActiveDba(1, MainSize, 35) = TempString

            ' For whole-number indexes exactly one branch applies. For example, index 3 reads
            ' column 17 and index 6 reads column 18. Column 17 or 18 serves a whole group of
            ' classes rather than one class each.
            If ASMEClassIndex < 5 Then
                TempString = ActiveDba(1, MainSize, 17)
            End If
            If ASMEClassIndex > 4 Then
                TempString = ActiveDba(1, MainSize, 18)
            End If
            FormatDim()
            ActiveDba(1, MainSize, 36) = TempString

            TempString = ActiveDba(1, MainSize, 18 + ASMEClassIndex)
            FormatDim()
            ActiveDba(1, MainSize, 37) = TempString

            ActiveDba(1, MainSize, 38) = "Compressed"

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Each class owns four adjacent columns, from 4 × ASMEClassIndex − 1 to 4 × ASMEClassIndex +
    ''' 2. For example, index 2 reads columns 7, 8, 9 and 10 into cells 34 to 37, and index 1 reads
    ''' 3 to 6. The weight comes from 22 + ASMEClassIndex.
    ''' </summary>
    Public Sub Gspr2_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 22 + ASMEClassIndex)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            TempString = ActiveDba(1, MainSize, 4 * ASMEClassIndex - 1)
            FormatDim()
            ActiveDba(1, MainSize, 34) = TempString

            TempString = ActiveDba(1, MainSize, 4 * ASMEClassIndex)
            FormatDim()
            ActiveDba(1, MainSize, 35) = TempString

            TempString = ActiveDba(1, MainSize, 4 * ASMEClassIndex + 1)
            FormatDim()
            ActiveDba(1, MainSize, 36) = TempString

            TempString = ActiveDba(1, MainSize, 4 * ASMEClassIndex + 2)
            FormatDim()
            ActiveDba(1, MainSize, 37) = TempString

            ActiveDba(1, MainSize, 38) = "Compressed"

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same four-column-per-class layout and weight column as Gspr2_Headers, writing into
    ''' cells 34 to 38 in the same way.
    ''' </summary>
    Public Sub Gspr3_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 22 + ASMEClassIndex)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign

            TempString = ActiveDba(1, MainSize, 4 * ASMEClassIndex - 1)
            FormatDim()
            ActiveDba(1, MainSize, 34) = TempString

            TempString = ActiveDba(1, MainSize, 4 * ASMEClassIndex)
            FormatDim()
            ActiveDba(1, MainSize, 35) = TempString

            TempString = ActiveDba(1, MainSize, 4 * ASMEClassIndex + 1)
            FormatDim()
            ActiveDba(1, MainSize, 36) = TempString

            TempString = ActiveDba(1, MainSize, 4 * ASMEClassIndex + 2)
            FormatDim()
            ActiveDba(1, MainSize, 37) = TempString

            ActiveDba(1, MainSize, 38) = "Compressed"

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


End Module
