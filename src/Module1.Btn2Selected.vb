Imports Microsoft.VisualBasic.PowerPacks
Imports System.Text.RegularExpressions.Regex
Imports DrateNor.PipingCommands
Imports System.Math
Imports System.Drawing.Printing
Imports Microsoft.Win32

Partial Module Module1

    ''' <summary>
    ''' ItemSelected and Btn2's tooltip must both be set before this runs. Tooltips are matched as
    ''' whole strings, so a tooltip that matches no branch changes no setting, and only SaveSettings
    ''' and Clicker run.
    ''' </summary>
    Public Sub Btn2Selected()

        Try

            ' The colour is set first, inside the Try, so it changes even when a later step
            ' throws.
            frmPipedata.Btn2.ForeColor = Color.White

            ' The branches are separate If blocks rather than ElseIf, so every tooltip test is
            ' evaluated, but since the tooltip holds one string at most one block fires. Inside a
            ' block, an ItemSelected outside the listed numbers assigns nothing, and the variable
            ' keeps its previous value.
            If frmPipedata.Btn2.ToolTipText = "Valve Class" Then

                If ItemSelected = 1 Then ValveClass = "800#"

                If ItemSelected = 2 Then ValveClass = "1500#"

            End If

            If frmPipedata.Btn2.ToolTipText = "BS Table" Then

                ' Positions 1 to 10 map in order to the letters A, D, E, F, H, J, K, R, S and T.
                ' Letters in between are skipped, so position 3 gives E, not C.
                If ItemSelected = 1 Then Table = "A"

                If ItemSelected = 2 Then Table = "D"

                If ItemSelected = 3 Then Table = "E"

                If ItemSelected = 4 Then Table = "F"

                If ItemSelected = 5 Then Table = "H"

                If ItemSelected = 6 Then Table = "J"

                If ItemSelected = 7 Then Table = "K"

                If ItemSelected = 8 Then Table = "R"

                If ItemSelected = 9 Then Table = "S"

                If ItemSelected = 10 Then Table = "T"

            End If

            If frmPipedata.Btn2.ToolTipText = "PN" Then

                ' Position n gives the nth of twelve PN values stored as text, rising from 2.5 to
                ' 400; for example, position 5 gives 25.
                If ItemSelected = 1 Then DinClass = "2.5"

                If ItemSelected = 2 Then DinClass = "6"

                If ItemSelected = 3 Then DinClass = "10"

                If ItemSelected = 4 Then DinClass = "16"

                If ItemSelected = 5 Then DinClass = "25"

                If ItemSelected = 6 Then DinClass = "40"

                If ItemSelected = 7 Then DinClass = "63"

                If ItemSelected = 8 Then DinClass = "100"

                If ItemSelected = 9 Then DinClass = "160"

                If ItemSelected = 10 Then DinClass = "250"

                If ItemSelected = 11 Then DinClass = "320"

                If ItemSelected = 12 Then DinClass = "400"

            End If

            If frmPipedata.Btn2.ToolTipText = "Material" Then

                If ItemSelected = 1 Then Material = "Carbon Steel"

                If ItemSelected = 2 Then Material = "Stainless Steel"

            End If

            If frmPipedata.Btn2.ToolTipText = "Wall Thickness" Then

                ' Position n picks WThk(n) and appends Inchsign, so the array is read from index 1
                ' and positions 1 to 44 are covered. A position past WThk's upper bound raises an
                ' exception that goes to the handler below.
                If ItemSelected = 1 Then PipeWallThk = WThk(1) + Inchsign
                If ItemSelected = 2 Then PipeWallThk = WThk(2) + Inchsign
                If ItemSelected = 3 Then PipeWallThk = WThk(3) + Inchsign
                If ItemSelected = 4 Then PipeWallThk = WThk(4) + Inchsign
                If ItemSelected = 5 Then PipeWallThk = WThk(5) + Inchsign
                If ItemSelected = 6 Then PipeWallThk = WThk(6) + Inchsign
                If ItemSelected = 7 Then PipeWallThk = WThk(7) + Inchsign
                If ItemSelected = 8 Then PipeWallThk = WThk(8) + Inchsign
                If ItemSelected = 9 Then PipeWallThk = WThk(9) + Inchsign
                If ItemSelected = 10 Then PipeWallThk = WThk(10) + Inchsign
                If ItemSelected = 11 Then PipeWallThk = WThk(11) + Inchsign
                If ItemSelected = 12 Then PipeWallThk = WThk(12) + Inchsign
                If ItemSelected = 13 Then PipeWallThk = WThk(13) + Inchsign
                If ItemSelected = 14 Then PipeWallThk = WThk(14) + Inchsign
                If ItemSelected = 15 Then PipeWallThk = WThk(15) + Inchsign
                If ItemSelected = 16 Then PipeWallThk = WThk(16) + Inchsign
                If ItemSelected = 17 Then PipeWallThk = WThk(17) + Inchsign
                If ItemSelected = 18 Then PipeWallThk = WThk(18) + Inchsign
                If ItemSelected = 19 Then PipeWallThk = WThk(19) + Inchsign
                If ItemSelected = 20 Then PipeWallThk = WThk(20) + Inchsign
                If ItemSelected = 21 Then PipeWallThk = WThk(21) + Inchsign
                If ItemSelected = 22 Then PipeWallThk = WThk(22) + Inchsign
                If ItemSelected = 23 Then PipeWallThk = WThk(23) + Inchsign
                If ItemSelected = 24 Then PipeWallThk = WThk(24) + Inchsign
                If ItemSelected = 25 Then PipeWallThk = WThk(25) + Inchsign
                If ItemSelected = 26 Then PipeWallThk = WThk(26) + Inchsign
                If ItemSelected = 27 Then PipeWallThk = WThk(27) + Inchsign
                If ItemSelected = 28 Then PipeWallThk = WThk(28) + Inchsign
                If ItemSelected = 29 Then PipeWallThk = WThk(29) + Inchsign
                If ItemSelected = 30 Then PipeWallThk = WThk(30) + Inchsign
                If ItemSelected = 31 Then PipeWallThk = WThk(31) + Inchsign
                If ItemSelected = 32 Then PipeWallThk = WThk(32) + Inchsign
                If ItemSelected = 33 Then PipeWallThk = WThk(33) + Inchsign
                If ItemSelected = 34 Then PipeWallThk = WThk(34) + Inchsign
                If ItemSelected = 35 Then PipeWallThk = WThk(35) + Inchsign
                If ItemSelected = 36 Then PipeWallThk = WThk(36) + Inchsign
                If ItemSelected = 37 Then PipeWallThk = WThk(37) + Inchsign
                If ItemSelected = 38 Then PipeWallThk = WThk(38) + Inchsign
                If ItemSelected = 39 Then PipeWallThk = WThk(39) + Inchsign
                If ItemSelected = 40 Then PipeWallThk = WThk(40) + Inchsign
                If ItemSelected = 41 Then PipeWallThk = WThk(41) + Inchsign
                If ItemSelected = 42 Then PipeWallThk = WThk(42) + Inchsign
                If ItemSelected = 43 Then PipeWallThk = WThk(43) + Inchsign
                If ItemSelected = 44 Then PipeWallThk = WThk(44) + Inchsign

                ' For Imperial units, Mid keeps all but the last character of the assembled
                ' string. When Inchsign is a single character, this removes exactly the sign just
                ' appended. For any other Units value the sign stays.
                If Units = "Imperial" Then PipeWallThk = Mid(PipeWallThk, 1, Len(PipeWallThk) - 1)

            End If

            If frmPipedata.Btn2.ToolTipText = "Reduced Size" Then

                ' Copies ReducedSize(n) as it is for positions 1 to 44 and, unlike the wall
                ' thickness branch, adds no suffix.
                If ItemSelected = 1 Then PipeReducedSize = ReducedSize(1)
                If ItemSelected = 2 Then PipeReducedSize = ReducedSize(2)
                If ItemSelected = 3 Then PipeReducedSize = ReducedSize(3)
                If ItemSelected = 4 Then PipeReducedSize = ReducedSize(4)
                If ItemSelected = 5 Then PipeReducedSize = ReducedSize(5)
                If ItemSelected = 6 Then PipeReducedSize = ReducedSize(6)
                If ItemSelected = 7 Then PipeReducedSize = ReducedSize(7)
                If ItemSelected = 8 Then PipeReducedSize = ReducedSize(8)
                If ItemSelected = 9 Then PipeReducedSize = ReducedSize(9)
                If ItemSelected = 10 Then PipeReducedSize = ReducedSize(10)
                If ItemSelected = 11 Then PipeReducedSize = ReducedSize(11)
                If ItemSelected = 12 Then PipeReducedSize = ReducedSize(12)
                If ItemSelected = 13 Then PipeReducedSize = ReducedSize(13)
                If ItemSelected = 14 Then PipeReducedSize = ReducedSize(14)
                If ItemSelected = 15 Then PipeReducedSize = ReducedSize(15)
                If ItemSelected = 16 Then PipeReducedSize = ReducedSize(16)
                If ItemSelected = 17 Then PipeReducedSize = ReducedSize(17)
                If ItemSelected = 18 Then PipeReducedSize = ReducedSize(18)
                If ItemSelected = 19 Then PipeReducedSize = ReducedSize(19)
                If ItemSelected = 20 Then PipeReducedSize = ReducedSize(20)
                If ItemSelected = 21 Then PipeReducedSize = ReducedSize(21)
                If ItemSelected = 22 Then PipeReducedSize = ReducedSize(22)
                If ItemSelected = 23 Then PipeReducedSize = ReducedSize(23)
                If ItemSelected = 24 Then PipeReducedSize = ReducedSize(24)
                If ItemSelected = 25 Then PipeReducedSize = ReducedSize(25)
                If ItemSelected = 26 Then PipeReducedSize = ReducedSize(26)
                If ItemSelected = 27 Then PipeReducedSize = ReducedSize(27)
                If ItemSelected = 28 Then PipeReducedSize = ReducedSize(28)
                If ItemSelected = 29 Then PipeReducedSize = ReducedSize(29)
                If ItemSelected = 30 Then PipeReducedSize = ReducedSize(30)
                If ItemSelected = 31 Then PipeReducedSize = ReducedSize(31)
                If ItemSelected = 32 Then PipeReducedSize = ReducedSize(32)
                If ItemSelected = 33 Then PipeReducedSize = ReducedSize(33)
                If ItemSelected = 34 Then PipeReducedSize = ReducedSize(34)
                If ItemSelected = 35 Then PipeReducedSize = ReducedSize(35)
                If ItemSelected = 36 Then PipeReducedSize = ReducedSize(36)
                If ItemSelected = 37 Then PipeReducedSize = ReducedSize(37)
                If ItemSelected = 38 Then PipeReducedSize = ReducedSize(38)
                If ItemSelected = 39 Then PipeReducedSize = ReducedSize(39)
                If ItemSelected = 40 Then PipeReducedSize = ReducedSize(40)
                If ItemSelected = 41 Then PipeReducedSize = ReducedSize(41)
                If ItemSelected = 42 Then PipeReducedSize = ReducedSize(42)
                If ItemSelected = 43 Then PipeReducedSize = ReducedSize(43)
                If ItemSelected = 44 Then PipeReducedSize = ReducedSize(44)

            End If

            If frmPipedata.Btn2.ToolTipText = "Nominal Weight" Then

                ' The raw position is stored as the index, with no mapping to a value in this
                ' method.
                NominalWeightIndex = ItemSelected

            End If

            If frmPipedata.Btn2.ToolTipText = "Thickness" Then

                ' Writes the same NominalWeightIndex as the Nominal Weight branch, so either
                ' tooltip sets one shared index.
                NominalWeightIndex = ItemSelected

            End If

            If frmPipedata.Btn2.ToolTipText = "Schedule" Then

                ' Eighteen schedule labels in list order, with the s-suffixed, STD, XS and XXS
                ' labels placed between the numeric ones; for example, position 8 gives STD and
                ' position 9 gives 40.
                If ItemSelected = 1 Then Sch = "5s"

                If ItemSelected = 2 Then Sch = "5"

                If ItemSelected = 3 Then Sch = "10s"

                If ItemSelected = 4 Then Sch = "10"

                If ItemSelected = 5 Then Sch = "20"

                If ItemSelected = 6 Then Sch = "30"

                If ItemSelected = 7 Then Sch = "40s"

                If ItemSelected = 8 Then Sch = "STD"

                If ItemSelected = 9 Then Sch = "40"

                If ItemSelected = 10 Then Sch = "60"

                If ItemSelected = 11 Then Sch = "80s"

                If ItemSelected = 12 Then Sch = "XS"

                If ItemSelected = 13 Then Sch = "80"

                If ItemSelected = 14 Then Sch = "100"

                If ItemSelected = 15 Then Sch = "120"

                If ItemSelected = 16 Then Sch = "140"

                If ItemSelected = 17 Then Sch = "160"

                If ItemSelected = 18 Then Sch = "XXS"

                ' SaveSch runs whenever this tooltip matches, even if ItemSelected was outside 1
                ' to 18 and Sch kept its old value.
                SaveSch()

            End If

            If frmPipedata.Btn2.ToolTipText = "Rating" Then

                If ItemSelected = 1 Then Rating = "2000#"

                If ItemSelected = 2 Then Rating = "3000#"

                If ItemSelected = 3 Then Rating = "6000#"

                If ItemSelected = 4 Then Rating = "9000#"

            End If

            If frmPipedata.Btn2.ToolTipText = "Pipe 2 Size" Then

                ' The list starts at LowerLimit, so position 1 is LowerLimit itself. With
                ' LowerLimit 3 and ItemSelected 4, SmallSize becomes 3 + 4 - 1 = 6.
                SmallSize = LowerLimit + ItemSelected - 1

            End If

            If frmPipedata.Btn2.ToolTipText = "API Rating" Then

                ' Maps positions 1 to 6 to the same number; any other position leaves
                ' APIRatingIndex unchanged.
                If ItemSelected = 1 Then APIRatingIndex = 1
                If ItemSelected = 2 Then APIRatingIndex = 2
                If ItemSelected = 3 Then APIRatingIndex = 3
                If ItemSelected = 4 Then APIRatingIndex = 4
                If ItemSelected = 5 Then APIRatingIndex = 5
                If ItemSelected = 6 Then APIRatingIndex = 6

            End If

            If frmPipedata.Btn2.ToolTipText = "ASME Class" Then

                ' Seven classes in rising order, so position 4 gives 600#.
                If ItemSelected = 1 Then ASMEClass = "150#"

                If ItemSelected = 2 Then ASMEClass = "300#"

                If ItemSelected = 3 Then ASMEClass = "400#"

                If ItemSelected = 4 Then ASMEClass = "600#"

                If ItemSelected = 5 Then ASMEClass = "900#"

                If ItemSelected = 6 Then ASMEClass = "1500#"

                If ItemSelected = 7 Then ASMEClass = "2500#"

                ' DesigBtns is called after the save, so it runs with the newly chosen ASMEClass
                ' already set.
                SaveASMEClass()

                DesigBtns()

                A = A

            End If

            If frmPipedata.Btn2.ToolTipText = "Small Size" Then

                ' Same offset rule as the Pipe 2 Size branch, and written to the same SmallSize
                ' variable.
                SmallSize = LowerLimit + ItemSelected - 1

            End If

            If frmPipedata.Btn2.ToolTipText = "Branch Size" Then

                ' Branch Size is a third tooltip that sets SmallSize with the LowerLimit offset,
                ' so all three size tooltips share one result variable.
                SmallSize = LowerLimit + ItemSelected - 1

            End If

            If frmPipedata.Btn2.ToolTipText = "Pipe 1 Insulation Thickness" Then

                ' Maps positions 1 to 9 to the same number; any other position leaves InsThkIndex
                ' unchanged.
                If ItemSelected = 1 Then InsThkIndex = 1
                If ItemSelected = 2 Then InsThkIndex = 2
                If ItemSelected = 3 Then InsThkIndex = 3
                If ItemSelected = 4 Then InsThkIndex = 4
                If ItemSelected = 5 Then InsThkIndex = 5
                If ItemSelected = 6 Then InsThkIndex = 6
                If ItemSelected = 7 Then InsThkIndex = 7
                If ItemSelected = 8 Then InsThkIndex = 8
                If ItemSelected = 9 Then InsThkIndex = 9

            End If

            ' Sets the same ASMEClass variable with the same seven values as the ASME Class
            ' branch, but calls neither SaveASMEClass nor DesigBtns; only the SaveSettings call
            ' below follows.
            If frmPipedata.Btn2.ToolTipText = "Pipe 1 ASME Class" Then

                If ItemSelected = 1 Then ASMEClass = "150#"

                If ItemSelected = 2 Then ASMEClass = "300#"

                If ItemSelected = 3 Then ASMEClass = "400#"

                If ItemSelected = 4 Then ASMEClass = "600#"

                If ItemSelected = 5 Then ASMEClass = "900#"

                If ItemSelected = 6 Then ASMEClass = "1500#"

                If ItemSelected = 7 Then ASMEClass = "2500#"

            End If

            ' Runs after every branch and also when no tooltip matched. An exception here or in
            ' Clicker still reaches the Catch.
            SaveSettings()

            Clicker()

            Exit Sub

        Catch

            ' The Catch has no filter, so every exception type ends up here. ActiveTab is copied
            ' into ActiveSub before ErrorCatch is called.
            ActiveSub = ActiveTab

            ErrorCatch()

        End Try

    End Sub

End Module
