''' <summary>
''' Reflects the current pipe-data selections onto the second dropdown of frmPipedata through the
''' single routine PaintBtn2. It first copies five button widths onto their status-strip labels,
''' then shows every Btn2_ item that carries text. It then reads Btn2's tooltip text to learn which
''' list is loaded and ticks the item that matches one shared value: ValveClass, Table, Sch,
''' DinClass, Material, InsThkIndex, APIRatingIndex, ASMEClass, Rating, PipeWallThk with Inchsign,
''' or SmallSize with LowerLimit. Those values are only read here, so the ticks follow a changed
''' value only after this routine runs again. Any exception in the Try block is caught and handed to
''' ErrorCatch after ActiveSub is set.
''' </summary>
Module Module1

    ''' <summary>
    ''' Refreshes the second dropdown from the current globals. It only ever sets Visible and
    ''' Checked to True and never hides or unticks an item. Any item left visible or ticked from an
    ''' earlier list stays that way, so any clearing has to happen before this is called.
    ''' </summary>
    Public Sub PaintBtn2()
        ' Any exception ends the routine at the failing step. Labels already resized and items
        ' already shown or ticked stay as they are, and every later step is skipped.
        Try

            ' Widths are copied on every call, so each status label matches the current width of
            ' the button with the same number, 1 to 5, even if that width changed since the last
            ' call.
            frmPipedata.StatusStrip_Btn1_Label.Width = frmPipedata.Btn1.Width
            ' These width copies come before any item is touched, so the status strip follows a
            ' changed button width even when the tooltip matches none of the lists tested below
            ' and nothing gets ticked.
            frmPipedata.StatusStrip_Btn2_Label.Width = frmPipedata.Btn2.Width
            ' Example: if Btn3 is 120 wide on this call, StatusStrip_Btn3_Label becomes 120 wide,
            ' whatever width it had before.
            frmPipedata.StatusStrip_Btn3_Label.Width = frmPipedata.Btn3.Width
            frmPipedata.StatusStrip_Btn4_Label.Width = frmPipedata.Btn4.Width
            ' Btn5 is the last pair copied, so only these five label-and-button pairs are kept in
            ' step by this routine.
            frmPipedata.StatusStrip_Btn5_Label.Width = frmPipedata.Btn5.Width

            ' Items with empty text keep whatever Visible state they already had. Under VB string
            ' comparison a Nothing text also counts as empty here. The same test repeats for every
            ' slot, Btn2_1 to Btn2_44.
            If frmPipedata.Btn2_1.Text <> "" Then
                ' Btn2_1 is the item ticked by the first value of most lists below, such as "800#"
                ' for Valve Class or "A" for BS Table. A tick set on it later lands on an item
                ' that stays hidden unless this test or an earlier call made it visible.
                frmPipedata.Btn2_1.Visible = True
            End If

            ' Each slot is tested on its own, so a gap does not stop the pass. With texts "x", ""
            ' and "y" in slots 1 to 3, slots 1 and 3 are shown and slot 2 keeps its earlier
            ' Visible state.
            If frmPipedata.Btn2_2.Text <> "" Then
                frmPipedata.Btn2_2.Visible = True
            End If

            If frmPipedata.Btn2_3.Text <> "" Then
                frmPipedata.Btn2_3.Visible = True
            End If

            ' Slot 4 is the highest position the Rating list can tick ("9000#"). Slots beyond it
            ' are still shown when they carry text, but they are never ticked in Rating mode.
            If frmPipedata.Btn2_4.Text <> "" Then
                frmPipedata.Btn2_4.Visible = True
            End If

            If frmPipedata.Btn2_5.Text <> "" Then
                frmPipedata.Btn2_5.Visible = True
            End If

            ' Slot 6 is the last position the API Rating list can tick. An APIRatingIndex of 7
            ' would need a Btn2_7 test in that branch.
            If frmPipedata.Btn2_6.Text <> "" Then
                frmPipedata.Btn2_6.Visible = True
            End If

            ' Slot 7 is the last position the two ASME Class lists can tick ("2500#").
            If frmPipedata.Btn2_7.Text <> "" Then
                frmPipedata.Btn2_7.Visible = True
            End If

            If frmPipedata.Btn2_8.Text <> "" Then
                frmPipedata.Btn2_8.Visible = True
            End If

            ' Slot 9 is the highest position Pipe 1 Insulation Thickness reaches through
            ' InsThkIndex 9.
            If frmPipedata.Btn2_9.Text <> "" Then
                frmPipedata.Btn2_9.Visible = True
            End If

            ' Slot 10 is the last position BS Table can tick, for Table "T".
            If frmPipedata.Btn2_10.Text <> "" Then
                frmPipedata.Btn2_10.Visible = True
            End If

            If frmPipedata.Btn2_11.Text <> "" Then
                frmPipedata.Btn2_11.Visible = True
            End If

            ' Slot 12 is the last position PN can tick, for DinClass "400".
            If frmPipedata.Btn2_12.Text <> "" Then
                frmPipedata.Btn2_12.Visible = True
            End If

            If frmPipedata.Btn2_13.Text <> "" Then
                frmPipedata.Btn2_13.Visible = True
            End If

            If frmPipedata.Btn2_14.Text <> "" Then
                frmPipedata.Btn2_14.Visible = True
            End If

            If frmPipedata.Btn2_15.Text <> "" Then
                frmPipedata.Btn2_15.Visible = True
            End If

            If frmPipedata.Btn2_16.Text <> "" Then
                frmPipedata.Btn2_16.Visible = True
            End If

            If frmPipedata.Btn2_17.Text <> "" Then
                frmPipedata.Btn2_17.Visible = True
            End If

            ' Slot 18 is the last position Schedule can tick, for Sch "XXS". Slots 19 upward are
            ' reached only by the size mapping or the wall-thickness text match.
            If frmPipedata.Btn2_18.Text <> "" Then
                frmPipedata.Btn2_18.Visible = True
            End If

            If frmPipedata.Btn2_19.Text <> "" Then
                frmPipedata.Btn2_19.Visible = True
            End If

            If frmPipedata.Btn2_20.Text <> "" Then
                frmPipedata.Btn2_20.Visible = True
            End If

            If frmPipedata.Btn2_21.Text <> "" Then
                frmPipedata.Btn2_21.Visible = True
            End If

            If frmPipedata.Btn2_22.Text <> "" Then
                frmPipedata.Btn2_22.Visible = True
            End If

            If frmPipedata.Btn2_23.Text <> "" Then
                frmPipedata.Btn2_23.Visible = True
            End If

            If frmPipedata.Btn2_24.Text <> "" Then
                frmPipedata.Btn2_24.Visible = True
            End If

            If frmPipedata.Btn2_25.Text <> "" Then
                frmPipedata.Btn2_25.Visible = True
            End If

            If frmPipedata.Btn2_26.Text <> "" Then
                frmPipedata.Btn2_26.Visible = True
            End If

            If frmPipedata.Btn2_27.Text <> "" Then
                frmPipedata.Btn2_27.Visible = True
            End If

            If frmPipedata.Btn2_28.Text <> "" Then
                frmPipedata.Btn2_28.Visible = True
            End If

            If frmPipedata.Btn2_29.Text <> "" Then
                frmPipedata.Btn2_29.Visible = True
            End If

            If frmPipedata.Btn2_30.Text <> "" Then
                frmPipedata.Btn2_30.Visible = True
            End If

            If frmPipedata.Btn2_31.Text <> "" Then
                frmPipedata.Btn2_31.Visible = True
            End If

            If frmPipedata.Btn2_32.Text <> "" Then
                frmPipedata.Btn2_32.Visible = True
            End If

            If frmPipedata.Btn2_33.Text <> "" Then
                frmPipedata.Btn2_33.Visible = True
            End If

            If frmPipedata.Btn2_34.Text <> "" Then
                frmPipedata.Btn2_34.Visible = True
            End If

            If frmPipedata.Btn2_35.Text <> "" Then
                frmPipedata.Btn2_35.Visible = True
            End If

            If frmPipedata.Btn2_36.Text <> "" Then
                frmPipedata.Btn2_36.Visible = True
            End If

            If frmPipedata.Btn2_37.Text <> "" Then
                frmPipedata.Btn2_37.Visible = True
            End If

            If frmPipedata.Btn2_38.Text <> "" Then
                frmPipedata.Btn2_38.Visible = True
            End If

            If frmPipedata.Btn2_39.Text <> "" Then
                frmPipedata.Btn2_39.Visible = True
            End If

            ' Slot 40 is the highest position the size mapping tests. Slots 41 to 44 are shown
            ' here when they carry text, yet only the Wall Thickness text match can tick them.
            If frmPipedata.Btn2_40.Text <> "" Then
                frmPipedata.Btn2_40.Visible = True
            End If

            If frmPipedata.Btn2_41.Text <> "" Then
                frmPipedata.Btn2_41.Visible = True
            End If

            If frmPipedata.Btn2_42.Text <> "" Then
                frmPipedata.Btn2_42.Visible = True
            End If

            If frmPipedata.Btn2_43.Text <> "" Then
                frmPipedata.Btn2_43.Visible = True
            End If

            ' Btn2_44 is the last slot, so no list can show or tick a 45th value through this
            ' routine.
            If frmPipedata.Btn2_44.Text <> "" Then
                frmPipedata.Btn2_44.Visible = True
            End If

            ' The tooltip text tells which list the dropdown currently holds and must equal one of
            ' these literals exactly. A tooltip not tested here leaves every item unticked by this
            ' routine. The tooltip holds one value at a time, so at most one of these branches
            ' ticks anything per call. Each list keeps its own positions: ValveClass "1500#" is
            ' position 2 here, while ASMEClass "1500#" is position 6 further down.
            If frmPipedata.Btn2.ToolTipText = "Valve Class" Then
                ' The "#" is part of the compared text, so a ValveClass of "800" without it
                ' matches neither test and leaves both items unticked.
                If ValveClass = "800#" Then
                    frmPipedata.Btn2_1.Checked = True
                End If

                ' Only two valve classes have positions. For example, a ValveClass of "600#"
                ' matches neither test and ticks nothing in this list.
                If ValveClass = "1500#" Then
                    frmPipedata.Btn2_2.Checked = True
                End If

            End If

            ' Table letters take positions in the order listed: A at 1, D at 2 and so on up to T
            ' at 10. Letters that are skipped, such as B or C, have no item, and any other value
            ' ticks nothing.
            If frmPipedata.Btn2.ToolTipText = "BS Table" Then
                ' Each letter is tested with its own If rather than ElseIf, so every comparison in
                ' the branch runs even after a match. Table holds one value, so at most one of
                ' them ticks.
                If Table = "A" Then
                    frmPipedata.Btn2_1.Checked = True
                End If

                If Table = "D" Then
                    frmPipedata.Btn2_2.Checked = True
                End If

                If Table = "E" Then
                    frmPipedata.Btn2_3.Checked = True
                End If

                If Table = "F" Then
                    frmPipedata.Btn2_4.Checked = True
                End If

                ' Example: a Table of "H" fails the A, D, E and F tests, matches here and ticks
                ' Btn2_5. The J to T tests that follow still run but match nothing.
                If Table = "H" Then
                    frmPipedata.Btn2_5.Checked = True
                End If

                If Table = "J" Then
                    frmPipedata.Btn2_6.Checked = True
                End If

                If Table = "K" Then
                    frmPipedata.Btn2_7.Checked = True
                End If

                ' "R" follows "K" directly. A letter between them, such as "M", has no position
                ' and ticks nothing.
                If Table = "R" Then
                    frmPipedata.Btn2_8.Checked = True
                End If

                If Table = "S" Then
                    frmPipedata.Btn2_9.Checked = True
                End If

                If Table = "T" Then
                    frmPipedata.Btn2_10.Checked = True
                End If

            End If

            ' Schedules are compared as exact strings, so "40", "40s" and "STD" are separate items
            ' at positions 9, 7 and 8. These positions must follow the order in which the schedule
            ' items were filled, and inserting an item into that list shifts every later position.
            ' A value not listed here ticks nothing.
            If frmPipedata.Btn2.ToolTipText = "Schedule" Then
                ' The order here runs by schedule with the "s" forms first in each group. For
                ' example, "80s" ticks Btn2_11, "XS" ticks Btn2_12 and "80" ticks Btn2_13.
                If Sch = "5s" Then
                    frmPipedata.Btn2_1.Checked = True
                End If

                If Sch = "5" Then
                    frmPipedata.Btn2_2.Checked = True
                End If

                If Sch = "10s" Then
                    frmPipedata.Btn2_3.Checked = True
                End If

                If Sch = "10" Then
                    frmPipedata.Btn2_4.Checked = True
                End If

                If Sch = "20" Then
                    frmPipedata.Btn2_5.Checked = True
                End If

                If Sch = "30" Then
                    frmPipedata.Btn2_6.Checked = True
                End If

                If Sch = "40s" Then
                    frmPipedata.Btn2_7.Checked = True
                End If

                ' "STD" sits between "40s" and "40", so the item at position 8 must be the one
                ' labelled for STD when the list is filled.
                If Sch = "STD" Then
                    frmPipedata.Btn2_8.Checked = True
                End If

                If Sch = "40" Then
                    frmPipedata.Btn2_9.Checked = True
                End If

                If Sch = "60" Then
                    frmPipedata.Btn2_10.Checked = True
                End If

                If Sch = "80s" Then
                    frmPipedata.Btn2_11.Checked = True
                End If

                If Sch = "XS" Then
                    frmPipedata.Btn2_12.Checked = True
                End If

                ' Example: an Sch of "80" skips the "80s" and "XS" tests and ticks Btn2_13. Any
                ' spacing difference, such as "80 ", matches no test.
                If Sch = "80" Then
                    frmPipedata.Btn2_13.Checked = True
                End If

                If Sch = "100" Then
                    frmPipedata.Btn2_14.Checked = True
                End If

                If Sch = "120" Then
                    frmPipedata.Btn2_15.Checked = True
                End If

                If Sch = "140" Then
                    frmPipedata.Btn2_16.Checked = True
                End If

                If Sch = "160" Then
                    frmPipedata.Btn2_17.Checked = True
                End If

                ' "XXS" is the last schedule value tested. Any schedule string not listed in this
                ' branch, however close, leaves every item unticked.
                If Sch = "XXS" Then
                    frmPipedata.Btn2_18.Checked = True
                End If

            End If

            ' DinClass is compared as text, not as a number. PN 2.5 matches only the string "2.5",
            ' so "2,5" or "2.50" ticks nothing.
            If frmPipedata.Btn2.ToolTipText = "PN" Then
                ' Example: a DinClass of "25" ticks Btn2_5, while "025" or "25.0" is different
                ' text and ticks nothing.
                If DinClass = "2.5" Then
                    frmPipedata.Btn2_1.Checked = True
                End If

                If DinClass = "6" Then
                    frmPipedata.Btn2_2.Checked = True
                End If

                If DinClass = "10" Then
                    frmPipedata.Btn2_3.Checked = True
                End If

                If DinClass = "16" Then
                    frmPipedata.Btn2_4.Checked = True
                End If

                If DinClass = "25" Then
                    frmPipedata.Btn2_5.Checked = True
                End If

                If DinClass = "40" Then
                    frmPipedata.Btn2_6.Checked = True
                End If

                If DinClass = "63" Then
                    frmPipedata.Btn2_7.Checked = True
                End If

                If DinClass = "100" Then
                    frmPipedata.Btn2_8.Checked = True
                End If

                If DinClass = "160" Then
                    frmPipedata.Btn2_9.Checked = True
                End If

                If DinClass = "250" Then
                    frmPipedata.Btn2_10.Checked = True
                End If

                If DinClass = "320" Then
                    frmPipedata.Btn2_11.Checked = True
                End If

                ' "400" at position 12 is the highest PN value tested in this branch.
                If DinClass = "400" Then
                    frmPipedata.Btn2_12.Checked = True
                End If

            End If

            ' Only the two listed material strings tick an item, Carbon Steel at 1 and Stainless
            ' Steel at 2. Any other text ticks nothing.
            If frmPipedata.Btn2.ToolTipText = "Material" Then
                ' The comparison uses the whole string, including the space. For example,
                ' "CarbonSteel" or "Carbon Steel " matches neither test.
                If Material = "Carbon Steel" Then
                    frmPipedata.Btn2_1.Checked = True
                End If

                ' Stainless Steel takes position 2. A third material would need its own test and a
                ' matching item at position 3.
                If Material = "Stainless Steel" Then
                    frmPipedata.Btn2_2.Checked = True
                End If
            End If

            ' InsThkIndex is 1-based and maps straight to the item of the same number, 1 to 9. A
            ' value of 0, or anything above 9, ticks nothing.
            If frmPipedata.Btn2.ToolTipText = "Pipe 1 Insulation Thickness" Then

                ' Only the exact tooltip "Pipe 1 Insulation Thickness" reaches these tests, so a
                ' tooltip reading just "Insulation Thickness" leaves every item unticked. Example:
                ' an InsThkIndex of 4 ticks Btn2_4.
                If InsThkIndex = 1 Then
                    frmPipedata.Btn2_1.Checked = True
                End If

                If InsThkIndex = 2 Then
                    frmPipedata.Btn2_2.Checked = True
                End If

                If InsThkIndex = 3 Then
                    frmPipedata.Btn2_3.Checked = True
                End If

                If InsThkIndex = 4 Then
                    frmPipedata.Btn2_4.Checked = True
                End If

                If InsThkIndex = 5 Then
                    frmPipedata.Btn2_5.Checked = True
                End If

                If InsThkIndex = 6 Then
                    frmPipedata.Btn2_6.Checked = True
                End If

                If InsThkIndex = 7 Then
                    frmPipedata.Btn2_7.Checked = True
                End If

                If InsThkIndex = 8 Then
                    frmPipedata.Btn2_8.Checked = True
                End If

                If InsThkIndex = 9 Then
                    ' 9 is the highest index tested. An InsThkIndex of 10 ticks nothing here, even
                    ' when Btn2_10 is visible.
                    frmPipedata.Btn2_9.Checked = True
                End If

            End If

            ' APIRatingIndex is 1-based, and values 1 to 6 tick Btn2_1 to Btn2_6. Any other value,
            ' including 0, ticks nothing.
            If frmPipedata.Btn2.ToolTipText = "API Rating" Then

                ' These are numeric comparisons against the index, not against item text. Example:
                ' an APIRatingIndex of 3 ticks Btn2_3 whatever that item's label reads.
                If APIRatingIndex = 1 Then
                    frmPipedata.Btn2_1.Checked = True
                End If

                If APIRatingIndex = 2 Then
                    frmPipedata.Btn2_2.Checked = True
                End If

                If APIRatingIndex = 3 Then
                    frmPipedata.Btn2_3.Checked = True
                End If

                If APIRatingIndex = 4 Then
                    frmPipedata.Btn2_4.Checked = True
                End If

                If APIRatingIndex = 5 Then
                    frmPipedata.Btn2_5.Checked = True
                End If

                If APIRatingIndex = 6 Then
                    ' An APIRatingIndex of 6 is the last that ticks. A value of 7 passes every
                    ' test unmatched.
                    frmPipedata.Btn2_6.Checked = True
                End If

            End If

            ' Uses the same value-to-position mapping as the "ASME Class" branch below and reads
            ' the same ASMEClass variable. A change to the item order of either list has to be
            ' made in both branches.
            If frmPipedata.Btn2.ToolTipText = "Pipe 1 ASME Class" Then
                ' "400#" sits at position 3, between "300#" and "600#". Example: an ASMEClass of
                ' "900#" ticks Btn2_5.
                If ASMEClass = "150#" Then
                    frmPipedata.Btn2_1.Checked = True
                End If

                If ASMEClass = "300#" Then
                    frmPipedata.Btn2_2.Checked = True
                End If

                If ASMEClass = "400#" Then
                    frmPipedata.Btn2_3.Checked = True
                End If

                If ASMEClass = "600#" Then
                    frmPipedata.Btn2_4.Checked = True
                End If

                If ASMEClass = "900#" Then
                    frmPipedata.Btn2_5.Checked = True
                End If

                If ASMEClass = "1500#" Then
                    frmPipedata.Btn2_6.Checked = True
                End If

                If ASMEClass = "2500#" Then
                    frmPipedata.Btn2_7.Checked = True
                End If

            End If

            ' Kept in step with the "Pipe 1 ASME Class" branch above. Both tick positions 1 to 7
            ' from ASMEClass, "150#" at 1 through "2500#" at 7.
            If frmPipedata.Btn2.ToolTipText = "ASME Class" Then
                ' Both ASME tooltips read the same ASMEClass variable, so a given class produces
                ' the same tick position whichever of the two lists is loaded.
                If ASMEClass = "150#" Then
                    frmPipedata.Btn2_1.Checked = True
                End If

                If ASMEClass = "300#" Then
                    frmPipedata.Btn2_2.Checked = True
                End If

                If ASMEClass = "400#" Then
                    frmPipedata.Btn2_3.Checked = True
                End If

                If ASMEClass = "600#" Then
                    frmPipedata.Btn2_4.Checked = True
                End If

                If ASMEClass = "900#" Then
                    frmPipedata.Btn2_5.Checked = True
                End If

                If ASMEClass = "1500#" Then
                    frmPipedata.Btn2_6.Checked = True
                End If

                If ASMEClass = "2500#" Then
                    frmPipedata.Btn2_7.Checked = True
                End If

            End If

            ' Rating uses four positions, "2000#" through "9000#" at 1 to 4. The "#" is part of
            ' the compared text.
            If frmPipedata.Btn2.ToolTipText = "Rating" Then

                ' Only four ratings are tested. A Rating of "1500#" ticks nothing here, although
                ' that same text has a position in the ASME lists.
                If Rating = "2000#" Then
                    frmPipedata.Btn2_1.Checked = True
                End If

                If Rating = "3000#" Then
                    frmPipedata.Btn2_2.Checked = True
                End If

                If Rating = "6000#" Then
                    frmPipedata.Btn2_3.Checked = True
                End If

                If Rating = "9000#" Then
                    frmPipedata.Btn2_4.Checked = True
                End If

            End If

            ' Wall thickness is matched by item text, not by position. An item is ticked when its
            ' text equals PipeWallThk followed by Inchsign exactly, so the number must be
            ' formatted the same way as when the items were labelled. For example, "0.5" plus the
            ' sign does not match an item labelled "0.500" plus the sign. If two items carry the
            ' same text, both are ticked.
            If frmPipedata.Btn2.ToolTipText = "Wall Thickness" Then

                ' Runs the same non-empty-text test over all 44 slots as the opening pass, and
                ' only in Wall Thickness mode. Nothing between the two passes changes Text or
                ' Visible, so each slot keeps the state the opening pass gave it.
                If frmPipedata.Btn2_1.Text <> "" Then
                    frmPipedata.Btn2_1.Visible = True
                End If

                If frmPipedata.Btn2_2.Text <> "" Then
                    frmPipedata.Btn2_2.Visible = True
                End If

                If frmPipedata.Btn2_3.Text <> "" Then
                    frmPipedata.Btn2_3.Visible = True
                End If

                If frmPipedata.Btn2_4.Text <> "" Then
                    frmPipedata.Btn2_4.Visible = True
                End If

                If frmPipedata.Btn2_5.Text <> "" Then
                    frmPipedata.Btn2_5.Visible = True
                End If

                If frmPipedata.Btn2_6.Text <> "" Then
                    frmPipedata.Btn2_6.Visible = True
                End If

                If frmPipedata.Btn2_7.Text <> "" Then
                    frmPipedata.Btn2_7.Visible = True
                End If

                If frmPipedata.Btn2_8.Text <> "" Then
                    frmPipedata.Btn2_8.Visible = True
                End If

                If frmPipedata.Btn2_9.Text <> "" Then
                    frmPipedata.Btn2_9.Visible = True
                End If

                If frmPipedata.Btn2_10.Text <> "" Then
                    frmPipedata.Btn2_10.Visible = True
                End If

                If frmPipedata.Btn2_11.Text <> "" Then
                    frmPipedata.Btn2_11.Visible = True
                End If

                If frmPipedata.Btn2_12.Text <> "" Then
                    frmPipedata.Btn2_12.Visible = True
                End If

                If frmPipedata.Btn2_13.Text <> "" Then
                    frmPipedata.Btn2_13.Visible = True
                End If

                If frmPipedata.Btn2_14.Text <> "" Then
                    frmPipedata.Btn2_14.Visible = True
                End If

                If frmPipedata.Btn2_15.Text <> "" Then
                    frmPipedata.Btn2_15.Visible = True
                End If

                If frmPipedata.Btn2_16.Text <> "" Then
                    frmPipedata.Btn2_16.Visible = True
                End If

                If frmPipedata.Btn2_17.Text <> "" Then
                    frmPipedata.Btn2_17.Visible = True
                End If

                If frmPipedata.Btn2_18.Text <> "" Then
                    frmPipedata.Btn2_18.Visible = True
                End If

                If frmPipedata.Btn2_19.Text <> "" Then
                    frmPipedata.Btn2_19.Visible = True
                End If

                If frmPipedata.Btn2_20.Text <> "" Then
                    frmPipedata.Btn2_20.Visible = True
                End If

                If frmPipedata.Btn2_21.Text <> "" Then
                    frmPipedata.Btn2_21.Visible = True
                End If

                If frmPipedata.Btn2_22.Text <> "" Then
                    frmPipedata.Btn2_22.Visible = True
                End If

                If frmPipedata.Btn2_23.Text <> "" Then
                    frmPipedata.Btn2_23.Visible = True
                End If

                If frmPipedata.Btn2_24.Text <> "" Then
                    frmPipedata.Btn2_24.Visible = True
                End If

                If frmPipedata.Btn2_25.Text <> "" Then
                    frmPipedata.Btn2_25.Visible = True
                End If

                If frmPipedata.Btn2_26.Text <> "" Then
                    frmPipedata.Btn2_26.Visible = True
                End If

                If frmPipedata.Btn2_27.Text <> "" Then
                    frmPipedata.Btn2_27.Visible = True
                End If

                If frmPipedata.Btn2_28.Text <> "" Then
                    frmPipedata.Btn2_28.Visible = True
                End If

                If frmPipedata.Btn2_29.Text <> "" Then
                    frmPipedata.Btn2_29.Visible = True
                End If

                If frmPipedata.Btn2_30.Text <> "" Then
                    frmPipedata.Btn2_30.Visible = True
                End If

                If frmPipedata.Btn2_31.Text <> "" Then
                    frmPipedata.Btn2_31.Visible = True
                End If

                If frmPipedata.Btn2_32.Text <> "" Then
                    frmPipedata.Btn2_32.Visible = True
                End If

                If frmPipedata.Btn2_33.Text <> "" Then
                    frmPipedata.Btn2_33.Visible = True
                End If

                If frmPipedata.Btn2_34.Text <> "" Then
                    frmPipedata.Btn2_34.Visible = True
                End If

                If frmPipedata.Btn2_35.Text <> "" Then
                    frmPipedata.Btn2_35.Visible = True
                End If

                If frmPipedata.Btn2_36.Text <> "" Then
                    frmPipedata.Btn2_36.Visible = True
                End If

                If frmPipedata.Btn2_37.Text <> "" Then
                    frmPipedata.Btn2_37.Visible = True
                End If

                If frmPipedata.Btn2_38.Text <> "" Then
                    frmPipedata.Btn2_38.Visible = True
                End If

                If frmPipedata.Btn2_39.Text <> "" Then
                    frmPipedata.Btn2_39.Visible = True
                End If

                If frmPipedata.Btn2_40.Text <> "" Then
                    frmPipedata.Btn2_40.Visible = True
                End If

                If frmPipedata.Btn2_41.Text <> "" Then
                    frmPipedata.Btn2_41.Visible = True
                End If

                If frmPipedata.Btn2_42.Text <> "" Then
                    frmPipedata.Btn2_42.Visible = True
                End If

                If frmPipedata.Btn2_43.Text <> "" Then
                    frmPipedata.Btn2_43.Visible = True
                End If

                If frmPipedata.Btn2_44.Text <> "" Then
                    frmPipedata.Btn2_44.Visible = True
                End If

                '************************ Setting Tooltip checked ********************************

                If frmPipedata.Btn2_1.Text = PipeWallThk & Inchsign Then
                    ' If PipeWallThk is numeric, & turns it into text the way CStr does, using the
                    ' current culture. A culture with a comma decimal separator would then produce
                    ' "0,5" rather than "0.5" before Inchsign is appended.
                    frmPipedata.Btn2_1.Checked = True
                End If

                ' The expected text is rebuilt from PipeWallThk and Inchsign for each of the 44
                ' tests. Both are only read, so every test compares against the same string.
                If frmPipedata.Btn2_2.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_2.Checked = True
                End If

                If frmPipedata.Btn2_3.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_3.Checked = True
                End If

                If frmPipedata.Btn2_4.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_4.Checked = True
                End If

                If frmPipedata.Btn2_5.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_5.Checked = True
                End If

                If frmPipedata.Btn2_6.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_6.Checked = True
                End If

                If frmPipedata.Btn2_7.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_7.Checked = True
                End If

                If frmPipedata.Btn2_8.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_8.Checked = True
                End If

                If frmPipedata.Btn2_9.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_9.Checked = True
                End If

                ' Unlike the fixed lists above, the tick position here depends on where the
                ' matching label sits. A matching label in slot 10 ticks Btn2_10 whatever order
                ' the thicknesses were loaded in.
                If frmPipedata.Btn2_10.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_10.Checked = True
                End If

                If frmPipedata.Btn2_11.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_11.Checked = True
                End If

                If frmPipedata.Btn2_12.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_12.Checked = True
                End If

                If frmPipedata.Btn2_13.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_13.Checked = True
                End If

                If frmPipedata.Btn2_14.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_14.Checked = True
                End If

                If frmPipedata.Btn2_15.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_15.Checked = True
                End If

                If frmPipedata.Btn2_16.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_16.Checked = True
                End If

                If frmPipedata.Btn2_17.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_17.Checked = True
                End If

                If frmPipedata.Btn2_18.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_18.Checked = True
                End If

                If frmPipedata.Btn2_19.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_19.Checked = True
                End If

                If frmPipedata.Btn2_20.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_20.Checked = True
                End If

                If frmPipedata.Btn2_21.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_21.Checked = True
                End If

                If frmPipedata.Btn2_22.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_22.Checked = True
                End If

                If frmPipedata.Btn2_23.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_23.Checked = True
                End If

                If frmPipedata.Btn2_24.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_24.Checked = True
                End If

                If frmPipedata.Btn2_25.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_25.Checked = True
                End If

                If frmPipedata.Btn2_26.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_26.Checked = True
                End If

                If frmPipedata.Btn2_27.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_27.Checked = True
                End If

                If frmPipedata.Btn2_28.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_28.Checked = True
                End If

                If frmPipedata.Btn2_29.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_29.Checked = True
                End If

                If frmPipedata.Btn2_30.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_30.Checked = True
                End If

                If frmPipedata.Btn2_31.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_31.Checked = True
                End If

                If frmPipedata.Btn2_32.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_32.Checked = True
                End If

                If frmPipedata.Btn2_33.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_33.Checked = True
                End If

                If frmPipedata.Btn2_34.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_34.Checked = True
                End If

                If frmPipedata.Btn2_35.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_35.Checked = True
                End If

                If frmPipedata.Btn2_36.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_36.Checked = True
                End If

                If frmPipedata.Btn2_37.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_37.Checked = True
                End If

                If frmPipedata.Btn2_38.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_38.Checked = True
                End If

                If frmPipedata.Btn2_39.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_39.Checked = True
                End If

                If frmPipedata.Btn2_40.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_40.Checked = True
                End If

                If frmPipedata.Btn2_41.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_41.Checked = True
                End If

                If frmPipedata.Btn2_42.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_42.Checked = True
                End If

                If frmPipedata.Btn2_43.Text = PipeWallThk & Inchsign Then
                    frmPipedata.Btn2_43.Checked = True
                End If

                If frmPipedata.Btn2_44.Text = PipeWallThk & Inchsign Then
                    ' This text test covers slots 41 to 44 too, unlike the size mapping below,
                    ' which stops at 40.
                    frmPipedata.Btn2_44.Checked = True
                End If

            End If

            ' Three tooltips share one mapping. The item position is SmallSize - LowerLimit + 1,
            ' so the list is taken to start at LowerLimit. With LowerLimit 3 and SmallSize 7 the
            ' position is 7 - 3 + 1 = 5, and Btn2_5 is ticked. Only positions 1 to 40 are tested,
            ' although 44 items exist. A result below 1, above 40, or not a whole number ticks
            ' nothing.
            If frmPipedata.Btn2.ToolTipText = "Small Size" Or frmPipedata.Btn2.ToolTipText = "Branch Size" Or frmPipedata.Btn2.ToolTipText = "Pipe 2 Size" Then

                ' Or, not OrElse, is used in the condition, so all three tooltip strings are
                ' compared on every call, and a match on any one enters this block. The formula is
                ' recomputed in each of the 40 tests. SmallSize and LowerLimit are only read, so
                ' every test sees the same result.
                If SmallSize - LowerLimit + 1 = 1 Then
                    frmPipedata.Btn2_1.Checked = True
                End If

                ' Example: a LowerLimit of 5 and a SmallSize of 6 give 6 - 5 + 1 = 2, so Btn2_2 is
                ' ticked. A SmallSize equal to LowerLimit always lands on Btn2_1.
                If SmallSize - LowerLimit + 1 = 2 Then
                    frmPipedata.Btn2_2.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 3 Then
                    frmPipedata.Btn2_3.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 4 Then
                    frmPipedata.Btn2_4.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 5 Then
                    frmPipedata.Btn2_5.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 6 Then
                    frmPipedata.Btn2_6.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 7 Then
                    frmPipedata.Btn2_7.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 8 Then
                    frmPipedata.Btn2_8.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 9 Then
                    frmPipedata.Btn2_9.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 10 Then
                    frmPipedata.Btn2_10.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 11 Then
                    frmPipedata.Btn2_11.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 12 Then
                    frmPipedata.Btn2_12.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 13 Then
                    frmPipedata.Btn2_13.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 14 Then
                    frmPipedata.Btn2_14.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 15 Then
                    frmPipedata.Btn2_15.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 16 Then
                    ' Example: a LowerLimit of 2 and a SmallSize of 17 give 17 - 2 + 1 = 16, so
                    ' Btn2_16 is ticked.
                    frmPipedata.Btn2_16.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 17 Then
                    frmPipedata.Btn2_17.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 18 Then
                    frmPipedata.Btn2_18.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 19 Then
                    frmPipedata.Btn2_19.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 20 Then
                    frmPipedata.Btn2_20.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 21 Then
                    frmPipedata.Btn2_21.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 22 Then
                    frmPipedata.Btn2_22.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 23 Then
                    frmPipedata.Btn2_23.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 24 Then
                    frmPipedata.Btn2_24.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 25 Then
                    frmPipedata.Btn2_25.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 26 Then
                    frmPipedata.Btn2_26.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 27 Then
                    frmPipedata.Btn2_27.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 28 Then
                    frmPipedata.Btn2_28.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 29 Then
                    frmPipedata.Btn2_29.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 30 Then
                    frmPipedata.Btn2_30.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 31 Then
                    frmPipedata.Btn2_31.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 32 Then
                    frmPipedata.Btn2_32.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 33 Then
                    frmPipedata.Btn2_33.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 34 Then
                    frmPipedata.Btn2_34.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 35 Then
                    frmPipedata.Btn2_35.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 36 Then
                    frmPipedata.Btn2_36.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 37 Then
                    frmPipedata.Btn2_37.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 38 Then
                    frmPipedata.Btn2_38.Checked = True
                End If

                If SmallSize - LowerLimit + 1 = 39 Then
                    frmPipedata.Btn2_39.Checked = True
                End If

                ' Example: a LowerLimit of 1 and a SmallSize of 41 give 41, past the last tested
                ' position. Nothing is ticked, even though Btn2_41 exists and may be visible.
                If SmallSize - LowerLimit + 1 = 40 Then
                    frmPipedata.Btn2_40.Checked = True
                End If
            End If

        Catch
            ' ActiveSub takes ActiveTab's value before ErrorCatch is called, so it already holds
            ' that value while ErrorCatch runs.
            ActiveSub = ActiveTab
            ' ErrorCatch is called with no arguments, so from here it receives no context beyond
            ' shared values such as ActiveSub. The caught exception is not bound to a variable in
            ' this Catch.
            Call ErrorCatch()
        End Try

    End Sub

End Module
