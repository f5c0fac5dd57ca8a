' Fills a bank of up to 44 size buttons on the pipe data form with the distinct values found in
' one column of the active table, then checks the button whose caption matches the current nominal
' bore. The sub walks rows MinMainSize to LineQtyDbase1 of ActiveDba. It treats each run of
' consecutive equal values in column ListCol as one size and uses the module-level counter c to
' pick the button for that run. Captions are the raw value followed by ListUnitsSign, and
' PipeNominalBore gets the same suffix so the two texts can be compared directly. Any exception is
' passed to ErrorCatch after ActiveSub is set from ActiveTab.
Partial Module Module1

    ''' <summary>
    ''' Takes no arguments and returns nothing. Its inputs are module state: ActiveDba, ListCol,
    ''' MinMainSize, LineQtyDbase1, ListUnitsSign and PipeNominalBore. Its outputs are the captions
    ''' and checked states of frmPipedata controls, so those values must be loaded before it is
    ''' called.
    ''' </summary>
    Public Sub DesigBtn1ForNominalBore()
        '-------------------Nominal Bore-----------------
        Dim i
        Try
            ' c is shared module state, not a local. Resetting it to 1 makes every call start
            ' filling from Btn1_1 instead of carrying on from whatever index an earlier call or
            ' other code left behind.
            c = 1

            ' Every pass reads row i + 1 as well as row i, so the final pass reads row
            ' LineQtyDbase1 + 1. The array needs that row, and its value decides whether the last
            ' run of sizes gets a button. If MinMainSize is greater than LineQtyDbase1, the body
            ' never runs and only the Btn1 and status label updates after the loop take effect.
            For i = MinMainSize To LineQtyDbase1 Step 1
                ' A caption is written only on the last row of a run, where the value differs from
                ' the next row. Example: column values 15, 15, 20, 25, 25 on rows 3 to 7, with a
                ' different value on row 8. Row 3 writes nothing, row 4 writes 15 to Btn1_1, row 5
                ' writes 20 to Btn1_2, row 6 writes nothing, and row 7 writes 25 to Btn1_3. VB And
                ' does not short-circuit, so the row comparison is evaluated in every test, even
                ' when c does not match.
                If (c = 1 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    ' The & operator turns the table value into text before appending
                    ' ListUnitsSign. The caption therefore shows the value exactly as it converts
                    ' to a string, and the checking step below relies on that same text.
                    frmPipedata.Btn1_1.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 2 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_2.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 3 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_3.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 4 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_4.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 5 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_5.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 6 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_6.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 7 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_7.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 8 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_8.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 9 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_9.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 10 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_10.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 11 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_11.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 12 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_12.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 13 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_13.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 14 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_14.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 15 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_15.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 16 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_16.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 17 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_17.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 18 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_18.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 19 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_19.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 20 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_20.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 21 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_21.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 22 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_22.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 23 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_23.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 24 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_24.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 25 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_25.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 26 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_26.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 27 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_27.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 28 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_28.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 29 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_29.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 30 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_30.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 31 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_31.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 32 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_32.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 33 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_33.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 34 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_34.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 35 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_35.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 36 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_36.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 37 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_37.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 38 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_38.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 39 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_39.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 40 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_40.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 41 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_41.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 42 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_42.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                If (c = 43 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_43.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                ' The chain ends at 44 buttons. Once c passes 44, later runs still advance c but
                ' get no caption and no check, so sizes beyond the 44th distinct run do not appear
                ' on the form.
                If (c = 44 And ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    frmPipedata.Btn1_44.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                End If
                ' This second chain runs on every row, not only where a run ends. It compares the
                ' current text of button c with the selected nominal bore carrying the same
                ' suffix. The match is on formatted strings, so a table value and PipeNominalBore
                ' that are numerically equal but convert to different text do not match. This sub
                ' only ever sets Checked to True and never clears a button.
                If (c = 1 And frmPipedata.Btn1_1.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_1.Checked = True
                End If
                If (c = 2 And frmPipedata.Btn1_2.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_2.Checked = True
                End If
                If (c = 3 And frmPipedata.Btn1_3.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_3.Checked = True
                End If
                If (c = 4 And frmPipedata.Btn1_4.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_4.Checked = True
                End If
                If (c = 5 And frmPipedata.Btn1_5.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_5.Checked = True
                End If
                If (c = 6 And frmPipedata.Btn1_6.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_6.Checked = True
                End If
                If (c = 7 And frmPipedata.Btn1_7.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_7.Checked = True
                End If
                If (c = 8 And frmPipedata.Btn1_8.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_8.Checked = True
                End If
                If (c = 9 And frmPipedata.Btn1_9.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_9.Checked = True
                End If
                If (c = 10 And frmPipedata.Btn1_10.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_10.Checked = True
                End If
                If (c = 11 And frmPipedata.Btn1_11.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_11.Checked = True
                End If
                If (c = 12 And frmPipedata.Btn1_12.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_12.Checked = True
                End If
                If (c = 13 And frmPipedata.Btn1_13.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_13.Checked = True
                End If
                If (c = 14 And frmPipedata.Btn1_14.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_14.Checked = True
                End If
                If (c = 15 And frmPipedata.Btn1_15.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_15.Checked = True
                End If
                If (c = 16 And frmPipedata.Btn1_16.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_16.Checked = True
                End If
                If (c = 17 And frmPipedata.Btn1_17.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_17.Checked = True
                End If
                If (c = 18 And frmPipedata.Btn1_18.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_18.Checked = True
                End If
                If (c = 19 And frmPipedata.Btn1_19.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_19.Checked = True
                End If
                If (c = 20 And frmPipedata.Btn1_20.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_20.Checked = True
                End If
                If (c = 21 And frmPipedata.Btn1_21.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_21.Checked = True
                End If
                If (c = 22 And frmPipedata.Btn1_22.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_22.Checked = True
                End If
                If (c = 23 And frmPipedata.Btn1_23.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_23.Checked = True
                End If
                If (c = 24 And frmPipedata.Btn1_24.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_24.Checked = True
                End If
                If (c = 25 And frmPipedata.Btn1_25.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_25.Checked = True
                End If
                If (c = 26 And frmPipedata.Btn1_26.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_26.Checked = True
                End If
                If (c = 27 And frmPipedata.Btn1_27.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_27.Checked = True
                End If
                If (c = 28 And frmPipedata.Btn1_28.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_28.Checked = True
                End If
                If (c = 29 And frmPipedata.Btn1_29.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_29.Checked = True
                End If
                If (c = 30 And frmPipedata.Btn1_30.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_30.Checked = True
                End If
                If (c = 31 And frmPipedata.Btn1_31.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_31.Checked = True
                End If
                If (c = 32 And frmPipedata.Btn1_32.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_32.Checked = True
                End If
                If (c = 33 And frmPipedata.Btn1_33.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_33.Checked = True
                End If
                If (c = 34 And frmPipedata.Btn1_34.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_34.Checked = True
                End If
                If (c = 35 And frmPipedata.Btn1_35.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_35.Checked = True
                End If
                If (c = 36 And frmPipedata.Btn1_36.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_36.Checked = True
                End If
                If (c = 37 And frmPipedata.Btn1_37.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_37.Checked = True
                End If
                If (c = 38 And frmPipedata.Btn1_38.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_38.Checked = True
                End If
                If (c = 39 And frmPipedata.Btn1_39.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_39.Checked = True
                End If
                If (c = 40 And frmPipedata.Btn1_40.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_40.Checked = True
                End If
                If (c = 41 And frmPipedata.Btn1_41.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_41.Checked = True
                End If
                If (c = 42 And frmPipedata.Btn1_42.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_42.Checked = True
                End If
                If (c = 43 And frmPipedata.Btn1_43.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_43.Checked = True
                End If
                ' Same test for the last button. Because the check sits after the caption chain
                ' and before c advances, a button filled on this row is compared with its new
                ' caption on the same pass.
                If (c = 44 And frmPipedata.Btn1_44.Text = PipeNominalBore & ListUnitsSign) Then
                    frmPipedata.Btn1_44.Checked = True
                End If
                ' c advances under exactly the same condition that writes a caption, so it always
                ' points at the button that will receive the next run's value. In the example
                ' above, c is 2 after row 4, 3 after row 5, and 4 after row 7. Rows inside a run,
                ' such as rows 3 and 6, leave c unchanged.
                If (ActiveDba(1, i, ListCol) <> ActiveDba(1, i + 1, ListCol)) Then
                    c = c + 1
                End If
            Next
            ' The main Btn1 caption is built from PipeNominalBore and the units suffix, not from
            ' any size button. It shows the current bore even when no button in the bank matched
            ' it, or when the table never held that value.
            frmPipedata.Btn1.Text = PipeNominalBore & ListUnitsSign
            ' Sets a fixed text on the status strip label that belongs to this button bank.
            frmPipedata.StatusStrip_Btn1_Label.Text = "Size"
        Catch
            ' ActiveSub is set before ErrorCatch is called. Any exception jumps here, such as an
            ' index beyond ActiveDba when row i + 1 is read, or a failed late-bound comparison.
            ' The loop then stops where it failed: buttons filled so far keep their new captions,
            ' and the Btn1 and status label updates are skipped.
            ActiveSub = ActiveTab
            ' Error handling is left to ErrorCatch. The sub itself does not rethrow or report
            ' anything, so the caller carries on normally after a failure.
            ErrorCatch()
        End Try
    End Sub
End Module
