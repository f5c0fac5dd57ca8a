' Fills in and shows the toolbar buttons of frmPipedata, opens database files in outside programs,
' and sets the radio buttons on frmConfigs from the unit settings. DesigBtns recolours and clears
' all six buttons, then calls the matching DesigBtnN for each button in use.
' DesigBtn2ForBranchSize fills Btn2's numbered sub-buttons with size rows from ActiveDba between a
' clamped lower and upper bound. The viewer subs pass a file path to the launchers through the
' shared variable A, so A must be set before LoadExcel is called.
Imports System.Drawing.Graphics


Partial Module Module1

    ''' <summary>
    ''' Puts one size per sub-button, taken from table 2 of ActiveDba, using column ListCol with
    ''' ListUnitsSign appended, for rows LowerLimit through the clamped HigherLimit.
    ''' </summary>
    Sub DesigBtn2ForBranchSize()
        Try

            ' Clamps the range: HigherLimit is MainSize capped at LineQtyDbase2, and SmallSize is
            ' forced into LowerLimit..HigherLimit. For example, MainSize 12 with LineQtyDbase2 10
            ' gives HigherLimit 10, SmallSize 14 becomes 10, and SmallSize 1 with LowerLimit 3
            ' becomes 3. The lower bound is applied last, so it wins when LowerLimit exceeds
            ' HigherLimit.
            HigherLimit = MainSize
            If HigherLimit > LineQtyDbase2 Then HigherLimit = CInt(LineQtyDbase2)
            If SmallSize > HigherLimit Then SmallSize = HigherLimit
            If SmallSize < LowerLimit Then SmallSize = LowerLimit

            ' c is the sub-button slot (1 to 40) and runs apart from the row index i, so the first
            ' row in range always lands on Btn2_1.
            c = 1

            ' With LowerLimit 3 and HigherLimit 7, rows 3 to 7 go to Btn2_1 through Btn2_5. Rows
            ' past the 40th slot get no button, and sub-buttons past the range keep whatever text
            ' they already had.
            For i = LowerLimit To HigherLimit
                If c = 1 Then frmPipedata.Btn2_1.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 2 Then frmPipedata.Btn2_2.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 3 Then frmPipedata.Btn2_3.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 4 Then frmPipedata.Btn2_4.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 5 Then frmPipedata.Btn2_5.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 6 Then frmPipedata.Btn2_6.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 7 Then frmPipedata.Btn2_7.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 8 Then frmPipedata.Btn2_8.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 9 Then frmPipedata.Btn2_9.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 10 Then frmPipedata.Btn2_10.Text = ActiveDba(2, i, ListCol) & ListUnitsSign

                If c = 11 Then frmPipedata.Btn2_11.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 12 Then frmPipedata.Btn2_12.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 13 Then frmPipedata.Btn2_13.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 14 Then frmPipedata.Btn2_14.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 15 Then frmPipedata.Btn2_15.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 16 Then frmPipedata.Btn2_16.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 17 Then frmPipedata.Btn2_17.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 18 Then frmPipedata.Btn2_18.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 19 Then frmPipedata.Btn2_19.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 20 Then frmPipedata.Btn2_20.Text = ActiveDba(2, i, ListCol) & ListUnitsSign

                If c = 21 Then frmPipedata.Btn2_21.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 22 Then frmPipedata.Btn2_22.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 23 Then frmPipedata.Btn2_23.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 24 Then frmPipedata.Btn2_24.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 25 Then frmPipedata.Btn2_25.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 26 Then frmPipedata.Btn2_26.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 27 Then frmPipedata.Btn2_27.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 28 Then frmPipedata.Btn2_28.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 29 Then frmPipedata.Btn2_29.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 30 Then frmPipedata.Btn2_30.Text = ActiveDba(2, i, ListCol) & ListUnitsSign

                If c = 31 Then frmPipedata.Btn2_31.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 32 Then frmPipedata.Btn2_32.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 33 Then frmPipedata.Btn2_33.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 34 Then frmPipedata.Btn2_34.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 35 Then frmPipedata.Btn2_35.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 36 Then frmPipedata.Btn2_36.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 37 Then frmPipedata.Btn2_37.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 38 Then frmPipedata.Btn2_38.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 39 Then frmPipedata.Btn2_39.Text = ActiveDba(2, i, ListCol) & ListUnitsSign
                If c = 40 Then frmPipedata.Btn2_40.Text = ActiveDba(2, i, ListCol) & ListUnitsSign

                c = c + 1
            Next

            ' The main Btn2 caption shows the selected SmallSize row, which the clamping above
            ' keeps inside the range the loop used.
            frmPipedata.Btn2.Text = ActiveDba(2, SmallSize, ListCol) & ListUnitsSign

            frmPipedata.StatusStrip_Btn2_Label.Text = "Small Size"

        Catch
            ' Records ActiveTab in ActiveSub and then hands off to ErrorCatch.
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub

    Sub DesigBtns()
        Try
            ' FromHtml accepts strings such as "#RRGGBB" or named colours. A string it cannot
            ' parse throws, which jumps to Catch and skips every later button.
            frmPipedata.Btn1.BackColor = ColorTranslator.FromHtml(Btn1BaseColor)
            frmPipedata.Btn2.BackColor = ColorTranslator.FromHtml(Btn2BaseColor)
            frmPipedata.Btn3.BackColor = ColorTranslator.FromHtml(Btn3BaseColor)
            frmPipedata.Btn4.BackColor = ColorTranslator.FromHtml(Btn4BaseColor)
            frmPipedata.Btn5.BackColor = ColorTranslator.FromHtml(Btn5BaseColor)
            frmPipedata.Btn6.BackColor = ColorTranslator.FromHtml(Btn6BaseColor)

            ' All status labels are blanked before the per-button designers run, so old text stays
            ' only if something below writes it again.
            frmPipedata.StatusStrip_Btn1_Label.Text = ""
            frmPipedata.StatusStrip_Btn2_Label.Text = ""
            frmPipedata.StatusStrip_Btn3_Label.Text = ""
            frmPipedata.StatusStrip_Btn4_Label.Text = ""
            frmPipedata.StatusStrip_Btn5_Label.Text = ""
            frmPipedata.StatusStrip_Btn6_Label.Text = ""

            ' A tooltip still equal to its default "BtnN" marks an unused button, which is hidden
            ' without calling its designer. The same test repeats for each of the six buttons.
            If frmPipedata.Btn1.ToolTipText <> "Btn1" Then
                Call DesigBtn1()
                frmPipedata.Btn1.Visible = True
            Else
                frmPipedata.Btn1.Visible = False
            End If

            If frmPipedata.Btn2.ToolTipText <> "Btn2" Then
                Call DesigBtn2()
                frmPipedata.Btn2.Visible = True

            Else
                frmPipedata.Btn2.Visible = False
            End If

            If frmPipedata.Btn3.ToolTipText <> "Btn3" Then
                Call DesigBtn3()
                frmPipedata.Btn3.Visible = True
                ' Btn3 is the only button whose status label is shown and hidden along with it.
                frmPipedata.StatusStrip_Btn3_Label.Visible = True
            Else
                frmPipedata.Btn3.Visible = False
                frmPipedata.StatusStrip_Btn3_Label.Visible = False
            End If

            If frmPipedata.Btn4.ToolTipText <> "Btn4" Then
                Call DesigBtn4()
                frmPipedata.Btn4.Visible = True
            Else
                frmPipedata.Btn4.Visible = False
            End If

            ' A is shared with the file launchers, so this assignment replaces any path it held.
            A = frmPipedata.Btn5.ToolTipText

            If frmPipedata.Btn5.ToolTipText <> "Btn5" Then
                Call DesigBtn5()
                frmPipedata.Btn5.Visible = True
            Else
                frmPipedata.Btn5.Visible = False
            End If

            If frmPipedata.Btn6.ToolTipText <> "Btn6" Then
                Call DesigBtn6()
                frmPipedata.Btn6.Visible = True
            Else
                frmPipedata.Btn6.Visible = False
            End If

        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try

    End Sub

    Sub LoadDxf()
        ' Resume Next lets each Shell run even when an earlier executable path does not exist.
        ' Every install that is present is started, and if none is present nothing happens and no
        ' error is shown.
        On Error Resume Next
        Call GetSubTab()
        ' The path is built from ActiveTab between GetSubTab and DropSubTab, using its first four
        ' characters as the folder. For example, ActiveTab "ABCD01" gives
        ' "DataBase/ABCD/ABCD01.dxf", relative to the current directory.
        A = "DataBase/" & Mid(ActiveTab, 1, 4) & "/" & ActiveTab & ".dxf"
        Call Shell("C:\Program Files (x86)\ACad2000\acad.exe """ & A & """", 1)
        Call Shell("C:\Program Files\AutoCAD 2010\acad.exe """ & A & """", 1)
        Call Shell("C:\Program Files\ACad2000\acad.exe """ & A & """", 1)
        Call DropSubTab()
    End Sub

    Sub LoadIcon()
        On Error Resume Next
        Call GetSubTab()
        ' The same ActiveTab-based path as LoadDxf, but for the .png file, passed to a single
        ' fixed executable.
        A = "DataBase/" & Mid(ActiveTab, 1, 4) & "/" & ActiveTab & ".png"
        Call Shell("C:\Program Files (x86)\Paint Shop Pro 5\Psp.exe """ & A & """", 1)
        Call DropSubTab()
    End Sub


    Sub ViewDataBase1()
        Try
            ' Builds the CSV path from the first folder and name pair, for example folder "Pipe"
            ' and name "Sizes" give "DataBase/Pipe/Sizes.csv". Launch failures are absorbed inside
            ' LoadExcel, so this Catch handles only errors raised while building the path.
            A = "DataBase/" & DataFolder1 & "/" & DataBaseName1 & ".csv"
            Call LoadExcel()
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub

    Sub ViewDataBase2()
        Try
            A = "DataBase/" & DataFolder2 & "/" & DataBaseName2 & ".csv"
            Call LoadExcel()
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub

    Sub ViewDataBase3()
        Try
            A = "DataBase/" & DataFolder3 & "/" & DataBaseName3 & ".csv"
            Call LoadExcel()
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub

    Sub ViewDataBase4()
        Try
            A = "DataBase/" & DataFolder4 & "/" & DataBaseName4 & ".csv"
            Call LoadExcel()
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the path from A, which the caller must set first, and tries four Excel install
    ''' locations in turn. Missing ones are skipped by Resume Next, and each one found opens the
    ''' file.
    ''' </summary>
    Sub LoadExcel()
        On Error Resume Next
        Call Shell("c:\Program Files (x86)\Microsoft Office\Office12\excel.EXE """ & A & """", 1)
        Call Shell("c:\Program Files (x86)\Microsoft Office\Office14\excel.EXE """ & A & """", 1)
        Call Shell("c:\Program Files\Microsoft Office\Office12\excel.EXE """ & A & """", 1)
        Call Shell("c:\Program Files\Microsoft Office\Office14\excel.EXE """ & A & """", 1)
    End Sub

    Sub DesigConfigsLabels()
        Try
            ' The flag reads "Yes" while the radio buttons are being set from code, because
            ' setting Checked raises CheckedChanged. It is set back to "No" at the end.
            DesigConfigsCombosActive = "Yes"
            ConfigsOption1 = False
            ConfigsOption2 = False
            ConfigsOption3 = False
            ConfigsOption4 = False
            ConfigsOption5 = False
            ConfigsOption6 = False

            ' Units "Metric" selects ISO, while "Imperial" selects US units or inch fractions
            ' depending on Fractionize. Any other combination leaves all three buttons as they
            ' were.
            If Units = "Metric" Then frmConfigs.ISO_Metric.Checked = True
            If Units = "Imperial" And Fractionize = "No" Then frmConfigs.US_Customary_Units.Checked = True
            If Units = "Imperial" And Fractionize = "Yes" Then frmConfigs.Inch_Fractions.Checked = True

            ' Any ListUnits value other than "Inches" selects DN_Millimeters. The same pattern
            ' holds for DegUnits below, where anything other than "Celsius" selects RadioButton6.
            If ListUnits = "Inches" Then
                frmConfigs.NPS_Inches.Checked = True
            Else
                frmConfigs.DN_Millimeters.Checked = True
            End If

            If DegUnits = "Celsius" Then
                frmConfigs.RadioButton5.Checked = True
            Else
                frmConfigs.RadioButton6.Checked = True
            End If

            ' When Units is neither "Metric" nor "Imperial", Label2 keeps its previous text.
            If Units = "Metric" Then frmConfigs.Label2.Text = "Safe Gap in millimeters"
            If Units = "Imperial" Then frmConfigs.Label2.Text = "Safe Gap in Inches"

            DesigConfigsCombosActive = "No"
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub

End Module
