' Fills the button grid on frmPipedata with the sizes from one column of the active data table and
' shows the selected size on the main button. Rows run from MinISO_NutSize up to LineQtyDbase1,
' and each row's text goes into the next numbered button, Btn1_1 through Btn1_44. ListUnitsSign is
' cleared for certain tabs during the fill. It is put back on both the normal path and the error
' path, so later callers see it unchanged.
Partial Module Module1

    ''' <summary>
    ''' Reads ActiveDba, ListCol, ActiveTab, MinISO_NutSize, LineQtyDbase1 and ISO_NutSize from
    ''' shared state, so those must be set before calling.
    ''' </summary>
    Sub DesigBtn1ValuesForISO_NutSize()
        Try
            ' c is the button slot, kept separate from the data row N because the rows start at
            ' MinISO_NutSize, not at 1.
            c = 1
            ' The saved copy lets both the normal path and the Catch block restore the sign after
            ' it is blanked.
            TempListUnitsSign = ListUnitsSign
            ' Tabs whose first four characters are "Grtj" or "Stus", and the exact tab "Nuts1",
            ' show bare values with no unit sign; Mid with length 4 compares only the prefix.
            If Mid(ActiveTab, 1, 4) = "Grtj" Or Mid(ActiveTab, 1, 4) = "Stus" Or ActiveTab = "Nuts1" Then ListUnitsSign = ""
            ' With MinISO_NutSize = 5 and LineQtyDbase1 = 12, rows 5 to 12 fill Btn1_1 to Btn1_8,
            ' and Btn1_9 onward keep their earlier text; if MinISO_NutSize exceeds LineQtyDbase1
            ' the loop does not run.
            For N As Object = MinISO_NutSize To LineQtyDbase1 Step 1
                ' Only slots 1 to 44 have a button, so rows beyond the 44th are iterated but
                ' written nowhere.
                If c = 1 Then frmPipedata.Btn1_1.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 2 Then frmPipedata.Btn1_2.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 3 Then frmPipedata.Btn1_3.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 4 Then frmPipedata.Btn1_4.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 5 Then frmPipedata.Btn1_5.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 6 Then frmPipedata.Btn1_6.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 7 Then frmPipedata.Btn1_7.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 8 Then frmPipedata.Btn1_8.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 9 Then frmPipedata.Btn1_9.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 10 Then frmPipedata.Btn1_10.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 11 Then frmPipedata.Btn1_11.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 12 Then frmPipedata.Btn1_12.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 13 Then frmPipedata.Btn1_13.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 14 Then frmPipedata.Btn1_14.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 15 Then frmPipedata.Btn1_15.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 16 Then frmPipedata.Btn1_16.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 17 Then frmPipedata.Btn1_17.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 18 Then frmPipedata.Btn1_18.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 19 Then frmPipedata.Btn1_19.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 20 Then frmPipedata.Btn1_20.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 21 Then frmPipedata.Btn1_21.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 22 Then frmPipedata.Btn1_22.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 23 Then frmPipedata.Btn1_23.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 24 Then frmPipedata.Btn1_24.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 25 Then frmPipedata.Btn1_25.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 26 Then frmPipedata.Btn1_26.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 27 Then frmPipedata.Btn1_27.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 28 Then frmPipedata.Btn1_28.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 29 Then frmPipedata.Btn1_29.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 30 Then frmPipedata.Btn1_30.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 31 Then frmPipedata.Btn1_31.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 32 Then frmPipedata.Btn1_32.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 33 Then frmPipedata.Btn1_33.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 34 Then frmPipedata.Btn1_34.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 35 Then frmPipedata.Btn1_35.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 36 Then frmPipedata.Btn1_36.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 37 Then frmPipedata.Btn1_37.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 38 Then frmPipedata.Btn1_38.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 39 Then frmPipedata.Btn1_39.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 40 Then frmPipedata.Btn1_40.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 41 Then frmPipedata.Btn1_41.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 42 Then frmPipedata.Btn1_42.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 43 Then frmPipedata.Btn1_43.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                If c = 44 Then frmPipedata.Btn1_44.Text = ActiveDba(1, N, ListCol) & ListUnitsSign
                ' Advances once per row so that row MinISO_NutSize + k lands in slot k + 1.
                c = c + 1
            Next
            ' The shared variable A gets the same text that the main button shows for the current
            ' ISO_NutSize row.
            A = ActiveDba(1, ISO_NutSize, ListCol) & ListUnitsSign
            frmPipedata.Btn1.Text = ActiveDba(1, ISO_NutSize, ListCol) & ListUnitsSign
            ' Restored only after both the grid and the main button are built, so all of them use
            ' the same sign choice.
            ListUnitsSign = TempListUnitsSign
            frmPipedata.StatusStrip_Btn1_Label.Text = "Size"
        Catch
            ' Restores the sign first, so a failed fill does not leave it blank for the tabs that
            ' cleared it.
            ListUnitsSign = TempListUnitsSign
            ' ActiveSub is set from ActiveTab before ErrorCatch runs, so the error is tied to the
            ' tab that was active.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
End Module
