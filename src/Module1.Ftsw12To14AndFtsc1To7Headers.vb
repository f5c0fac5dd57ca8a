' Ftsw12, Ftsw13 and Ftsw14 prepare the module-wide state for one fitting table and then show it.
' Each one sets the tab identifiers and the unit-dependent weight factor and sign, and builds a
' database name from Rating before calling LoadDataBase1. It then clamps MainSize between
' MinMainSize and LineQtyDbase1, sets button tooltips and disables some rating buttons. Before any
' headers are drawn or GotoForm is called, it checks the selected row for data. The Ftsc header
' routines read row MainSize of ActiveDba into the form's labels, scaling a weight column by
' WeightFactor, so the unit settings must be in place before they run. Any exception in any
' routine copies ActiveTab into ActiveSub and calls ErrorCatch.
Imports System.Math

Partial Module Module1

    Public Sub Ftsw12()
        Try
            SubTab = "Ftsw12a"
            TabbCount = 12
            TabbQty = 14
            MinMainSize = 6
            If Units = "Imperial" Then
                ' The literal of four quote characters is a single double-quote character, used as
                ' the inch mark in Imperial mode.
                Inchsign = """"
                ' Header routines multiply the stored weight by this factor, so a stored 1.5 in
                ' Imperial mode becomes 3.30693 and is shown as 3.31 lb, while the metric factor
                ' of 1 shows it unchanged as kg.
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' Both unit branches build the same name, so units change only the display here.
                ' Mid keeps all but the last three characters of Rating, so an 8-character Rating
                ' keeps its first 5. If Rating is shorter than three characters, the negative
                ' length makes Mid throw, and the Catch handles it.
                DataBaseName1 = "Ftsw12" & Mid(Rating, 1, Len(Rating) - 3)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsw12" & Mid(Rating, 1, Len(Rating) - 3)
            End If

            DataFolder1 = "Ftsw"
            Sensor1 = 3
            LoadDataBase1()


            ' The clamp reads LineQtyDbase1 after the load call and pulls an out-of-range size
            ' back to the last row, saving the change and calling Clicker.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If

            ' The lower clamp runs after the upper one, so it wins when the table is short. With
            ' LineQtyDbase1 = 4 and MinMainSize = 6, MainSize first becomes 4 and then 6.
            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Small Size"
            frmPipedata.Btn3.ToolTipText = "Rating"

            DesigBtns()


            'Define buttons to be disabled
            ChkType = "U_R_Z_M"
            ' Each disabled rating button is paired with the same index in RatingEnabled, so the
            ' two records stay in step. Here the rating set is Btn3, matching the "Rating" tooltip
            ' on Btn3.
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False

            'Check No data
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If

            ' Headers are written only after the size is clamped and the row is known to hold
            ' data, and before GotoForm displays the form.
            Ftsw12_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Ftsw13()
        Try
            SubTab = "Ftsw13a"
            TabbCount = 13
            TabbQty = 14
            ' Ftsw13 allows sizes from row 4 upward, where Ftsw12 starts at row 6.
            MinMainSize = 4
            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsw13" & Mid(Rating, 1, Len(Rating) - 3)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsw13" & Mid(Rating, 1, Len(Rating) - 3)
            End If

            DataFolder1 = "Ftsw"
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
            ' In this table Rating sits on Btn2, so the disabled rating buttons are Btn2_1 and
            ' Btn2_4. ChkType also omits the "_M" part used by Ftsw12.
            frmPipedata.Btn2.ToolTipText = "Rating"

            DesigBtns()

            'Define buttons to be disabled
            ChkType = "U_R_Z"
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False

            'Check No data
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If

            Ftsw13_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Ftsw14()
        Try
            SubTab = "Ftsw14a"
            TabbCount = 14
            TabbQty = 14
            MinMainSize = 3

            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' Unlike Ftsw12 and Ftsw13, only the last character of Rating is dropped, and a
                ' units suffix is appended. The two unit modes therefore load differently named
                ' data sets, which is why WeightFactor is still applied on top.
                DataBaseName1 = "Ftsw1_Socketwelded_90_Deg_Elbow_" & Mid(Rating, 1, Len(Rating) - 1) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsw1_Socketwelded_90_Deg_Elbow_" & Mid(Rating, 1, Len(Rating) - 1) & "_Millimetres"
            End If

            DataFolder1 = "Ftsw"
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


            'Define buttons to be disabled
            ChkType = "U_R_Z"
            ' Only the first rating button is disabled here; index 4 stays available in this
            ' table.
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False

            'Check No data
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
                Exit Sub
            End If

            Ftsw14_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' The heading line joins DN, the list-column value of the selected row, ListUnitsSign, NPS,
    ''' Title and Rating. Labels 3 to 6 are blanked so no text is left over from an earlier table.
    ''' </summary>
    Public Sub Ftsc1_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' Column 8 holds the weight. Val returns 0 for a blank or non-numeric cell, so missing
            ' weights display as "0". Math.Round to two places uses banker's rounding by default,
            ' so 2.345 becomes 2.34.
            TempString = CStr(Math.Round(Val(ActiveDba(1, MainSize, 8)) * WeightFactor, 2))
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 is anchored above the status strip with an 8-pixel gap. For a strip at Left
            ' 0, Top 600, Width 800 and a label 20 high, Top becomes 572, Width 400 and Left 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            ' Left is computed after Width on purpose, because it uses the new Width to keep the
            ' right edge 8 pixels inside the strip.
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Ftsc2, Ftsc3 and Ftsc4 have the same layout as Ftsc1, including reading the weight from
    ''' column 8.
    ''' </summary>
    Public Sub Ftsc2_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            TempString = CStr(Math.Round(Val(ActiveDba(1, MainSize, 8)) * WeightFactor, 2))
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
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

    Public Sub Ftsc3_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            TempString = CStr(Math.Round(Val(ActiveDba(1, MainSize, 8)) * WeightFactor, 2))
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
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

    Public Sub Ftsc4_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            TempString = CStr(Math.Round(Val(ActiveDba(1, MainSize, 8)) * WeightFactor, 2))
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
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

    Public Sub Ftsc5_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' From Ftsc5 onward the weight is read from column 5 instead of column 8. The rest of
            ' the routine matches Ftsc1.
            TempString = CStr(Math.Round(Val(ActiveDba(1, MainSize, 5)) * WeightFactor, 2))
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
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

    Public Sub Ftsc6_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' Ftsc6 repeats Ftsc5, with the column 5 weight scaled by WeightFactor and rounded to
            ' two places.
            TempString = CStr(Math.Round(Val(ActiveDba(1, MainSize, 5)) * WeightFactor, 2))
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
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

    Public Sub Ftsc7_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' Ftsc7 also reads column 5. Its labels and the Label7 placement match the other
            ' header routines.
            TempString = CStr(Math.Round(Val(ActiveDba(1, MainSize, 5)) * WeightFactor, 2))
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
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

End Module
