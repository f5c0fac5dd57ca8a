' Sets up the ring joint gasket views (R, RX and BX ring sizes, per their button tooltips) and
' builds the header labels for those views and for two flange views, all through module-wide
' public state. Each GrtjN entry picks metric or imperial tables and display factors from Units,
' loads the tables, and clamps the stored size to the row count. It then checks the selected row
' and, if that row holds a value, calls its header routine and opens its form. The header routines
' read the selected row of ActiveDba, fill frmPipedata's labels, compute or scale weights, and
' write caption text back into spare cells of that row. Every routine catches any error, records a
' context name in ActiveSub and calls ErrorCatch.
Imports System.Math
Module Module1

    Public MainSizeBS As Object
    Public MinMainSizeGrtj1 As Object
    Public MinMainsizeGrtj2 As Object
    Public MinMainsizeGrtj3 As Object
    Public A As String
    Public NPS As String
    Public DN As String
    Public ChkType As Object
    ''' <summary>
    ''' Set by Grtj3_Headers, together with dia, before each CalcCylWeight call; the result is then
    ''' read from Weight.
    ''' </summary>
    Public Length As Single
    Public Rad As Object
    Public OD As Object
    Public ID As Single
    Public Weight As Single
    Public dia As Single
    Public Cyl1Wt As Single
    Public Hole1Wt As Single
    Public Weightt As String
    Public Table As String
    Public DimFactor As Object
    Public ActivitySpecLong As String
    Public TabbQty As Object
    Public TabbCount As Object
    Public Sensor1 As Object
    Public Sensor2 As Object
    Public TempString As String
    ''' <summary>
    ''' Multiplier applied to table weights before display: 1 with the kg label and 2.20462 with the
    ''' lb label, so a weight of 1.5 shows as 3.31 after rounding to two places.
    ''' </summary>
    Public WeightFactor As Object
    Public WeightSign As String
    Public ListUnitsSign As String
    Public ListCol As Object
    Public Units As String
    ''' <summary>
    ''' Appended after dimension text: a double quote for Imperial and empty otherwise, so metric
    ''' captions carry no unit mark.
    ''' </summary>
    Public Inchsign As String
    Public DataFolder2 As String
    Public DataFolder1 As String
    Public DataBaseName2 As String
    Public DataBaseName1 As String
    Public LineQtyDbase1 As Object
    Public Sch As String
    Public SubTab As String
    Public S As String
    Public ActiveTab As String
    Public ActiveSub As String
    Public MainSize As Integer
    ''' <summary>
    ''' Selected row of each gasket table; its entry routine lowers it to LineQtyDbase1 when it
    ''' exceeds the loaded row count.
    ''' </summary>
    Public MainSizeGrtj1 As Integer
    Public MainSizeGrtj2 As Integer
    Public MainSizeGrtj3 As Integer
    Public Title As String

#Region "Gasket Rings"

    Sub Grtj1()
        Try
            SubTab = "Grtj1a"
            TabbCount = 1
            TabbQty = 3
            MinMainSizeGrtj1 = 3
            ' Any Units value other than "Imperial" takes the metric branch and the metric table
            ' name.
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Grtj1_Imperial"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Grtj1"
            End If
            DataFolder1 = "Grtj"
            ' Sensor1 is the column checked below for a blank or N/A entry.
            Sensor1 = 3
            LoadDataBase1()
            ' A stored size beyond the loaded row count is moved to the last row, saved, and
            ' Clicker is called before anything reads the row.
            If MainSizeGrtj1 > LineQtyDbase1 Then
                MainSizeGrtj1 = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "R Ring Size"
            DesigBtns()
            ChkType = "U_Z"
            ' A row with nothing, or N/A, in the Sensor1 column stops here, so neither the headers
            ' nor the form run for that size.
            If ActiveDba(1, MainSizeGrtj1, Sensor1) = "" Or ActiveDba(1, MainSizeGrtj1, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
                Exit Sub
            End If
            ' Headers fill the labels and caption cells before GotoFormGrtj1 is called.
            Grtj1_Headers()
            GotoFormGrtj1()
        Catch
            ' ActiveTab is recorded as the context name for ErrorCatch.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Sub Grtj2()
        Try
            SubTab = "Grtj2a"
            TabbCount = 2
            TabbQty = 3
            MinMainsizeGrtj2 = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Grtj2_Imperial"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Grtj2"
            End If
            DataFolder1 = "Grtj"
            Sensor1 = 3
            LoadDataBase1()
            ' Same clamp as Grtj1, applied to the RX size.
            If MainSizeGrtj2 > LineQtyDbase1 Then
                MainSizeGrtj2 = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "RX Ring Size"
            DesigBtns()
            ChkType = "U_Z"
            If ActiveDba(1, MainSizeGrtj2, Sensor1) = "" Or ActiveDba(1, MainSizeGrtj2, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
                Exit Sub
            End If
            Grtj2_Headers()
            GotoFormGrtj2()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Sub Grtj3()
        Try
            SubTab = "Grtj3a"
            TabbCount = 3
            TabbQty = 3
            MinMainsizeGrtj3 = 3
            If Units = "Imperial" Then
                Inchsign = Chr(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Grtj3_Imperial"
                ' The second table has the same name in both unit systems, so the dimensions read
                ' from it are not converted; only the final weight is scaled.
                DataBaseName2 = "Grtj3"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Grtj3"
                DataBaseName2 = "Grtj3"
            End If
            DataFolder1 = "Grtj"
            DataFolder2 = "Grtj"
            ' This table is checked on column 2, whereas Grtj1 and Grtj2 check column 3.
            Sensor1 = 2
            Sensor2 = 2
            LoadDataBase1()
            ' Table 2 supplies the diameters and the length used for the weight in Grtj3_Headers.
            LoadDataBase2()
            If MainSizeGrtj3 > LineQtyDbase1 Then
                MainSizeGrtj3 = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "BX Ring Size"
            DesigBtns()
            ChkType = "U_Z"
            If ActiveDba(1, MainSizeGrtj3, Sensor1) = "" Or ActiveDba(1, MainSizeGrtj3, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
                Exit Sub
            End If
            Grtj3_Headers()
            GotoFormGrtj3()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

#End Region

#Region "Header Verbage"
    Sub Grtj1_Headers()
        Try
            frmPipedata.Label1.Text = Title & " " & ActiveDba(1, MainSizeGrtj1, 1)
            ' Weight comes from column 9 here; Val turns non-numeric text into 0, so a blank cell
            ' shows a weight of 0.
            TempString = Round(Val(ActiveDba(1, MainSizeGrtj1, 9)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight" & " =  " & TempString & " " & WeightSign
            ' Caption cells are written into the loaded row itself; column 8 is extended in place,
            ' so it gains one suffix per call on the same loaded data.
            ActiveDba(1, MainSizeGrtj1, 8) = ActiveDba(1, MainSizeGrtj1, 8) & Inchsign & " Rad"
            ActiveDba(1, MainSizeGrtj1, 10) = "Rad"
            ActiveDba(1, MainSizeGrtj1, 11) = "23*"
            ActiveDba(1, MainSizeGrtj1, 12) = "Octagonal Type"
            ActiveDba(1, MainSizeGrtj1, 13) = "Oval Type"

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 sits 8 pixels above the status strip, half its width, and right-aligned with
            ' an 8-pixel margin: a strip at left 0 and width 800 gives a width of 400 and a left
            ' of 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Sub Grtj2_Headers()
        Try
            frmPipedata.Label1.Text = Title & " " & ActiveDba(1, MainSizeGrtj2, 1)
            ' Weight comes from column 10 for this table, not column 9 as in Grtj1.
            TempString = Round(Val(ActiveDba(1, MainSizeGrtj2, 10)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight" & " =  " & TempString & " " & WeightSign
            ' Cell 9 gains the inch mark and " Rad" in place, as column 8 does in Grtj1.
            ActiveDba(1, MainSizeGrtj2, 9) = ActiveDba(1, MainSizeGrtj2, 9) & Inchsign & " Rad"
            ActiveDba(1, MainSizeGrtj2, 12) = "23*"
            ActiveDba(1, MainSizeGrtj2, 13) = "ID"
            ActiveDba(1, MainSizeGrtj2, 14) = "OD"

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
    Sub Grtj3_Headers()
        Try
            frmPipedata.Label1.Text = Title & " " & ActiveDba(1, MainSizeGrtj3, 1)
            ' Ring weight is an outer cylinder minus its bore: both use the length in column 5,
            ' with the outer diameter from column 3 and the hole diameter from column 4 of table
            ' 2.
            dia = Val(ActiveDba(2, MainSizeGrtj3, 3))
            Length = Val(ActiveDba(2, MainSizeGrtj3, 5))
            CalcCylWeight()
            ' Each CalcCylWeight call overwrites Weight, so the outer result must be copied out
            ' before the second call.
            Cyl1Wt = Weight
            dia = Val(ActiveDba(2, MainSizeGrtj3, 4))
            Length = Val(ActiveDba(2, MainSizeGrtj3, 5))
            CalcCylWeight()
            Hole1Wt = Weight
            ' For example, an outer weight of 2.468 and a hole weight of 0.5 leave 1.968, which
            ' rounds to 1.97 below.
            Weight = Cyl1Wt - Hole1Wt
            ' Str puts a leading space before positive numbers, which Trim removes. Math.Round
            ' rounds halves to even, so 12.5 hundredths becomes 0.12.
            Weightt = Trim(Str(Round(Weight * 100) / 100))
            TempString = Round(Val(Weightt) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight" & " =  " & TempString & " " & WeightSign
            ' Column 12 takes column 9 plus the suffix, so column 9 itself stays unchanged.
            ActiveDba(1, MainSizeGrtj3, 12) = ActiveDba(1, MainSizeGrtj3, 9) & Inchsign & " Rad"
            ActiveDba(1, MainSizeGrtj3, 13) = "23*"
            A = ActiveDba(1, MainSizeGrtj3, 9)
            ActiveDba(1, MainSizeGrtj3, 14) = ActiveDba(1, MainSizeGrtj3, 8) & Inchsign & " Dia hole"
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' A literal routine name is recorded here instead of ActiveTab.
            ActiveSub = "Grtj3_Headers"
            ErrorCatch()
        End Try
    End Sub

    Sub Flbs1_Headers()
        Try
            ' These are the primary unit headers based on database tables
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSizeBS, ListCol) & ListUnitsSign & NPS & " BS 10 Flange Table " & Table
            ' Flange and bolt weights come from columns 12 and 13 and are scaled like the gasket
            ' weights.
            TempString = Round(Val(ActiveDba(1, MainSizeBS, 12)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt" & " =  " & TempString & " " & WeightSign
            TempString = Round(Val(ActiveDba(1, MainSizeBS, 13)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "S/Bolts and Nuts" & " =  " & TempString & " " & WeightSign

            ' Captions for the hole count (column 9) and the hole diameter (column 15) are stored
            ' in cells 60 and 61.
            ActiveDba(1, MainSizeBS, 60) = ActiveDba(1, MainSizeBS, 9) & " Holes"
            ActiveDba(1, MainSizeBS, 61) = ActiveDba(1, MainSizeBS, 15) & Chr(34) & " Dia"

            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            ' Stud length in column 22 is divided by DimFactor and rounded to hundredths, so 9
            ' with a DimFactor of 4 gives 2.25.
            TempString = Round((Val(ActiveDba(1, MainSizeBS, 22)) / DimFactor) * 100) / 100
            frmPipedata.Label6.Text = "StudBolt Size" & " : " & ActiveDba(1, MainSizeBS, 10) & Chr(34) & " UNC " & " (or M" & ActiveDba(1, MainSizeBS, 11) & ") " & " x " & TempString & Inchsign & " Long"

            ' Labels 6, 5 and 4 stack upward 8 pixels apart, each placed from the one below it, so
            ' Label6 must be positioned first.
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label5.Text = "metric and inch conversions are rounded to two decimal places."

            frmPipedata.Label4.Top = frmPipedata.Label5.Top - frmPipedata.Label4.Height - 8
            frmPipedata.Label4.Text = "BS 10 primary units are inch fractions"

            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 shares Label6's row but takes the right half of the strip.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = "Flbs1_Headers"
            ErrorCatch()
        End Try
    End Sub

    Sub Flhb1_Headers()
        Try
            ' The title uses the ListCol column of the selected row, with the schedule appended.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & "  Sch-" & Sch
            TempString = Round(Val(ActiveDba(1, MainSize, 11)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Connection Weight" & " =  " & TempString & " " & WeightSign
            ' Fixed caption texts are placed in cells 30 to 34 of the selected row.
            ActiveDba(1, MainSize, 30) = "Seal Ring"
            ActiveDba(1, MainSize, 31) = "Butt Welded Hub"
            ActiveDba(1, MainSize, 32) = "37.5*"
            ActiveDba(1, MainSize, 33) = "Blind Hub"
            ActiveDba(1, MainSize, 34) = "Nozzle"
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            ' Column 10 supplies the stud bolt count shown in Label6.
            frmPipedata.Label6.Text = ActiveDba(1, MainSize, 10) & " Studbolts Supplied with Connector"
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' The context name combines the active tab with "Headers".
            ActiveSub = ActiveTab & "Headers"
            ErrorCatch()
        End Try
    End Sub

#End Region

End Module
