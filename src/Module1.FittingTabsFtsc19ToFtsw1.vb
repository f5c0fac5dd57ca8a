' Each public routine in this module prepares one fitting tab by writing module-level state: the
' subtab name, the tab's position and the total tab count, the smallest allowed size, the unit
' display settings and the name of the data table to load. The call order matters. The table name
' and folder are set before LoadDataBase1 runs. The saved size is clamped against LineQtyDbase1
' only after that load. The rating is checked, and the buttons are set up, before the size/rating
' lookup decides between ErrorMessageSizeRating and the header routine followed by GotoForm. Any
' exception in a routine skips its remaining steps and goes to ErrorCatch.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft
Imports Microsoft.VisualBasic.ControlChars
Imports System.Drawing.Printing
Imports System.Reflection

Partial Module Module1

    ''' <summary>
    ''' Prepares tab 19 of 25, which is offered only at the 3000# rating, with sizes starting at 4.
    ''' </summary>
    Public Sub Ftsc19()
        Try

            SubTab = "Ftsc19a"
            TabbCount = 19
            TabbQty = 25
            MinMainSize = 4

            ' The unit choice sets the dimension suffix, the weight multiplier and its label, and
            ' the table suffix. An Imperial setting appends a double-quote character to sizes and
            ' scales weights by 2.20462 to turn kilograms into pounds.
            If Units = "Imperial" Then
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' The last three characters of Rating are dropped, so "3000#" gives "30" and the
                ' name becomes "Ftsc1930_Inches". A Rating shorter than three characters gives Mid
                ' a negative length, which throws and lands in the Catch block. The name uses
                ' Rating as it is on entry, before the 3000# check below.
                DataBaseName1 = "Ftsc19" & Mid(Rating, 1, Len(Rating) - 3) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc19" & Mid(Rating, 1, Len(Rating) - 3) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
            Sensor1 = 3
            ' DataFolder1, DataBaseName1 and Sensor1 must all be set before this load, because
            ' they select what is loaded.
            LoadDataBase1()

            ' The size is clamped to LineQtyDbase1 as it stands after the load. For example, a
            ' saved size of 30 against a value of 24 becomes 24. Each change is saved and followed
            ' by Clicker.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If

            ' This lower clamp runs after the upper one. If LineQtyDbase1 were below 4, the size
            ' would end up at 4, above that limit.
            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If

            ' Any other rating is replaced with 3000#. The user is told, and the new value is
            ' saved. If the size was also adjusted, Clicker has run twice by this point.
            If Rating <> "3000#" Then
                Rating = "3000#"
                MsgBox("This component isn't manufactured at the current active rating, the active rating will change to 3000#")
                SaveSettings()
                Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Rating"
            DesigBtns()
            ChkType = "U_R_Z"
            ' Each disabled rating button is mirrored in RatingEnabled at the same index, so the
            ' array and the buttons stay in step. Here choices 1, 3 and 4 are turned off.
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn2_3.Enabled = False
            RatingEnabled(3) = False
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False


            ' The lookup uses the clamped MainSize and this tab's Sensor1. An empty or "N/A" cell
            ' means the size and rating pair has no data, so headers are not built and the form
            ' does not change.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
            Else
                Ftsc19_Headers()
                GotoForm()
            End If

        Catch
            ' ActiveSub is set from ActiveTab before ErrorCatch is called for any exception raised
            ' above.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Tab 20 runs the same steps as tab 19 and differs only in its subtab name, its tab number and
    ''' its header routine.
    ''' </summary>
    Public Sub Ftsc20()
        Try

            SubTab = "Ftsc20a"
            TabbCount = 20
            TabbQty = 25
            MinMainSize = 4

            If Units = "Imperial" Then
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' This tab reads the same Ftsc19 table as tab 19, built from the rating in the
                ' same way.
                DataBaseName1 = "Ftsc19" & Mid(Rating, 1, Len(Rating) - 3) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc19" & Mid(Rating, 1, Len(Rating) - 3) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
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

            If Rating <> "3000#" Then
                Rating = "3000#"
                MsgBox("This component isn't manufactured at the current active rating, the active rating will change to 3000#")
                SaveSettings()
                Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Rating"
            DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn2_3.Enabled = False
            RatingEnabled(3) = False
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
            Else
                Ftsc20_Headers()
                GotoForm()
            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Tab 21 repeats the tab 19 steps with the same Ftsc19 table, its own subtab name and tab
    ''' number, and Ftsc21_Headers.
    ''' </summary>
    Public Sub Ftsc21()
        Try

            SubTab = "Ftsc21a"
            TabbCount = 21
            TabbQty = 25
            MinMainSize = 4

            If Units = "Imperial" Then
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc19" & Mid(Rating, 1, Len(Rating) - 3) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc19" & Mid(Rating, 1, Len(Rating) - 3) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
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
            If Rating <> "3000#" Then
                Rating = "3000#"
                MsgBox("This component isn't manufactured at the current active rating, the active rating will change to 3000#")
                SaveSettings()
                Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Rating"
            DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn2_3.Enabled = False
            RatingEnabled(3) = False
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False


            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
            Else
                Ftsc21_Headers()
                GotoForm()
            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Tab 22 repeats the tab 19 steps with the same Ftsc19 table, its own subtab name and tab
    ''' number, and Ftsc22_Headers.
    ''' </summary>
    Public Sub Ftsc22()
        Try

            SubTab = "Ftsc22a"
            TabbCount = 22
            TabbQty = 25
            MinMainSize = 4

            If Units = "Imperial" Then
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc19" & Mid(Rating, 1, Len(Rating) - 3) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc19" & Mid(Rating, 1, Len(Rating) - 3) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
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
            If Rating <> "3000#" Then
                Rating = "3000#"
                MsgBox("This component isn't manufactured at the current active rating, the active rating will change to 3000#")
                SaveSettings()
                Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Rating"
            DesigBtns()
            ChkType = "U_R_Z"
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn2_3.Enabled = False
            RatingEnabled(3) = False
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
            Else
                Ftsc22_Headers()
                GotoForm()
            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Tab 23 does not force a rating. Instead it disables rating choices 1 and 4 and refuses 2000#
    ''' and 9000# at the final check.
    ''' </summary>
    Public Sub Ftsc23()
        Try

            SubTab = "Ftsc23a"
            TabbCount = 23
            TabbQty = 25
            MinMainSize = 4

            If Units = "Imperial" Then
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' Tab 23 has its own table, named from Rating minus its last three characters, as
                ' in tab 19.
                DataBaseName1 = "Ftsc23" & Mid(Rating, 1, Len(Rating) - 3) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc23" & Mid(Rating, 1, Len(Rating) - 3) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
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
            ChkType = "U_R_Z"
            ' Unlike tabs 19 to 22, rating choice 3 stays enabled here.
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False

            ' Besides the empty or "N/A" cell test, a 2000# or 9000# rating also triggers the
            ' size/rating error. The table load and size clamp have already run by this point.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or Rating = "2000#" Or Rating = "9000#" Then
                ErrorMessageSizeRating()
            Else
                Ftsc23_Headers()
                GotoForm()
            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Tab 24 follows the tab 23 pattern with its own table and header routine, including the same
    ''' 2000# and 9000# refusal.
    ''' </summary>
    Public Sub Ftsc24()
        Try

            SubTab = "Ftsc24a"
            TabbCount = 24
            TabbQty = 25
            MinMainSize = 4

            If Units = "Imperial" Then
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc24" & Mid(Rating, 1, Len(Rating) - 3) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc24" & Mid(Rating, 1, Len(Rating) - 3) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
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
            ChkType = "U_R_Z"
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn2_4.Enabled = False
            RatingEnabled(4) = False


            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Or Rating = "2000#" Or Rating = "9000#" Then
                ErrorMessageSizeRating()
            Else
                Ftsc24_Headers()
                GotoForm()
            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' This variant of tab 25 uses a rating-specific table, a minimum size of 6 and a third button,
    ''' so the rating controls move to Btn3. It shares the subtab name, tab number and header
    ''' routine with Ftsc25.
    ''' </summary>
    Public Sub Ftsc25x()

        Try
            SubTab = "Ftsc25a"
            TabbCount = 25
            TabbQty = 25
            MinMainSize = 6 ' Changed from 3 to 6 on 20/1/16
            If Units = "Imperial" Then
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Ftsc25" & Mid(Rating, 1, Len(Rating) - 3) & "_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc25" & Mid(Rating, 1, Len(Rating) - 3) & "_Millimetres"
            End If

            DataFolder1 = "Ftsc"
            ' This tab looks up column 2 rather than 3 in the size/rating check.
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
            ' Btn2 is given to the small size here, and the rating choices are disabled on Btn3_1
            ' and Btn3_4.
            frmPipedata.Btn2.ToolTipText = "Small Size"
            frmPipedata.Btn3.ToolTipText = "Rating"
            DesigBtns()
            ' ChkType gains "_M" for the extra small-size button, compared with "U_R_Z" on the
            ' two-button tabs.
            ChkType = "U_R_Z_M"
            frmPipedata.Btn3_1.Enabled = False
            RatingEnabled(1) = False
            frmPipedata.Btn3_4.Enabled = False
            RatingEnabled(4) = False



            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
            Else
                Ftsc25_Headers()
                GotoForm()
            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' This tab 25 setup loads one table per unit system, with no rating in the name. It enforces
    ''' only the upper size limit and disables no rating buttons.
    ''' </summary>
    Sub Ftsc25()
        Try
            SubTab = "Ftsc25a"
            TabbCount = 25
            TabbQty = 25
            MinMainSize = 3

            If Units = "Imperial" Then
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' The name ignores Rating, so the Mid call and its short-string exception do not
                ' apply here.
                DataBaseName1 = "Ftsc25_Inches"
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Ftsc25_Millimetres"
            End If

            DataFolder1 = "Ftsc"
            Sensor1 = 2
            LoadDataBase1()

            ' There is no lower clamp here, so a saved size below MinMainSize is kept as it is.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If


            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Rating"

            DesigBtns()
            ' With no buttons disabled, every rating choice stays as DesigBtns left it.
            ChkType = "U_R_Z"
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
            Else
                Ftsc25_Headers()
                GotoForm()
            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Sets up the first of 14 tabs in the Ftsw folder. Sizes start at 3, and only rating choice 1
    ''' is disabled.
    ''' </summary>
    Public Sub Ftsw1()
        Try
            SubTab = "Ftsw1a"
            TabbCount = 1
            TabbQty = 14
            MinMainSize = 3
            If Units = "Imperial" Then
                Inchsign = ChrW(34)
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' Only the last character of Rating is removed here, so "3000#" gives "3000" and
                ' "Ftsw1_Socketwelded_90_Deg_Elbow_3000_Inches". An empty Rating makes the length
                ' -1, which throws and is caught below.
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
            ChkType = "U_R_Z"
            ' Rating is not forced on this tab. Choices 2 to 4 remain available, so any missing
            ' data only shows up in the cell check below.
            frmPipedata.Btn2_1.Enabled = False
            RatingEnabled(1) = False

            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeRating()
            Else
                Ftsw1_Headers()
                GotoForm()
            End If

        Catch
            ' Every failure in this routine, including the load or the Mid call, skips the header
            ' and form steps and goes to ErrorCatch.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
End Module
