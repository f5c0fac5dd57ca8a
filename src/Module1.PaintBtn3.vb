' Brings a drop-down-style button group on frmPipedata into line with the program's current
' selections. First, five status-strip labels are resized to match the widths of Btn1 to Btn5.
' Next, each of the forty-four Btn3 sub-items with non-empty text is made visible. Then the
' category named by Btn3's ToolTipText decides which shared value (Material, Actuator, ASMEClass,
' Face, InsThkIndex, Sch, Rating, or SmallSize relative to LowerLimit) picks the sub-item to
' check. Any exception is sent to ErrorCatch after ActiveTab is copied into ActiveSub.
Partial Module Module1
    ''' <summary>
    ''' Reads shared module values and writes only to frmPipedata controls, so the sub-item texts
    ''' and the shared values should already be set when this runs; it returns nothing and leaves
    ''' every item it does not touch as it was.
    ''' </summary>
    Public Sub PaintBtn3()

        Try

            ' Gives each status-strip label the same width as the button with the same number, so
            ' the labels line up under the buttons; this happens on every call, even when a later
            ' step throws.
            frmPipedata.StatusStrip_Btn1_Label.Width = frmPipedata.Btn1.Width
            frmPipedata.StatusStrip_Btn2_Label.Width = frmPipedata.Btn2.Width
            frmPipedata.StatusStrip_Btn3_Label.Width = frmPipedata.Btn3.Width
            frmPipedata.StatusStrip_Btn4_Label.Width = frmPipedata.Btn4.Width
            frmPipedata.StatusStrip_Btn5_Label.Width = frmPipedata.Btn5.Width

            ' Each of the 44 items is shown only when its Text is non-empty, and nothing here sets
            ' Visible to False, so an item left with empty text keeps whatever visibility it had
            ' before this call.
            If frmPipedata.Btn3_1.Text <> "" Then frmPipedata.Btn3_1.Visible = True
            If frmPipedata.Btn3_2.Text <> "" Then frmPipedata.Btn3_2.Visible = True
            If frmPipedata.Btn3_3.Text <> "" Then frmPipedata.Btn3_3.Visible = True
            If frmPipedata.Btn3_4.Text <> "" Then frmPipedata.Btn3_4.Visible = True
            If frmPipedata.Btn3_5.Text <> "" Then frmPipedata.Btn3_5.Visible = True
            If frmPipedata.Btn3_6.Text <> "" Then frmPipedata.Btn3_6.Visible = True
            If frmPipedata.Btn3_7.Text <> "" Then frmPipedata.Btn3_7.Visible = True
            If frmPipedata.Btn3_8.Text <> "" Then frmPipedata.Btn3_8.Visible = True
            If frmPipedata.Btn3_9.Text <> "" Then frmPipedata.Btn3_9.Visible = True
            If frmPipedata.Btn3_10.Text <> "" Then frmPipedata.Btn3_10.Visible = True
            If frmPipedata.Btn3_11.Text <> "" Then frmPipedata.Btn3_11.Visible = True
            If frmPipedata.Btn3_12.Text <> "" Then frmPipedata.Btn3_12.Visible = True
            If frmPipedata.Btn3_13.Text <> "" Then frmPipedata.Btn3_13.Visible = True
            If frmPipedata.Btn3_14.Text <> "" Then frmPipedata.Btn3_14.Visible = True
            If frmPipedata.Btn3_15.Text <> "" Then frmPipedata.Btn3_15.Visible = True
            If frmPipedata.Btn3_16.Text <> "" Then frmPipedata.Btn3_16.Visible = True
            If frmPipedata.Btn3_17.Text <> "" Then frmPipedata.Btn3_17.Visible = True
            If frmPipedata.Btn3_18.Text <> "" Then frmPipedata.Btn3_18.Visible = True
            If frmPipedata.Btn3_19.Text <> "" Then frmPipedata.Btn3_19.Visible = True
            If frmPipedata.Btn3_20.Text <> "" Then frmPipedata.Btn3_20.Visible = True
            If frmPipedata.Btn3_21.Text <> "" Then frmPipedata.Btn3_21.Visible = True
            If frmPipedata.Btn3_22.Text <> "" Then frmPipedata.Btn3_22.Visible = True
            If frmPipedata.Btn3_23.Text <> "" Then frmPipedata.Btn3_23.Visible = True
            If frmPipedata.Btn3_24.Text <> "" Then frmPipedata.Btn3_24.Visible = True
            If frmPipedata.Btn3_25.Text <> "" Then frmPipedata.Btn3_25.Visible = True
            If frmPipedata.Btn3_26.Text <> "" Then frmPipedata.Btn3_26.Visible = True
            If frmPipedata.Btn3_27.Text <> "" Then frmPipedata.Btn3_27.Visible = True
            If frmPipedata.Btn3_28.Text <> "" Then frmPipedata.Btn3_28.Visible = True
            If frmPipedata.Btn3_29.Text <> "" Then frmPipedata.Btn3_29.Visible = True
            If frmPipedata.Btn3_30.Text <> "" Then frmPipedata.Btn3_30.Visible = True
            If frmPipedata.Btn3_31.Text <> "" Then frmPipedata.Btn3_31.Visible = True
            If frmPipedata.Btn3_32.Text <> "" Then frmPipedata.Btn3_32.Visible = True
            If frmPipedata.Btn3_33.Text <> "" Then frmPipedata.Btn3_33.Visible = True
            If frmPipedata.Btn3_34.Text <> "" Then frmPipedata.Btn3_34.Visible = True
            If frmPipedata.Btn3_35.Text <> "" Then frmPipedata.Btn3_35.Visible = True
            If frmPipedata.Btn3_36.Text <> "" Then frmPipedata.Btn3_36.Visible = True
            If frmPipedata.Btn3_37.Text <> "" Then frmPipedata.Btn3_37.Visible = True
            If frmPipedata.Btn3_38.Text <> "" Then frmPipedata.Btn3_38.Visible = True
            If frmPipedata.Btn3_39.Text <> "" Then frmPipedata.Btn3_39.Visible = True
            If frmPipedata.Btn3_40.Text <> "" Then frmPipedata.Btn3_40.Visible = True
            If frmPipedata.Btn3_41.Text <> "" Then frmPipedata.Btn3_41.Visible = True
            If frmPipedata.Btn3_42.Text <> "" Then frmPipedata.Btn3_42.Visible = True
            If frmPipedata.Btn3_43.Text <> "" Then frmPipedata.Btn3_43.Visible = True
            If frmPipedata.Btn3_44.Text <> "" Then frmPipedata.Btn3_44.Visible = True

            ' The category blocks below are separate If statements, not ElseIf; since ToolTipText
            ' holds one string, at most one block runs. None of them sets Checked to False, so an
            ' item that was checked earlier stays checked, and a value that matches no listed
            ' string checks nothing.
            If frmPipedata.Btn3.ToolTipText = ("Material") Then
                If Material = ("Carbon Steel") Then frmPipedata.Btn3_1.Checked = True
                If Material = ("Stainless Steel") Then frmPipedata.Btn3_2.Checked = True
            End If

            ' Both actuator choices map by position, with Lever on item 1 and Handwheel on item 2,
            ' so the item order on the form must match this order.
            If frmPipedata.Btn3.ToolTipText = ("Actuator") Then
                If Actuator = ("Lever") Then frmPipedata.Btn3_1.Checked = True
                If Actuator = ("Handwheel") Then frmPipedata.Btn3_2.Checked = True
            End If

            ' Each class string is tied to a fixed position: "150#" is item 1 and "2500#" is item
            ' 7, with "400#" on item 3 between "300#" and "600#". Adding or reordering classes
            ' means changing the item numbers here as well.
            If frmPipedata.Btn3.ToolTipText = ("ASME Class") Then
                If ASMEClass = ("150#") Then frmPipedata.Btn3_1.Checked = True
                If ASMEClass = ("300#") Then frmPipedata.Btn3_2.Checked = True
                If ASMEClass = ("400#") Then frmPipedata.Btn3_3.Checked = True
                If ASMEClass = ("600#") Then frmPipedata.Btn3_4.Checked = True
                If ASMEClass = ("900#") Then frmPipedata.Btn3_5.Checked = True
                If ASMEClass = ("1500#") Then frmPipedata.Btn3_6.Checked = True
                If ASMEClass = ("2500#") Then frmPipedata.Btn3_7.Checked = True
            End If

            ' Only the two listed face strings are recognised, and any other Face value leaves
            ' both items unchecked.
            If frmPipedata.Btn3.ToolTipText = ("Face Type") Then
                If Face = ("RF") Then frmPipedata.Btn3_1.Checked = True
                If Face = ("RTJ") Then frmPipedata.Btn3_2.Checked = True
            End If

            ' Here the choice comes from a numeric index instead of a string: InsThkIndex n checks
            ' item n for n from 1 to 9, so an index of 0, a negative index or an index above 9
            ' checks nothing.
            If frmPipedata.Btn3.ToolTipText = ("Pipe 1 Insulation Thickness") Then
                If InsThkIndex = 1 Then frmPipedata.Btn3_1.Checked = True
                If InsThkIndex = 2 Then frmPipedata.Btn3_2.Checked = True
                If InsThkIndex = 3 Then frmPipedata.Btn3_3.Checked = True
                If InsThkIndex = 4 Then frmPipedata.Btn3_4.Checked = True
                If InsThkIndex = 5 Then frmPipedata.Btn3_5.Checked = True
                If InsThkIndex = 6 Then frmPipedata.Btn3_6.Checked = True
                If InsThkIndex = 7 Then frmPipedata.Btn3_7.Checked = True
                If InsThkIndex = 8 Then frmPipedata.Btn3_8.Checked = True
                If InsThkIndex = 9 Then frmPipedata.Btn3_9.Checked = True

            End If

            ' The eighteen schedule strings map to items in the order shown, which mixes suffixed,
            ' letter and plain codes. For example, "STD" checks item 8 and "40" checks item 9, so
            ' each string must match exactly or no item is checked.
            If frmPipedata.Btn3.ToolTipText = ("Schedule") Then

                If Sch = ("5s") Then frmPipedata.Btn3_1.Checked = True
                If Sch = ("5") Then frmPipedata.Btn3_2.Checked = True
                If Sch = ("10s") Then frmPipedata.Btn3_3.Checked = True
                If Sch = ("10") Then frmPipedata.Btn3_4.Checked = True
                If Sch = ("20") Then frmPipedata.Btn3_5.Checked = True
                If Sch = ("30") Then frmPipedata.Btn3_6.Checked = True
                If Sch = ("40s") Then frmPipedata.Btn3_7.Checked = True
                If Sch = ("STD") Then frmPipedata.Btn3_8.Checked = True
                If Sch = ("40") Then frmPipedata.Btn3_9.Checked = True
                If Sch = ("60") Then frmPipedata.Btn3_10.Checked = True
                If Sch = ("80s") Then frmPipedata.Btn3_11.Checked = True
                If Sch = ("XS") Then frmPipedata.Btn3_12.Checked = True
                If Sch = ("80") Then frmPipedata.Btn3_13.Checked = True
                If Sch = ("100") Then frmPipedata.Btn3_14.Checked = True
                If Sch = ("120") Then frmPipedata.Btn3_15.Checked = True
                If Sch = ("140") Then frmPipedata.Btn3_16.Checked = True
                If Sch = ("160") Then frmPipedata.Btn3_17.Checked = True
                If Sch = ("XXS") Then frmPipedata.Btn3_18.Checked = True
            End If
            ' There are four ratings: "2000#" checks item 1 and "9000#" checks item 4.
            If frmPipedata.Btn3.ToolTipText = ("Rating") Then
                If Rating = ("2000#") Then frmPipedata.Btn3_1.Checked = True
                If Rating = ("3000#") Then frmPipedata.Btn3_2.Checked = True
                If Rating = ("6000#") Then frmPipedata.Btn3_3.Checked = True
                If Rating = ("9000#") Then frmPipedata.Btn3_4.Checked = True
            End If

            ' The item position is SmallSize minus LowerLimit plus one, so LowerLimit itself maps
            ' to item 1. For example, SmallSize 7 with LowerLimit 3 gives 7 - 3 + 1 = 5 and checks
            ' Btn3_5. A SmallSize below LowerLimit gives 0 or less, and one above LowerLimit + 39
            ' gives more than 40, and either way nothing is checked. Only items 1 to 40 can be
            ' reached here, even though 44 items can be shown.
            If frmPipedata.Btn3.ToolTipText = ("Pipe 2 Size") Then

                If (SmallSize - LowerLimit + 1 = 1) Then frmPipedata.Btn3_1.Checked = True
                If (SmallSize - LowerLimit + 1 = 2) Then frmPipedata.Btn3_2.Checked = True
                If (SmallSize - LowerLimit + 1 = 3) Then frmPipedata.Btn3_3.Checked = True
                If (SmallSize - LowerLimit + 1 = 4) Then frmPipedata.Btn3_4.Checked = True
                If (SmallSize - LowerLimit + 1 = 5) Then frmPipedata.Btn3_5.Checked = True
                If (SmallSize - LowerLimit + 1 = 6) Then frmPipedata.Btn3_6.Checked = True
                If (SmallSize - LowerLimit + 1 = 7) Then frmPipedata.Btn3_7.Checked = True
                If (SmallSize - LowerLimit + 1 = 8) Then frmPipedata.Btn3_8.Checked = True
                If (SmallSize - LowerLimit + 1 = 9) Then frmPipedata.Btn3_9.Checked = True
                If (SmallSize - LowerLimit + 1 = 10) Then frmPipedata.Btn3_10.Checked = True
                If (SmallSize - LowerLimit + 1 = 11) Then frmPipedata.Btn3_11.Checked = True
                If (SmallSize - LowerLimit + 1 = 12) Then frmPipedata.Btn3_12.Checked = True
                If (SmallSize - LowerLimit + 1 = 13) Then frmPipedata.Btn3_13.Checked = True
                If (SmallSize - LowerLimit + 1 = 14) Then frmPipedata.Btn3_14.Checked = True
                If (SmallSize - LowerLimit + 1 = 15) Then frmPipedata.Btn3_15.Checked = True
                If (SmallSize - LowerLimit + 1 = 16) Then frmPipedata.Btn3_16.Checked = True
                If (SmallSize - LowerLimit + 1 = 17) Then frmPipedata.Btn3_17.Checked = True
                If (SmallSize - LowerLimit + 1 = 18) Then frmPipedata.Btn3_18.Checked = True
                If (SmallSize - LowerLimit + 1 = 19) Then frmPipedata.Btn3_19.Checked = True
                If (SmallSize - LowerLimit + 1 = 20) Then frmPipedata.Btn3_20.Checked = True
                If (SmallSize - LowerLimit + 1 = 21) Then frmPipedata.Btn3_21.Checked = True
                If (SmallSize - LowerLimit + 1 = 22) Then frmPipedata.Btn3_22.Checked = True
                If (SmallSize - LowerLimit + 1 = 23) Then frmPipedata.Btn3_23.Checked = True
                If (SmallSize - LowerLimit + 1 = 24) Then frmPipedata.Btn3_24.Checked = True
                If (SmallSize - LowerLimit + 1 = 25) Then frmPipedata.Btn3_25.Checked = True
                If (SmallSize - LowerLimit + 1 = 26) Then frmPipedata.Btn3_26.Checked = True
                If (SmallSize - LowerLimit + 1 = 27) Then frmPipedata.Btn3_27.Checked = True
                If (SmallSize - LowerLimit + 1 = 28) Then frmPipedata.Btn3_28.Checked = True
                If (SmallSize - LowerLimit + 1 = 29) Then frmPipedata.Btn3_29.Checked = True
                If (SmallSize - LowerLimit + 1 = 30) Then frmPipedata.Btn3_30.Checked = True
                If (SmallSize - LowerLimit + 1 = 31) Then frmPipedata.Btn3_31.Checked = True
                If (SmallSize - LowerLimit + 1 = 32) Then frmPipedata.Btn3_32.Checked = True
                If (SmallSize - LowerLimit + 1 = 33) Then frmPipedata.Btn3_33.Checked = True
                If (SmallSize - LowerLimit + 1 = 34) Then frmPipedata.Btn3_34.Checked = True
                If (SmallSize - LowerLimit + 1 = 35) Then frmPipedata.Btn3_35.Checked = True
                If (SmallSize - LowerLimit + 1 = 36) Then frmPipedata.Btn3_36.Checked = True
                If (SmallSize - LowerLimit + 1 = 37) Then frmPipedata.Btn3_37.Checked = True
                If (SmallSize - LowerLimit + 1 = 38) Then frmPipedata.Btn3_38.Checked = True
                If (SmallSize - LowerLimit + 1 = 39) Then frmPipedata.Btn3_39.Checked = True
                If (SmallSize - LowerLimit + 1 = 40) Then frmPipedata.Btn3_40.Checked = True
            End If
        Catch ex As Exception
            ' ActiveSub is given the value of ActiveTab just before ErrorCatch is called, so that
            ' value is already in place when the shared handler runs.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
End Module
