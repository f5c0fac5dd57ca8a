' Fills the numbered size buttons Btn1_1 to Btn1_44 on frmPipedata with the ListCol values of
' ActiveDba, for rows MinMainSizeGrtj1 through LineQtyDbase1. It then puts the value of row
' MainSizeGrtj1 on the main button Btn1 and labels the status strip "Size". The counter c,
' ListUnitsSign and the table indices are module-level state shared with the rest of Module1.
' ListUnitsSign may be blanked for the duration, so both the normal path and the Catch path put it
' back from TempListUnitsSign.
Partial Module Module1
    ' LOAD MATERIALS LIST AND VARIABLES

    '  ******************************[Grtj]******************************

    Sub DesigBtn1ValuesForRRingSize()
        Try
            ' c is the position of the next button to fill, so it starts at 1 whatever row the
            ' loop starts from.
            c = 1
            TempListUnitsSign = ListUnitsSign
            ' Only the first four characters of the tab name are compared for Grtj and Stus, but
            ' Nuts1 must match in full; on these tabs the labels get no unit suffix.
            If Mid(ActiveTab, 1, 4) = "Grtj" Or Mid(ActiveTab, 1, 4) = "Stus" Or ActiveTab = "Nuts1" Then ListUnitsSign = ""
            ' Row and button advance together: with MinMainSizeGrtj1 = 3 and LineQtyDbase1 = 10,
            ' rows 3 to 10 go to Btn1_1 to Btn1_8. Buttons 9 to 44 keep their earlier text. If the
            ' start row is past LineQtyDbase1, the body never runs.
            For sizeIndex As Object = MinMainSizeGrtj1 To LineQtyDbase1 Step 1

                ' Only the If whose number equals c fires on each pass. Once c passes 44, no
                ' button matches, so any rows left over are skipped without error.
                If c = 1 Then frmPipedata.Btn1_1.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 2 Then frmPipedata.Btn1_2.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 3 Then frmPipedata.Btn1_3.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 4 Then frmPipedata.Btn1_4.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 5 Then frmPipedata.Btn1_5.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 6 Then frmPipedata.Btn1_6.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 7 Then frmPipedata.Btn1_7.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 8 Then frmPipedata.Btn1_8.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 9 Then frmPipedata.Btn1_9.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 10 Then frmPipedata.Btn1_10.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 11 Then frmPipedata.Btn1_11.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 12 Then frmPipedata.Btn1_12.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 13 Then frmPipedata.Btn1_13.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 14 Then frmPipedata.Btn1_14.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 15 Then frmPipedata.Btn1_15.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 16 Then frmPipedata.Btn1_16.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 17 Then frmPipedata.Btn1_17.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 18 Then frmPipedata.Btn1_18.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 19 Then frmPipedata.Btn1_19.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 20 Then frmPipedata.Btn1_20.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 21 Then frmPipedata.Btn1_21.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 22 Then frmPipedata.Btn1_22.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 23 Then frmPipedata.Btn1_23.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 24 Then frmPipedata.Btn1_24.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 25 Then frmPipedata.Btn1_25.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 26 Then frmPipedata.Btn1_26.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 27 Then frmPipedata.Btn1_27.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 28 Then frmPipedata.Btn1_28.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 29 Then frmPipedata.Btn1_29.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 30 Then frmPipedata.Btn1_30.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 31 Then frmPipedata.Btn1_31.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 32 Then frmPipedata.Btn1_32.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 33 Then frmPipedata.Btn1_33.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 34 Then frmPipedata.Btn1_34.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 35 Then frmPipedata.Btn1_35.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 36 Then frmPipedata.Btn1_36.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 37 Then frmPipedata.Btn1_37.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 38 Then frmPipedata.Btn1_38.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 39 Then frmPipedata.Btn1_39.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 40 Then frmPipedata.Btn1_40.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 41 Then frmPipedata.Btn1_41.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 42 Then frmPipedata.Btn1_42.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 43 Then frmPipedata.Btn1_43.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign
                If c = 44 Then frmPipedata.Btn1_44.Text = ActiveDba(1, sizeIndex, ListCol) & ListUnitsSign

                ' Incremented after the button assignments, so the first row lands on Btn1_1
                ' rather than Btn1_2.
                c = c + 1
            Next sizeIndex
            A = ActiveDba(1, MainSizeGrtj1, ListCol) & ListUnitsSign
            frmPipedata.Btn1.Text = ActiveDba(1, MainSizeGrtj1, ListCol) & ListUnitsSign 'Grtj
            ListUnitsSign = TempListUnitsSign
            frmPipedata.StatusStrip_Btn1_Label.Text = "Size"
        Catch
            ' The suffix is restored here too, so a failure part-way through the loop does not
            ' leave it blank for later callers.
            ListUnitsSign = TempListUnitsSign
            ' ActiveSub is set to the current tab before control passes to ErrorCatch.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
