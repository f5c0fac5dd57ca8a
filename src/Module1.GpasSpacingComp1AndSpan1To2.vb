' Works out the centre-to-centre spacing between two neighbouring pipes, and prepares the screens
' for a weld and flange combination and for pipe-only and pipe-and-bolts spans. All data moves
' through module-level state: LoadDataBaseN fills the ActiveDba tables, rows are picked by
' MainSize and SmallSize, and results are left in Ans1–Ans3, TempString and ActiveDba columns.
' Each setup sub names its tables, folders and Sensor columns, loads them, limits MainSize to the
' loaded row count, and builds headers and shows the form only if the main-size row has a value in
' its Sensor column.
Imports DrateNor.Module1
Imports System.Math
Partial Module Module1



    '--------------------------- GAPS CALCULATIONS ----------------------------

    Public Sub Gpas2_CalcSpacing() 'Calculating space between two FBE-Combination IF SIZES ARE EQUAL +++++++++++++++++++++++++++++++++++++++++++++++
        Try
            ' Radius is half of column 3 of table 1 for each size. The spacing is radius1 +
            ' insulation1 + gap + radius2 + insulation2, so diameters of 100 and 60, insulation of
            ' 25 each and a gap of 30 give 50+25+30+30+25 = 160.
            Pipe1_Radius = Val(ActiveDba(1, MainSize, 3)) / 2
            Pipe2_Radius = Val(ActiveDba(1, SmallSize, 3)) / 2
            AnyInt = Gap(GapIndex, 2)
            ' Str adds a leading space before positive numbers; FormatDim then works on
            ' TempString, and its result becomes Ans3.
            TempString = Str(Pipe1_Radius + InsThkForCalc(InsThkIndex) + AnyInt + Pipe2_Radius + InsThkForCalc(InsThk2Index))
            Call FormatDim()
            Ans3 = TempString

            ' For Metric, TempString is read again as FormatDim left it and rounded to a whole
            ' number. Other unit systems keep the formatted text.
            If Units = "Metric" Then Ans3 = Round(CDbl(TempString))
        Catch ex As Exception
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub

    Public Sub Gpas3_CalcSpacing() 'Calculating space between two FBE + FBE-Combination IF SIZES ARE EQUAL +++++++++++++++++++
        Try
            Pipe1_Radius = Val(ActiveDba(1, MainSize, 3)) / 2
            A = Val(ActiveDba(2, MainSize, 3)) / 2
            Pipe1_FlangeRadius = Val(ActiveDba(2, MainSize, 3)) / 2
            Pipe2_Radius = Val(ActiveDba(1, SmallSize, 3)) / 2
            Pipe2_FlangeRadius = Val(ActiveDba(3, SmallSize, 3)) / 2
            AnyInt = Gap(GapIndex, 2)
            ' Two layouts are tried: the flange of pipe 1 (table 2) next to bare pipe 2, and the
            ' flange of pipe 2 (table 3) next to bare pipe 1. For example, 110+25+30 = 165 against
            ' 80+25+55 = 160 gives 165.
            Ans1 = Pipe1_FlangeRadius + AnyInt + Pipe2_Radius
            Ans2 = Pipe2_FlangeRadius + AnyInt + Pipe1_Radius

            ' The larger layout sets the spacing; on a tie Ans1 is kept.
            If Val(Ans2) > Val(Ans1) Then
                Ans3 = Ans2
            Else
                Ans3 = Ans1
            End If

            If Units = "Metric" Then Ans3 = Round(Val(Ans3))
        Catch ex As Exception
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub

    Public Sub Gpas4_CalcSpacing() 'Calculating space between two FBE + FBE-Combination IF SIZES ARE NOT EQUAL ++++++++++++++++++++++++++++++++
        Try
            Pipe1_Radius = Val(ActiveDba(1, MainSize, 3)) / 2
            A = Val(ActiveDba(2, MainSize, 3)) / 2
            Pipe1_FlangeRadius = Val(ActiveDba(2, MainSize, 3)) / 2
            Pipe2_Radius = Val(ActiveDba(1, SmallSize, 3)) / 2
            Pipe2_FlangeRadius = Val(ActiveDba(3, SmallSize, 3)) / 2
            AnyInt = Gap(GapIndex, 2)

            ' Works like Gpas3_CalcSpacing, but each sum also adds the insulation of both pipes,
            ' so only the flange and bare radii differ between Ans1 and Ans2.
            Ans1 = Pipe1_FlangeRadius + InsThkForCalc(InsThkIndex) + AnyInt + Pipe2_Radius + InsThkForCalc(InsThk2Index)
            Ans2 = Pipe2_FlangeRadius + InsThkForCalc(InsThk2Index) + AnyInt + Pipe1_Radius + InsThkForCalc(InsThkIndex)

            If Val(Ans2) > Val(Ans1) Then
                Ans3 = Ans2
            Else
                Ans3 = Ans1
            End If

            If Units = "Metric" Then Ans3 = Round(Val(Ans3))
        Catch ex As Exception
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub


    '------------------------- Components ----------------------------------
    Public Sub Comp1() '1-Weld and Flange combination
        Try
            ' These values set the tab and the lowest selectable size; HigherLimit is tied to the
            ' current main size.
            SubTab = "Comp1aa"
            TabbCount = 1
            TabbQty = 1
            MinMainSize = 6
            HigherLimit = MainSize


            If Units = "Imperial" Then
                ' Mid drops the last character of ASMEClass. An empty ASMEClass gives Mid a length
                ' of -1, which throws, and ErrorCatch then handles it.
                DataBaseName1 = "FLG_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
                DataBaseName2 = "90Elbow_Imperial_STD"
                DataBaseName3 = "ReducingTee_Imperial_STD"
                DataBaseName4 = "45Elbow_Imperial_STD"

            Else
                DataBaseName1 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
                DataBaseName2 = "90ElbowSTD"
                DataBaseName3 = "ReducingTeeSTD"
                DataBaseName4 = "45ElbowSTD"
            End If

            DataFolder1 = "Flan"
            DataFolder2 = "Ftbw"
            DataFolder3 = "Ftbw"
            DataFolder4 = "Ftbw"

            ' FaceIndex shifts the flange table's sensor column so that the check below tests the
            ' chosen face type.
            Sensor1 = 3 + FaceIndex
            Sensor2 = 3
            Sensor3 = 3
            Sensor4 = 3

            Call LoadDataBase1()
            Call LoadDataBase2()
            Call LoadDataBase3()
            Call LoadDataBase4()

            ' A main size past the last loaded flange row is clamped to that row, saved, and then
            ' Clicker is called, before any row is read.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                Call SaveSettings()
                Call Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Small Size"
            frmPipedata.Btn3.ToolTipText = "ASME Class"
            frmPipedata.Btn4.ToolTipText = "Face Type"
            Call DesigBtns()

            ChkType = "U_F_C_Z_M"

            ' A blank or "N/A" cell means the flange table has no entry for this size and class,
            ' so no headers are built.
            If Not ActiveDba(1, MainSize, Sensor1) = "" And Not ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                Call Comp1_Headers()
                Call GotoForm()
            Else
                Call ErrorMessageSizeClass()
            End If

        Catch ex As Exception
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub

    Public Sub Comp1_Headers()
        Try
            ' Label1 shows main × small size, class, face and title, using the units markers DN,
            ' ListUnitsSign and NPS.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & ASMEClass & " " & Face & " " & Title
            frmPipedata.Label2.Text = ""
            ' Columns 10–22 of the main-size row in table 1 are overwritten with values copied
            ' from the other tables or derived from them. Later columns are built from the earlier
            ' ones, so the order matters.
            ActiveDba(1, MainSize, 10) = ActiveDba(3, MainSize, 4)
            ActiveDba(1, MainSize, 11) = ActiveDba(2, MainSize, 5)
            ActiveDba(1, MainSize, 12) = ActiveDba(4, MainSize, 5) 'For Zcorrection
            ' Column 45+FaceIndex holds the value for the chosen face type; Val turns a blank into
            ' 0.
            ActiveDba(1, MainSize, 13) = Val(ActiveDba(1, MainSize, 45 + FaceIndex))
            ' The reducing-tee column depends on the small size (SmallSize+2), so the tee table
            ' must be loaded for the same main size.
            ActiveDba(1, MainSize, 14) = ActiveDba(3, MainSize, SmallSize + 2)
            ' Str of a sum, for example 3 + 152, is stored as " 155" with a leading space; later
            ' Val calls read it back.
            ActiveDba(1, MainSize, 15) = Str(Val(ActiveDba(1, MainSize, 13)) + Val(ActiveDba(1, MainSize, 11)))
            ActiveDba(1, MainSize, 16) = Str(Val(ActiveDba(1, MainSize, 13)) + Val(ActiveDba(1, MainSize, 10)))
            ActiveDba(1, MainSize, 17) = Str(Val(ActiveDba(2, MainSize, 5)) + Val(ActiveDba(3, MainSize, 4)))
            ActiveDba(1, MainSize, 18) = Str(Val(ActiveDba(1, MainSize, 12)) + Val(ActiveDba(1, MainSize, 13)))
            ActiveDba(1, MainSize, 19) = Str(Val(ActiveDba(1, MainSize, 12)) * 2)
            ' Sin(0.7853985) is about sin 45° ≈ 0.7071. If column 12 is 50, column 19 is 100 and
            ' column 20 is about 70.71.
            ActiveDba(1, MainSize, 20) = Str(Sin(0.7853985000000001) * Val(ActiveDba(1, MainSize, 19)))
            ActiveDba(1, MainSize, 21) = ActiveDba(1, SmallSize, 45 + FaceIndex)
            ' Column 22 adds the face value of the small-size row to the tee value from column 14.
            ActiveDba(1, MainSize, 22) = Str(Val(ActiveDba(1, MainSize, 14)) + Val(ActiveDba(1, MainSize, 21)))


            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 sits in the bottom-right above the status strip, at half the strip's width,
            ' with 8-pixel margins.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub

    Public Sub Span1() 'Pipe only
        Try
            ' Span1 loads only the pipe table for schedule Sch and checks column 4 of the
            ' main-size row.
            SubTab = "Span1a"
            TabbCount = 1
            TabbQty = 1
            MinMainSize = 3
            DataBaseName1 = "Pipe" & Sch
            DataFolder1 = "Pipe"
            Sensor1 = 4
            Call LoadDataBase1()

            ' The same clamp as in Comp1 keeps MainSize inside the rows of the pipe table.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                Call SaveSettings()
                Call Clicker()
            End If

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Schedule"
            frmPipedata.Btn3.ToolTipText = "Material"
            frmPipedata.Btn4.ToolTipText = "Full or Empty"
            frmPipedata.Btn5.ToolTipText = "Insulation Thickness"

            Call DesigBtns()
            If Not ActiveDba(1, MainSize, Sensor1) = "" And Not ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                Call Span1_Headers()
                Call GotoForm()
            Else
                Call ErrorMessageSizeSchedule()
            End If

        Catch ex As Exception
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub


    Public Sub Span2() 'Pipes and Bolts
        Try
            ' Matches Span1 step for step; only the header routine it calls is different.
            SubTab = "Span2a"
            TabbCount = 1
            TabbQty = 1
            MinMainSize = 3
            DataBaseName1 = "Pipe" & Sch
            DataFolder1 = "Pipe"
            Sensor1 = 4
            Call LoadDataBase1()

            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                Call SaveSettings()
                Call Clicker()
            End If
            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Schedule"
            frmPipedata.Btn3.ToolTipText = "Material"
            frmPipedata.Btn4.ToolTipText = "Full or Empty"
            frmPipedata.Btn5.ToolTipText = "Insulation Thickness"

            Call DesigBtns()
            If Not ActiveDba(1, MainSize, Sensor1) = "" And Not ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                Call Span2_Headers()
                Call GotoForm()
            Else
                Call ErrorMessageSizeSchedule()
            End If


        Catch ex As Exception
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub

    Public Sub Span1_Headers()
        ' Span1_Headers has no Try block, so an exception here reaches the handler in Span1, which
        ' calls it.
        frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & "  Sch-" & Sch & " " & Title
        TempString = ActiveDba(1, MainSize, 7) ' Safe span value
        Call FormatDim()
    frmPipedata.Label2.Text = "For parameters please refer to the 'About' form."
        ' Whatever Ans3 holds after Calc_Safe_Span is stored in column 16 of the main-size row.
        ' LimitedBy gives the text for Label2.
        Call Calc_Safe_Span()

        ActiveDba(1, MainSize, 16) = Ans3
        frmPipedata.Label2.Text = "This span in limited by " & LimitedBy
        frmPipedata.Label3.Text = ""
        frmPipedata.Label4.Text = ""
        frmPipedata.Label5.Text = ""
        ' Label6 is pinned above the status strip, and LinkLabel1 is stacked above Label6, with
        ' 8-pixel gaps.
        frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
        frmPipedata.Label6.Text = "These spans can be used for vertical guide spacing."
        frmPipedata.LinkLabel1.Visible = True
        frmPipedata.LinkLabel1.Top = frmPipedata.Label6.Top - frmPipedata.LinkLabel1.Height - 8
        frmPipedata.LinkLabel1.Text = "Rack Span parameters"
        frmPipedata.Label7.Text = ActivitySpecLong
        frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
        frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
        frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
    End Sub



End Module
