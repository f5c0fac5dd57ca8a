' Builds the pipe-data form's text labels for blank and spacer flanges, and prepares valve-flange
' data before the form is shown. Each Blnu*_Headers routine reads the row for MainSize from the
' loaded ActiveDba table and scales its weights by WeightFactor. It writes stud-bolt sizes and the
' spec text into frmPipedata's labels, stacking the bottom labels just above StatusStrip1. Each
' Vlbw routine sets the shared unit globals and the database name, then loads the data and clamps
' MainSize to the table and a minimum. It stops if the size/class cell is empty or "N/A";
' otherwise it fills headers and shows the form.
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.Devices
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Module Module1

#Region "Blnu1-Four"
    ''' <summary>
    ''' Column 12 holds the single weight. Label1 ends with Face, because the bolt length shown
    ''' depends on it.
    ''' </summary>
    Public Sub Blnu1_Headers()

        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            ' Val yields 0 for non-numeric text, so a blank cell shows a weight of 0. In Imperial
            ' mode 10 × 2.20462 = 22.0462, which rounds to 22.05 lb.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 12)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            ' Puts Label6 8 pixels above the status strip. For example, with a strip top of 500
            ' and a label height of 20, Top becomes 472.
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            ' Only RF and RTJ set Label6. For any other face, Label6 keeps the text it had before.
            If Face = "RF" Then frmPipedata.Label6.Text = "StudBolt Size RF: " & ActiveDba(1, MainSize, 17) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 18) & ")  x " & ActiveDba(1, MainSize, 24) & Inchsign & " Long"
            If Face = "RTJ" Then frmPipedata.Label6.Text = "StudBolt Size: " & ActiveDba(1, MainSize, 17) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 18) & ")  x " & ActiveDba(1, MainSize, 22) & Inchsign & " Long"
            ' Clears Label5 for every face except RF, so only RF shows the second FF bolt line.
            If Face <> "RF" Then frmPipedata.Label5.Text = ""
            ' Label5 is stacked 8 pixels above Label6, so Label6 must be placed first. With Label6
            ' at 472 and a height of 20, Label5 sits at 444.
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            If Face = "RF" Then frmPipedata.Label5.Text = "Studbolt Size FF: " & ActiveDba(1, MainSize, 17) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 18) & ")  x " & ActiveDba(1, MainSize, 23) & Inchsign & " Long"
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            ' Label7 takes the right half of the strip on the same row as Label6. With a strip 800
            ' wide at Left 0, the label width is 400 and its Left is 0 + 800 − 400 − 8 = 392.
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' Records the active tab as the failing routine before the shared error handler runs.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
    ''' <summary>
    ''' Uses the same layout as Blnu1, but reports two weights, from columns 13 and 14.
    ''' </summary>
    Public Sub Blnu2_Headers()

        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 13)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Paddle Blank Weight = " & TempString & WeightSign
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 14)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "Paddle Spacer Weight = " & TempString & WeightSign
            ' Writes the indicator-hole text back into the loaded table cell itself rather than
            ' into a label. Any later reader of column 10 for this size sees the suffixed text.
            ActiveDba(1, MainSize, 10) = ActiveDba(1, MainSize, 10) & Inchsign & " Indicator Hole"
            frmPipedata.Label4.Text = ""
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            If Face = "RF" Then frmPipedata.Label6.Text = "StudBolt Size RF: " & ActiveDba(1, MainSize, 17) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 18) & ")  x " & ActiveDba(1, MainSize, 24) & Inchsign & " Long"
            If Face = "RTJ" Then frmPipedata.Label6.Text = "StudBolt Size: " & ActiveDba(1, MainSize, 17) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 18) & ")  x " & ActiveDba(1, MainSize, 22) & Inchsign & " Long"
            If Face <> "RF" Then frmPipedata.Label5.Text = ""
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            If Face = "RF" Then frmPipedata.Label5.Text = "Studbolt Size FF: " & ActiveDba(1, MainSize, 17) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 18) & ")  x " & ActiveDba(1, MainSize, 23) & Inchsign & " Long"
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
    ''' Here the table has no face-dependent lengths. Label1 omits Face, Label5 is always blank, and
    ''' the bolt columns shift down by one, to 16, 17 and 20.
    ''' </summary>
    Public Sub Blnu3_Headers()

        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 11)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "StudBolt Size: " & ActiveDba(1, MainSize, 16) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 17) & ")  x " & ActiveDba(1, MainSize, 20) & Inchsign & " Long"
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
    ''' Two-weight variant of Blnu3, with the blank weight in column 12 and the spacer weight in
    ''' column 13.
    ''' </summary>
    Public Sub Blnu4_Headers()

        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 12)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Paddle Blank Weight = " & TempString & WeightSign
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 13)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "Paddle Spacer Weight = " & TempString & WeightSign
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "StudBolt Size: " & ActiveDba(1, MainSize, 16) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 17) & ")  x " & ActiveDba(1, MainSize, 20) & Inchsign & " Long"
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
#End Region

#Region "Valve Flanges" 'Begin
    'BW BLIND Valve FLANGES 6" - 20"
    Public Sub Vlbw1()

        ' SubTab, TabbCount and TabbQty mark this as tab 1 of 4. MinMainSize is the smallest size
        ' row this routine accepts.
        Try
            SubTab = "Vlbw1a"
            TabbCount = 1
            TabbQty = 4
            MinMainSize = 6
            ' Imperial shows inches with a quote mark and converts table weights by 2.20462 to
            ' pounds. Metric leaves the weights unchanged, in kg.
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' Mid drops the last character of ASMEClass, so a four-character class contributes
                ' its first three. An empty class gives a negative length, which throws and lands
                ' in the Catch.
                DataBaseName1 = "Vlv1_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlv1" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            DataFolder1 = "Vlfl"
            ' Sensor1 is the column checked below to decide whether this size has data.
            Sensor1 = 5
            LoadDataBase1()
            ' Clamps the size to the row count of the loaded table. Each clamp is saved and
            ' followed by Clicker, so the change persists.
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            ' The lower clamp runs second, so when the table has fewer rows than MinMainSize,
            ' MinMainSize wins.
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            DesigBtns()
            ChkType = "U_C_Z"
            ' Turns off the third class button and its enabled flag for this flange type.
            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = False
            ' An empty or "N/A" cell means no data for this size and class. The routine exits
            ' before the headers and the form, so nothing stale is shown as current.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClass() : Exit Sub
            Vlbw1Headers()
            ' Runs only after the headers are filled, so the form opens with the new labels.
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
    Public Sub Vlbw2()

        ' Same sequence as Vlbw1, marked as tab 2 and loading the Vlv2 tables.
        Try
            SubTab = "Vlbw2a"
            TabbCount = 2
            TabbQty = 4
            MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Vlv2_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlv2" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            DataFolder1 = "Vlfl"
            Sensor1 = 5
            LoadDataBase1()
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            DesigBtns()
            ChkType = "U_C_Z"
            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClass() : Exit Sub
            Vlbw2Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
    Public Sub Vlbw3()

        Try
            SubTab = "Vlbw3a"
            TabbCount = 3
            TabbQty = 4
            ' Tab 3 starts at size 10 instead of 6, so smaller selections are raised to 10.
            MinMainSize = 10
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Vlv3_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Vlv3" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            DataFolder1 = "Vlfl"
            ' Here the presence check uses column 4 rather than column 5.
            Sensor1 = 4
            LoadDataBase1()
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            DesigBtns()
            ChkType = "U_C_Z"
            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClass() : Exit Sub
            Vlbw3Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
#End Region

End Module
