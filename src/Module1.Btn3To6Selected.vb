' Turns a numbered pick from a list (ItemSelected, counted from 1) into a stored pipe setting. The
' setting to change is chosen by the ToolTipText of whichever of Btn3 to Btn6 on frmPipedata was
' used. Each handler paints its button white, runs the branch whose tooltip text matches, then
' calls SaveSettings and Clicker. Any exception instead sets ActiveSub from ActiveTab and calls
' ErrorCatch, skipping both calls. The handlers share module-level state: the chosen values,
' ItemSelected and LowerLimit. Gpas1_CalcSpacing separately adds half of each pipe's table value
' to a gap and leaves the result in Ans3.
Partial Module Module1

    ''' <summary>
    ''' Handles a pick made through Btn3. The tooltip tests are separate Ifs, not ElseIf, but a
    ''' button has one tooltip text, so at most one branch runs. A pick number with no matching If
    ''' leaves that setting unchanged: ItemSelected 3 under Actuator keeps the old Actuator.
    ''' </summary>
    Sub Btn3Selected()
        Try
            frmPipedata.Btn3.ForeColor = Color.White
            ' Actuator is written through its own SaveActuator call, as well as through the
            ' SaveSettings call at the end. Pick 1 gives Lever and pick 2 gives Handwheel.
            If frmPipedata.Btn3.ToolTipText = "Actuator" Then
                If ItemSelected = 1 Then
                    Actuator = "Lever"
                End If
                If ItemSelected = 2 Then
                    Actuator = "Handwheel"
                End If
                SaveActuator()
            End If
            If frmPipedata.Btn3.ToolTipText = "Material" Then
                If ItemSelected = 1 Then
                    Material = "Carbon Steel"
                End If
                If ItemSelected = 2 Then
                    Material = "Stainless Steel"
                End If
            End If
            ' Picks 1 to 7 walk the class list in order, so pick 4 gives 600#. Btn4Selected and
            ' Btn5Selected repeat the same table for ASMEClass2.
            If frmPipedata.Btn3.ToolTipText = "ASME Class" Then
                If ItemSelected = 1 Then
                    ASMEClass = "150#"
                End If
                If ItemSelected = 2 Then
                    ASMEClass = "300#"
                End If
                If ItemSelected = 3 Then
                    ASMEClass = "400#"
                End If
                If ItemSelected = 4 Then
                    ASMEClass = "600#"
                End If
                If ItemSelected = 5 Then
                    ASMEClass = "900#"
                End If
                If ItemSelected = 6 Then
                    ASMEClass = "1500#"
                End If
                If ItemSelected = 7 Then
                    ASMEClass = "2500#"
                End If
            End If
            ' A button with empty tooltip text is read as the gap selection. Picks 1 to 8 give
            ' SafeGap strings from 25 to 200, so pick 6 gives 100.
            If frmPipedata.Btn3.ToolTipText = "" Then
                If ItemSelected = 1 Then
                    SafeGap = "25"
                End If
                If ItemSelected = 2 Then
                    SafeGap = "40"
                End If
                If ItemSelected = 3 Then
                    SafeGap = "50"
                End If
                If ItemSelected = 4 Then
                    SafeGap = "65"
                End If
                If ItemSelected = 5 Then
                    SafeGap = "75"
                End If
                If ItemSelected = 6 Then
                    SafeGap = "100"
                End If
                If ItemSelected = 7 Then
                    SafeGap = "150"
                End If
                If ItemSelected = 8 Then
                    SafeGap = "200"
                End If
            End If
            ' Pipe 2 sizes are offered as a run that starts at LowerLimit, so the pick becomes a
            ' size index by offset. LowerLimit 5 and pick 3 give 5 + 3 - 1 = 7, and pick 1 always
            ' gives LowerLimit itself.
            If frmPipedata.Btn3.ToolTipText = "Pipe 2 Size" Then
                SmallSize = ((LowerLimit + ItemSelected) - 1)
            End If
            ' The face choice is copied into Active_Face as well as Face and is saved at once
            ' through SaveFace. Btn4Selected sets Face alone.
            If frmPipedata.Btn3.ToolTipText = "Face Type" Then
                If ItemSelected = 1 Then
                    Face = "RF"
                End If
                If ItemSelected = 2 Then
                    Face = "RTJ"
                End If
                Active_Face = Face
                SaveFace()
            End If
            ' Insulation picks 1 to 9 are stored as the same number in InsThkIndex. A pick of 0,
            ' or one above 9, leaves the previous index in place.
            If frmPipedata.Btn3.ToolTipText = "Pipe 1 Insulation Thickness" Then
                If ItemSelected = 1 Then
                    InsThkIndex = 1
                End If
                If ItemSelected = 2 Then
                    InsThkIndex = 2
                End If
                If ItemSelected = 3 Then
                    InsThkIndex = 3
                End If
                If ItemSelected = 4 Then
                    InsThkIndex = 4
                End If
                If ItemSelected = 5 Then
                    InsThkIndex = 5
                End If
                If ItemSelected = 6 Then
                    InsThkIndex = 6
                End If
                If ItemSelected = 7 Then
                    InsThkIndex = 7
                End If
                If ItemSelected = 8 Then
                    InsThkIndex = 8
                End If
                If ItemSelected = 9 Then
                    InsThkIndex = 9
                End If
            End If
            ' Eighteen schedule labels follow list order: pick 8 gives STD and pick 18 gives XXS.
            ' Btn4Selected holds the same table.
            If frmPipedata.Btn3.ToolTipText = "Schedule" Then
                If ItemSelected = 1 Then
                    Sch = "5s"
                End If
                If ItemSelected = 2 Then
                    Sch = "5"
                End If
                If ItemSelected = 3 Then
                    Sch = "10s"
                End If
                If ItemSelected = 4 Then
                    Sch = "10"
                End If
                If ItemSelected = 5 Then
                    Sch = "20"
                End If
                If ItemSelected = 6 Then
                    Sch = "30"
                End If
                If ItemSelected = 7 Then
                    Sch = "40s"
                End If
                If ItemSelected = 8 Then
                    Sch = "STD"
                End If
                If ItemSelected = 9 Then
                    Sch = "40"
                End If
                If ItemSelected = 10 Then
                    Sch = "60"
                End If
                If ItemSelected = 11 Then
                    Sch = "80s"
                End If
                If ItemSelected = 12 Then
                    Sch = "XS"
                End If
                If ItemSelected = 13 Then
                    Sch = "80"
                End If
                If ItemSelected = 14 Then
                    Sch = "100"
                End If
                If ItemSelected = 15 Then
                    Sch = "120"
                End If
                If ItemSelected = 16 Then
                    Sch = "140"
                End If
                If ItemSelected = 17 Then
                    Sch = "160"
                End If
                If ItemSelected = 18 Then
                    Sch = "XXS"
                End If
            End If
            ' Four ratings map to picks 1 to 4, so pick 3 gives 6000#.
            If frmPipedata.Btn3.ToolTipText = "Rating" Then
                If ItemSelected = 1 Then
                    Rating = "2000#"
                End If
                If ItemSelected = 2 Then
                    Rating = "3000#"
                End If
                If ItemSelected = 3 Then
                    Rating = "6000#"
                End If
                If ItemSelected = 4 Then
                    Rating = "9000#"
                End If
            End If
            ' This is reached only when no branch threw. It runs for every tooltip, including one
            ' that matched nothing, so SaveSettings and Clicker also run when the pick changed no
            ' value.
            SaveSettings()
            Clicker()
        Catch
            ' The bare Catch takes every exception type, whether it comes from the branches or
            ' from SaveSettings and Clicker. It hands over to ErrorCatch without rethrowing, so
            ' the caller never sees the failure.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Handles a pick made through Btn4. It uses the same pick-number tables and the same save,
    ''' Clicker and error path as Btn3Selected, but answers to other tooltips, such as Full or Empty
    ''' and the second pipe's ASME class.
    ''' </summary>
    Sub Btn4Selected()
        Try
            frmPipedata.Btn4.ForeColor = Color.White
            If frmPipedata.Btn4.ToolTipText = "Face Type" Then
                If ItemSelected = 1 Then
                    Face = "RF"
                End If
                If ItemSelected = 2 Then
                    Face = "RTJ"
                End If
            End If
            ' Pick 1 sets Full and pick 2 sets Empty. Any other pick keeps the old FullorEmpty
            ' text.
            If frmPipedata.Btn4.ToolTipText = "Full or Empty" Then
                If ItemSelected = 1 Then
                    FullorEmpty = "Full"
                End If
                If ItemSelected = 2 Then
                    FullorEmpty = "Empty"
                End If
            End If
            If frmPipedata.Btn4.ToolTipText = "Pipe 2 ASME Class" Then
                If ItemSelected = 1 Then
                    ASMEClass2 = "150#"
                End If
                If ItemSelected = 2 Then
                    ASMEClass2 = "300#"
                End If
                If ItemSelected = 3 Then
                    ASMEClass2 = "400#"
                End If
                If ItemSelected = 4 Then
                    ASMEClass2 = "600#"
                End If
                If ItemSelected = 5 Then
                    ASMEClass2 = "900#"
                End If
                If ItemSelected = 6 Then
                    ASMEClass2 = "1500#"
                End If
                If ItemSelected = 7 Then
                    ASMEClass2 = "2500#"
                End If
            End If
            ' The same LowerLimit offset as in Btn3Selected applies here: LowerLimit 2 and pick 1
            ' give SmallSize 2.
            If frmPipedata.Btn4.ToolTipText = "Pipe 2 Size" Then
                SmallSize = ((LowerLimit + ItemSelected) - 1)
            End If

            If frmPipedata.Btn4.ToolTipText = "Schedule" Then
                If ItemSelected = 1 Then
                    Sch = "5s"
                End If
                If ItemSelected = 2 Then
                    Sch = "5"
                End If
                If ItemSelected = 3 Then
                    Sch = "10s"
                End If
                If ItemSelected = 4 Then
                    Sch = "10"
                End If
                If ItemSelected = 5 Then
                    Sch = "20"
                End If
                If ItemSelected = 6 Then
                    Sch = "30"
                End If
                If ItemSelected = 7 Then
                    Sch = "40s"
                End If
                If ItemSelected = 8 Then
                    Sch = "STD"
                End If
                If ItemSelected = 9 Then
                    Sch = "40"
                End If
                If ItemSelected = 10 Then
                    Sch = "60"
                End If
                If ItemSelected = 11 Then
                    Sch = "80s"
                End If
                If ItemSelected = 12 Then
                    Sch = "XS"
                End If
                If ItemSelected = 13 Then
                    Sch = "80"
                End If
                If ItemSelected = 14 Then
                    Sch = "100"
                End If
                If ItemSelected = 15 Then
                    Sch = "120"
                End If
                If ItemSelected = 16 Then
                    Sch = "140"
                End If
                If ItemSelected = 17 Then
                    Sch = "160"
                End If
                If ItemSelected = 18 Then
                    Sch = "XXS"
                End If
                ' SaveSch runs inside the Schedule branch. It fires even when the pick matched
                ' none of the 18 entries and Sch kept its old value.
                SaveSch()
            End If
            ' Second-pipe insulation goes to InsThk2Index, which is kept apart from InsThkIndex
            ' and uses the same 1-to-9 identity mapping.
            If frmPipedata.Btn4.ToolTipText = "Pipe 2 Insulation Thickness" Then
                If ItemSelected = 1 Then
                    InsThk2Index = 1
                End If
                If ItemSelected = 2 Then
                    InsThk2Index = 2
                End If
                If ItemSelected = 3 Then
                    InsThk2Index = 3
                End If
                If ItemSelected = 4 Then
                    InsThk2Index = 4
                End If
                If ItemSelected = 5 Then
                    InsThk2Index = 5
                End If
                If ItemSelected = 6 Then
                    InsThk2Index = 6
                End If
                If ItemSelected = 7 Then
                    InsThk2Index = 7
                End If
                If ItemSelected = 8 Then
                    InsThk2Index = 8
                End If
                If ItemSelected = 9 Then
                    InsThk2Index = 9
                End If
            End If
            SaveSettings()
            Clicker()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Handles a pick made through Btn5. It sets the insulation index, the second-pipe ASME class,
    ''' or the gap when the tooltip is empty, then runs the shared save and Clicker steps.
    ''' </summary>
    Sub Btn5Selected()
        Try
            frmPipedata.Btn5.ForeColor = Color.White
            ' The tooltip here names no pipe number, but the pick lands in the same InsThkIndex
            ' that Btn3's Pipe 1 Insulation Thickness branch sets.
            If frmPipedata.Btn5.ToolTipText = "Insulation Thickness" Then
                If ItemSelected = 1 Then
                    InsThkIndex = 1
                End If
                If ItemSelected = 2 Then
                    InsThkIndex = 2
                End If
                If ItemSelected = 3 Then
                    InsThkIndex = 3
                End If
                If ItemSelected = 4 Then
                    InsThkIndex = 4
                End If
                If ItemSelected = 5 Then
                    InsThkIndex = 5
                End If
                If ItemSelected = 6 Then
                    InsThkIndex = 6
                End If
                If ItemSelected = 7 Then
                    InsThkIndex = 7
                End If
                If ItemSelected = 8 Then
                    InsThkIndex = 8
                End If
                If ItemSelected = 9 Then
                    InsThkIndex = 9
                End If
            End If
            If frmPipedata.Btn5.ToolTipText = "Pipe 2 ASME Class" Then
                If ItemSelected = 1 Then
                    ASMEClass2 = "150#"
                End If
                If ItemSelected = 2 Then
                    ASMEClass2 = "300#"
                End If
                If ItemSelected = 3 Then
                    ASMEClass2 = "400#"
                End If
                If ItemSelected = 4 Then
                    ASMEClass2 = "600#"
                End If
                If ItemSelected = 5 Then
                    ASMEClass2 = "900#"
                End If
                If ItemSelected = 6 Then
                    ASMEClass2 = "1500#"
                End If
                If ItemSelected = 7 Then
                    ASMEClass2 = "2500#"
                End If
            End If
            ' An empty tooltip again means the gap list, so pick 2 gives SafeGap 40.
            If frmPipedata.Btn5.ToolTipText = "" Then
                If ItemSelected = 1 Then
                    SafeGap = "25"
                End If
                If ItemSelected = 2 Then
                    SafeGap = "40"
                End If
                If ItemSelected = 3 Then
                    SafeGap = "50"
                End If
                If ItemSelected = 4 Then
                    SafeGap = "65"
                End If
                If ItemSelected = 5 Then
                    SafeGap = "75"
                End If
                If ItemSelected = 6 Then
                    SafeGap = "100"
                End If
                If ItemSelected = 7 Then
                    SafeGap = "150"
                End If
                If ItemSelected = 8 Then
                    SafeGap = "200"
                End If
            End If
            SaveSettings()
            Clicker()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Handles a pick made through Btn6, which answers only to the second-pipe insulation tooltip.
    ''' With any other tooltip it still calls SaveSettings and Clicker.
    ''' </summary>
    Sub Btn6Selected()
        Try
            frmPipedata.Btn6.ForeColor = Color.White
            If frmPipedata.Btn6.ToolTipText = "Pipe 2 Insulation Thickness" Then
                If ItemSelected = 1 Then
                    InsThk2Index = 1
                End If
                If ItemSelected = 2 Then
                    InsThk2Index = 2
                End If
                If ItemSelected = 3 Then
                    InsThk2Index = 3
                End If
                If ItemSelected = 4 Then
                    InsThk2Index = 4
                End If
                If ItemSelected = 5 Then
                    InsThk2Index = 5
                End If
                If ItemSelected = 6 Then
                    InsThk2Index = 6
                End If
                If ItemSelected = 7 Then
                    InsThk2Index = 7
                End If
                If ItemSelected = 8 Then
                    InsThk2Index = 8
                End If
                If ItemSelected = 9 Then
                    InsThk2Index = 9
                End If
            End If
            SaveSettings()
            Clicker()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' The spacing is both pipes' halved table values plus a gap, passed through FormatDim and
    ''' stored in Ans3. MainSize, SmallSize and GapIndex are used directly as indexes into ActiveDba
    ''' and Gap, so they need values before this runs. Any failure in the steps goes to ErrorCatch.
    ''' </summary>
    Sub Gpas1_CalcSpacing()
        Try
            ' Val reads the leading number of the table entry and gives 0 when the text does not
            ' start with one, so a blank entry yields radius 0 rather than an error. Halving
            ' column 3 turns 168.3 into 84.15.
            Pipe1_Radius = Val(ActiveDba(1, MainSize, 3)) / 2
            ' SmallSize comes from the Pipe 2 Size picks as LowerLimit + pick - 1, and it indexes
            ' the same first table dimension that MainSize does.
            Pipe2_Radius = Val(ActiveDba(1, SmallSize, 3)) / 2
            ' Column 2 of the Gap row chosen by GapIndex supplies the gap added between the two
            ' pipe values.
            AnyInt = Gap(GapIndex, 2)
            ' Str writes a period as the decimal mark whatever the culture, and it puts a leading
            ' space before non-negative values. Radii 84.15 and 57.15 with a gap of 50 give a sum
            ' of 191.3, written with that space.
            TempString = Str(Pipe1_Radius + AnyInt + Pipe2_Radius)
            ' FormatDim works on TempString itself, so TempString must hold the raw sum before the
            ' call and is read back after it.
            FormatDim()
            ' Ans3 takes the formatted text in every unit system, and the Metric branch below then
            ' replaces it.
            Ans3 = TempString
            If Units = "Metric" Then
                ' Metric spacing is shown as whole numbers. Math.Round with 0 digits rounds halves
                ' to even, so 190.5 becomes 190 and 191.5 becomes 192. CDbl reads TempString in
                ' the current culture, the one FormatDim wrote it in.
                Ans3 = Math.Round(CDbl(TempString), 0)
            End If
        Catch
            ' This catches failures from the table lookups, the conversions and FormatDim alike,
            ' so Ans3 can keep an earlier value when the calculation stops partway.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
