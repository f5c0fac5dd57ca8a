' Fills the small-size button panel on frmPipedata with values from ActiveDba column ListCol, then
' sets the main Btn4 caption from the row at SmallSize. The shared ListUnitsSign is saved, may be
' blanked for some tabs, and is put back on both the normal and the error path, so other code sees
' it unchanged. The row range, column and tab come from shared state that must be set before the
' call. Any exception goes to ErrorCatch, with ActiveSub set to the active tab.
Partial Module Module1

    Public Sub DesigBtn4ValuesForSmallSize()
        'see BTN4 UPDATE NOTE When Change Tab

        Try
            Dim i
            ' c counts buttons, not rows, and starts at 1 whatever MinMainSize is. For MinMainSize
            ' 3 and LineQtyDbase1 10, rows 3 to 10 fill Btn4_1 through Btn4_8.
            c = 1
            ' Saved because the next step may blank the shared sign, and both exit paths copy it
            ' back.
            TempListUnitsSign = ListUnitsSign
            ' Tabs whose name starts with Grtj or Stus, and the Nuts1 tab, show values with no
            ' units suffix. Mid with start 1 and length 4 takes the first four characters of the
            ' tab name.
            If Mid(ActiveTab, 1, 4) = "Grtj" Or Mid(ActiveTab, 1, 4) = "Stus" Or ActiveTab = "Nuts1" Then ListUnitsSign = ""

            ' Each pass writes at most one button. Rows after the forty-fourth match none of the
            ' tests and are skipped. If LineQtyDbase1 is below MinMainSize, the loop body never
            ' runs.
            For i = MinMainSize To LineQtyDbase1 Step 1  'sized based on Item codes (lines in the column c of thedatafile
                If c = 1 Then frmPipedata.Btn4_1.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 2 Then frmPipedata.Btn4_2.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 3 Then frmPipedata.Btn4_3.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 4 Then frmPipedata.Btn4_4.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 5 Then frmPipedata.Btn4_5.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 6 Then frmPipedata.Btn4_6.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 7 Then frmPipedata.Btn4_7.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 8 Then frmPipedata.Btn4_8.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 9 Then frmPipedata.Btn4_9.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 10 Then frmPipedata.Btn4_10.Text = ActiveDba(1, i, ListCol) + ListUnitsSign

                If c = 11 Then frmPipedata.Btn4_11.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 12 Then frmPipedata.Btn4_12.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 13 Then frmPipedata.Btn4_13.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 14 Then frmPipedata.Btn4_14.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 15 Then frmPipedata.Btn4_15.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 16 Then frmPipedata.Btn4_16.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 17 Then frmPipedata.Btn4_17.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 18 Then frmPipedata.Btn4_18.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 19 Then frmPipedata.Btn4_19.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 20 Then frmPipedata.Btn4_20.Text = ActiveDba(1, i, ListCol) + ListUnitsSign

                If c = 21 Then frmPipedata.Btn4_21.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 22 Then frmPipedata.Btn4_22.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 23 Then frmPipedata.Btn4_23.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 24 Then frmPipedata.Btn4_24.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 25 Then frmPipedata.Btn4_25.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 26 Then frmPipedata.Btn4_26.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 27 Then frmPipedata.Btn4_27.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 28 Then frmPipedata.Btn4_28.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 29 Then frmPipedata.Btn4_29.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 30 Then frmPipedata.Btn4_30.Text = ActiveDba(1, i, ListCol) + ListUnitsSign

                If c = 31 Then frmPipedata.Btn4_31.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 32 Then frmPipedata.Btn4_32.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 33 Then frmPipedata.Btn4_33.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 34 Then frmPipedata.Btn4_34.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 35 Then frmPipedata.Btn4_35.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 36 Then frmPipedata.Btn4_36.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 37 Then frmPipedata.Btn4_37.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 38 Then frmPipedata.Btn4_38.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 39 Then frmPipedata.Btn4_39.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 40 Then frmPipedata.Btn4_40.Text = ActiveDba(1, i, ListCol) + ListUnitsSign

                If c = 41 Then frmPipedata.Btn4_41.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 42 Then frmPipedata.Btn4_42.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 43 Then frmPipedata.Btn4_43.Text = ActiveDba(1, i, ListCol) + ListUnitsSign
                If c = 44 Then frmPipedata.Btn4_44.Text = ActiveDba(1, i, ListCol) + ListUnitsSign

                ' Advanced once per row so that row and button stay in step.
                c = c + 1
            Next i

            'for only piwt sketch in Small tab
            If ActiveTab <> "Piwt" Then 'fixes the problem of load another tab after displaying a sketch
                ' SmallSize chooses the row shown on the main button, separately from the loop
                ' range above.
                frmPipedata.Btn4.Text = ActiveDba(1, SmallSize, ListCol) + ListUnitsSign
                ' The status label changes only when the tooltip marks this button as the second
                ' pipe size.
                If frmPipedata.Btn4.ToolTipText = "Pipe 2 Size" Then frmPipedata.StatusStrip_Btn4_Label.Text = "Size 2"
            End If

            ' Piwt gets the same caption but leaves the status label as it is.
            If ActiveTab = "Piwt" Then
                frmPipedata.Btn4.Text = ActiveDba(1, SmallSize, ListCol) + ListUnitsSign
            End If

            ' The Catch path restores the sign too.
            ListUnitsSign = TempListUnitsSign

        Catch
            ' Restored first so the shared sign is correct even if a failure happens partway
            ' through the loop.
            ListUnitsSign = TempListUnitsSign
            ' Set before ErrorCatch runs, so it carries the name of the active tab.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


End Module
