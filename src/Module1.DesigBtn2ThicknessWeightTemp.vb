' Fills the Btn2 toolbar dropdown on frmPipedata for the active mode: a list of dimension values
' for the current shape, a design temperature readout, or a fixed list of ASME pressure classes.
' The two list builders share one flow. They clear the shared array mnuItemNominalWeight, copy
' column 2 of every ActiveDba table-1 row whose column 1 matches Shape(ShapeIndex), store the
' count in NominalWeightMnuItemQty, clamp NominalWeightIndex, then label up to 37 item buttons and
' the Btn2 caption. They differ only in the unit suffix. Each sub sets ActiveSub to ActiveTab and
' calls ErrorCatch on any exception.
Imports System.IO   'Access Directory and Files
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks

Partial Module Module1


    ''' <summary>
    ''' Builds the list for thickness values, appending Inchsign directly with no space, so a stored
    ''' "0.375" shows as "0.375" followed by the inch sign.
    ''' </summary>
    Public Sub DesigBtn2ForThickness()
        Dim y As Integer
        ' Get design value and fill design toolbar
        Dim i

        Try

            ' Clears slots 1 to 50 so values left by a previously selected shape cannot survive;
            ' the button loop below treats "" as no entry.
            For y = 1 To 50
                mnuItemNominalWeight(y) = ""
            Next y

            ' sc is not declared here, so it is module-level state; it holds the next free slot
            ' and starts at 1 because slot 0 is never filled.
            sc = 1
            For i = 1 To LineQtyDbase1
                ' Rows are matched by exact equality with the current shape name and kept in table
                ' order. If rows 3, 7 and 8 match, their column-2 values land in slots 1, 2 and 3
                ' and sc ends at 4.
                If ActiveDba(1, i, 1) = Shape(ShapeIndex) Then
                    'Fill the drop down with the dimension value
                    mnuItemNominalWeight(sc) = ActiveDba(1, i, 2)
                    sc = sc + 1
                End If
            Next
            ' The count is one less than the final sc, so three matches give 3, and no matches
            ' give 0.
            NominalWeightMnuItemQty = sc - 1                        'Used when filling toolbar.

            'Set the current selected Nominal Weight toolbar item to the last item
            If NominalWeightIndex > NominalWeightMnuItemQty Then
                ' Only an index that is too high is pulled back. A stored index of 5 with 3 items
                ' becomes 3. With no matches it becomes 0 and the caption reads slot 0.
                NominalWeightIndex = NominalWeightMnuItemQty
            End If

            'Fill all the toolbar buttons with the items
            If mnuItemNominalWeight(1) <> "" Then frmPipedata.Btn2_1.Text = mnuItemNominalWeight(1) & Inchsign
            ' Only slots 1 to 37 have buttons, so matches beyond 37 are stored but never shown.
            ' Buttons whose slot is empty are skipped, not cleared, so they keep whatever text an
            ' earlier fill gave them.
            If mnuItemNominalWeight(2) <> "" Then frmPipedata.Btn2_2.Text = mnuItemNominalWeight(2) & Inchsign
            If mnuItemNominalWeight(3) <> "" Then frmPipedata.Btn2_3.Text = mnuItemNominalWeight(3) & Inchsign
            If mnuItemNominalWeight(4) <> "" Then frmPipedata.Btn2_4.Text = mnuItemNominalWeight(4) & Inchsign
            If mnuItemNominalWeight(5) <> "" Then frmPipedata.Btn2_5.Text = mnuItemNominalWeight(5) & Inchsign
            If mnuItemNominalWeight(6) <> "" Then frmPipedata.Btn2_6.Text = mnuItemNominalWeight(6) & Inchsign
            If mnuItemNominalWeight(7) <> "" Then frmPipedata.Btn2_7.Text = mnuItemNominalWeight(7) & Inchsign
            If mnuItemNominalWeight(8) <> "" Then frmPipedata.Btn2_8.Text = mnuItemNominalWeight(8) & Inchsign
            If mnuItemNominalWeight(9) <> "" Then frmPipedata.Btn2_9.Text = mnuItemNominalWeight(9) & Inchsign
            If mnuItemNominalWeight(10) <> "" Then frmPipedata.Btn2_10.Text = mnuItemNominalWeight(10) & Inchsign
            If mnuItemNominalWeight(11) <> "" Then frmPipedata.Btn2_11.Text = mnuItemNominalWeight(11) & Inchsign
            If mnuItemNominalWeight(12) <> "" Then frmPipedata.Btn2_12.Text = mnuItemNominalWeight(12) & Inchsign
            If mnuItemNominalWeight(13) <> "" Then frmPipedata.Btn2_13.Text = mnuItemNominalWeight(13) & Inchsign
            If mnuItemNominalWeight(14) <> "" Then frmPipedata.Btn2_14.Text = mnuItemNominalWeight(14) & Inchsign
            If mnuItemNominalWeight(15) <> "" Then frmPipedata.Btn2_15.Text = mnuItemNominalWeight(15) & Inchsign
            If mnuItemNominalWeight(16) <> "" Then frmPipedata.Btn2_16.Text = mnuItemNominalWeight(16) & Inchsign
            If mnuItemNominalWeight(17) <> "" Then frmPipedata.Btn2_17.Text = mnuItemNominalWeight(17) & Inchsign
            If mnuItemNominalWeight(18) <> "" Then frmPipedata.Btn2_18.Text = mnuItemNominalWeight(18) & Inchsign
            If mnuItemNominalWeight(19) <> "" Then frmPipedata.Btn2_19.Text = mnuItemNominalWeight(19) & Inchsign
            If mnuItemNominalWeight(20) <> "" Then frmPipedata.Btn2_20.Text = mnuItemNominalWeight(20) & Inchsign
            If mnuItemNominalWeight(21) <> "" Then frmPipedata.Btn2_21.Text = mnuItemNominalWeight(21) & Inchsign
            If mnuItemNominalWeight(22) <> "" Then frmPipedata.Btn2_22.Text = mnuItemNominalWeight(22) & Inchsign
            If mnuItemNominalWeight(23) <> "" Then frmPipedata.Btn2_23.Text = mnuItemNominalWeight(23) & Inchsign
            If mnuItemNominalWeight(24) <> "" Then frmPipedata.Btn2_24.Text = mnuItemNominalWeight(24) & Inchsign
            If mnuItemNominalWeight(25) <> "" Then frmPipedata.Btn2_25.Text = mnuItemNominalWeight(25) & Inchsign
            If mnuItemNominalWeight(26) <> "" Then frmPipedata.Btn2_26.Text = mnuItemNominalWeight(26) & Inchsign
            If mnuItemNominalWeight(27) <> "" Then frmPipedata.Btn2_27.Text = mnuItemNominalWeight(27) & Inchsign
            If mnuItemNominalWeight(28) <> "" Then frmPipedata.Btn2_28.Text = mnuItemNominalWeight(28) & Inchsign
            If mnuItemNominalWeight(29) <> "" Then frmPipedata.Btn2_29.Text = mnuItemNominalWeight(29) & Inchsign
            If mnuItemNominalWeight(30) <> "" Then frmPipedata.Btn2_30.Text = mnuItemNominalWeight(30) & Inchsign
            If mnuItemNominalWeight(31) <> "" Then frmPipedata.Btn2_31.Text = mnuItemNominalWeight(31) & Inchsign
            If mnuItemNominalWeight(32) <> "" Then frmPipedata.Btn2_32.Text = mnuItemNominalWeight(32) & Inchsign
            If mnuItemNominalWeight(33) <> "" Then frmPipedata.Btn2_33.Text = mnuItemNominalWeight(33) & Inchsign
            If mnuItemNominalWeight(34) <> "" Then frmPipedata.Btn2_34.Text = mnuItemNominalWeight(34) & Inchsign
            If mnuItemNominalWeight(35) <> "" Then frmPipedata.Btn2_35.Text = mnuItemNominalWeight(35) & Inchsign
            If mnuItemNominalWeight(36) <> "" Then frmPipedata.Btn2_36.Text = mnuItemNominalWeight(36) & Inchsign
            If mnuItemNominalWeight(37) <> "" Then frmPipedata.Btn2_37.Text = mnuItemNominalWeight(37) & Inchsign

            ' The caption shows the selected entry, with the suffix added even when that slot is
            ' empty, so an empty selection displays the inch sign alone.
            frmPipedata.Btn2.Text = mnuItemNominalWeight(NominalWeightIndex) & Inchsign

        Catch
            ' Any failure above, such as an index outside the array, jumps here. The buttons
            ' labelled before the failure keep their new text, and the rest keep their old text.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub


    ''' <summary>
    ''' Same matching and clamping as DesigBtn2ForThickness, but every label gets a space and
    ''' NominalWeightSign, so "40" becomes "40" plus a space and the sign.
    ''' </summary>
    Public Sub DesigBtn2ForNominalWeight()
        Dim y As Integer
        ' Get design value and fill design toolbar
        Dim i
        Try

            ' Resetting slots 1 to 50 is needed because both list builders write into the same
            ' array and only overwrite as many slots as there are matches.
            For y = 1 To 50
                mnuItemNominalWeight(y) = ""
            Next y

            ' The shared counter must be reset to 1 here, or a value left by an earlier call would
            ' push the new items past the start of the array.
            sc = 1

            For i = 1 To LineQtyDbase1
                If ActiveDba(1, i, 1) = Shape(ShapeIndex) Then
                    'Fill the drop down with the dimension value
                    mnuItemNominalWeight(sc) = ActiveDba(1, i, 2)
                    sc = sc + 1
                End If
            Next
            ' This count is what the clamp below compares against; NominalWeightMnuItemQty is also
            ' a shared field, so it persists after this call.
            NominalWeightMnuItemQty = sc - 1                        'Used when filling toolbar.

            'Set the current selected Nominal Weight toolbar item to the last item
            If NominalWeightIndex > NominalWeightMnuItemQty Then
                ' Keeps the selection inside the filled range when the new shape has fewer entries
                ' than the previous one, for example index 6 with 4 entries becomes 4.
                NominalWeightIndex = NominalWeightMnuItemQty
            End If

            'Fill all the toolbar buttons with the items
            If mnuItemNominalWeight(1) <> "" Then frmPipedata.Btn2_1.Text = mnuItemNominalWeight(1) & " " & NominalWeightSign
            If mnuItemNominalWeight(2) <> "" Then frmPipedata.Btn2_2.Text = mnuItemNominalWeight(2) & " " & NominalWeightSign
            If mnuItemNominalWeight(3) <> "" Then frmPipedata.Btn2_3.Text = mnuItemNominalWeight(3) & " " & NominalWeightSign
            If mnuItemNominalWeight(4) <> "" Then frmPipedata.Btn2_4.Text = mnuItemNominalWeight(4) & " " & NominalWeightSign
            If mnuItemNominalWeight(5) <> "" Then frmPipedata.Btn2_5.Text = mnuItemNominalWeight(5) & " " & NominalWeightSign
            If mnuItemNominalWeight(6) <> "" Then frmPipedata.Btn2_6.Text = mnuItemNominalWeight(6) & " " & NominalWeightSign
            If mnuItemNominalWeight(7) <> "" Then frmPipedata.Btn2_7.Text = mnuItemNominalWeight(7) & " " & NominalWeightSign
            If mnuItemNominalWeight(8) <> "" Then frmPipedata.Btn2_8.Text = mnuItemNominalWeight(8) & " " & NominalWeightSign
            If mnuItemNominalWeight(9) <> "" Then frmPipedata.Btn2_9.Text = mnuItemNominalWeight(9) & " " & NominalWeightSign
            If mnuItemNominalWeight(10) <> "" Then frmPipedata.Btn2_10.Text = mnuItemNominalWeight(10) & " " & NominalWeightSign
            If mnuItemNominalWeight(11) <> "" Then frmPipedata.Btn2_11.Text = mnuItemNominalWeight(11) & " " & NominalWeightSign
            If mnuItemNominalWeight(12) <> "" Then frmPipedata.Btn2_12.Text = mnuItemNominalWeight(12) & " " & NominalWeightSign
            If mnuItemNominalWeight(13) <> "" Then frmPipedata.Btn2_13.Text = mnuItemNominalWeight(13) & " " & NominalWeightSign
            If mnuItemNominalWeight(14) <> "" Then frmPipedata.Btn2_14.Text = mnuItemNominalWeight(14) & " " & NominalWeightSign
            If mnuItemNominalWeight(15) <> "" Then frmPipedata.Btn2_15.Text = mnuItemNominalWeight(15) & " " & NominalWeightSign
            If mnuItemNominalWeight(16) <> "" Then frmPipedata.Btn2_16.Text = mnuItemNominalWeight(16) & " " & NominalWeightSign
            If mnuItemNominalWeight(17) <> "" Then frmPipedata.Btn2_17.Text = mnuItemNominalWeight(17) & " " & NominalWeightSign
            If mnuItemNominalWeight(18) <> "" Then frmPipedata.Btn2_18.Text = mnuItemNominalWeight(18) & " " & NominalWeightSign
            If mnuItemNominalWeight(19) <> "" Then frmPipedata.Btn2_19.Text = mnuItemNominalWeight(19) & " " & NominalWeightSign
            If mnuItemNominalWeight(20) <> "" Then frmPipedata.Btn2_20.Text = mnuItemNominalWeight(20) & " " & NominalWeightSign
            If mnuItemNominalWeight(21) <> "" Then frmPipedata.Btn2_21.Text = mnuItemNominalWeight(21) & " " & NominalWeightSign
            If mnuItemNominalWeight(22) <> "" Then frmPipedata.Btn2_22.Text = mnuItemNominalWeight(22) & " " & NominalWeightSign
            If mnuItemNominalWeight(23) <> "" Then frmPipedata.Btn2_23.Text = mnuItemNominalWeight(23) & " " & NominalWeightSign
            If mnuItemNominalWeight(24) <> "" Then frmPipedata.Btn2_24.Text = mnuItemNominalWeight(24) & " " & NominalWeightSign
            If mnuItemNominalWeight(25) <> "" Then frmPipedata.Btn2_25.Text = mnuItemNominalWeight(25) & " " & NominalWeightSign
            If mnuItemNominalWeight(26) <> "" Then frmPipedata.Btn2_26.Text = mnuItemNominalWeight(26) & " " & NominalWeightSign
            If mnuItemNominalWeight(27) <> "" Then frmPipedata.Btn2_27.Text = mnuItemNominalWeight(27) & " " & NominalWeightSign
            If mnuItemNominalWeight(28) <> "" Then frmPipedata.Btn2_28.Text = mnuItemNominalWeight(28) & " " & NominalWeightSign
            If mnuItemNominalWeight(29) <> "" Then frmPipedata.Btn2_29.Text = mnuItemNominalWeight(29) & " " & NominalWeightSign
            If mnuItemNominalWeight(30) <> "" Then frmPipedata.Btn2_30.Text = mnuItemNominalWeight(30) & " " & NominalWeightSign
            If mnuItemNominalWeight(31) <> "" Then frmPipedata.Btn2_31.Text = mnuItemNominalWeight(31) & " " & NominalWeightSign
            If mnuItemNominalWeight(32) <> "" Then frmPipedata.Btn2_32.Text = mnuItemNominalWeight(32) & " " & NominalWeightSign
            If mnuItemNominalWeight(33) <> "" Then frmPipedata.Btn2_33.Text = mnuItemNominalWeight(33) & " " & NominalWeightSign
            If mnuItemNominalWeight(34) <> "" Then frmPipedata.Btn2_34.Text = mnuItemNominalWeight(34) & " " & NominalWeightSign
            If mnuItemNominalWeight(35) <> "" Then frmPipedata.Btn2_35.Text = mnuItemNominalWeight(35) & " " & NominalWeightSign
            If mnuItemNominalWeight(36) <> "" Then frmPipedata.Btn2_36.Text = mnuItemNominalWeight(36) & " " & NominalWeightSign
            If mnuItemNominalWeight(37) <> "" Then frmPipedata.Btn2_37.Text = mnuItemNominalWeight(37) & " " & NominalWeightSign

            ' Built the same way as the item labels, so the caption matches the text of the
            ' selected item button.
            frmPipedata.Btn2.Text = mnuItemNominalWeight(NominalWeightIndex) & " " & NominalWeightSign

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Shows a single value instead of a list, so the dropdown arrow is hidden. DesTemp is rounded
    ''' to whole degrees by Math.Round, which rounds halves to even: 72.5 shows as 72 and 73.5 as
    ''' 74. Chr(176) is the degree sign, followed by TempSign.
    ''' </summary>
    Public Sub DesigBtn2ForDesignTemperature()
        Try

            frmPipedata.Btn2.ShowDropDownArrow = False

            frmPipedata.Btn2.Text = Math.Round(DesTemp, 0) & Chr(176) & TempSign
            ' The status label depends on the tab prefix: "Design" for tabs starting with "Fxly"
            ' and "Temperature" for "Ptem". Any other tab leaves the label unchanged.
            If ActiveTab.StartsWith("Fxly") Then
                frmPipedata.StatusStrip_Btn2_Label.Text = "Design"
            End If
            If ActiveTab.StartsWith("Ptem") Then
                frmPipedata.StatusStrip_Btn2_Label.Text = "Temperature"
            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub


    ''' <summary>
    ''' Writes seven fixed class labels into the first seven item buttons and shows the stored
    ''' ASMEClass as the caption. The arrow is hidden, and buttons 8 and above are not touched.
    ''' </summary>
    Public Sub DesigBtn2ForASMEClass()
        Try
            frmPipedata.Btn2.ShowDropDownArrow = False

            frmPipedata.Btn2_1.Text = "150#"
            frmPipedata.Btn2_2.Text = "300#"
            frmPipedata.Btn2_3.Text = "400#"
            frmPipedata.Btn2_4.Text = "600#"
            frmPipedata.Btn2_5.Text = "900#"
            frmPipedata.Btn2_6.Text = "1500#"
            frmPipedata.Btn2_7.Text = "2500#"
            frmPipedata.Btn2.Text = ASMEClass
            frmPipedata.StatusStrip_Btn2_Label.Text = "Class"

            ' The exact, case-sensitive tooltip "Pipe 1 ASME Class" changes the status label to
            ' "Class 1"; every other tooltip leaves it as "Class".
            If frmPipedata.Btn2.ToolTipText = "Pipe 1 ASME Class" Then frmPipedata.StatusStrip_Btn2_Label.Text = "Class 1"

        Catch
            ' A failure here leaves the class labels partly written; the error is handed to
            ' ErrorCatch with ActiveSub set to the active tab.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
