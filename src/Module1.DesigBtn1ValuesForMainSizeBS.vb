' Fills the size-selection buttons of frmPipedata from column ListCol of the first table in
' ActiveDba, writing the rows from MinMainSizeBS to LineQtyDbase1 into Btn1_1 through Btn1_44 in
' order, then shows the MainSizeBS row on Btn1. It depends on shared module state (ActiveTab,
' ActiveDba, ListCol, ListUnitsSign, the size indexes) being set first. ListUnitsSign is changed
' for the run and put back both on success and in the error handler, which also hands off to
' ErrorCatch.
Partial Module Module1
    Sub DesigBtn1ValuesForMainSizeBS()
        Try
            ' c is the button slot, counted from 1 apart from the row index k. So the first row
            ' shown always lands on Btn1_1, wherever MinMainSizeBS starts.
            c = 1
            ' Saved before any change so the shared unit suffix can be put back at the end or in
            ' the Catch.
            TempListUnitsSign = ListUnitsSign
            ' Mid(ActiveTab, 1, 4) takes the first four characters of the tab name. For tabs
            ' starting "Grtj" or "Stus", or exactly "Nuts1", the values get no unit suffix.
            If Mid(ActiveTab, 1, 4) = "Grtj" Or Mid(ActiveTab, 1, 4) = "Stus" Or ActiveTab = "Nuts1" Then ListUnitsSign = ""
            ' Each row maps to one button. With MinMainSizeBS = 3 and LineQtyDbase1 = 10, rows 3
            ' to 10 fill Btn1_1 to Btn1_8. Btn1_9 to Btn1_44 are not touched and keep their
            ' earlier text. Rows past the 44th slot match no If, so they are read but not shown.
            For k As Object = MinMainSizeBS To LineQtyDbase1 Step 1
                If c = 1 Then frmPipedata.Btn1_1.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 2 Then frmPipedata.Btn1_2.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 3 Then frmPipedata.Btn1_3.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 4 Then frmPipedata.Btn1_4.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 5 Then frmPipedata.Btn1_5.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 6 Then frmPipedata.Btn1_6.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 7 Then frmPipedata.Btn1_7.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 8 Then frmPipedata.Btn1_8.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 9 Then frmPipedata.Btn1_9.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 10 Then frmPipedata.Btn1_10.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 11 Then frmPipedata.Btn1_11.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 12 Then frmPipedata.Btn1_12.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 13 Then frmPipedata.Btn1_13.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 14 Then frmPipedata.Btn1_14.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 15 Then frmPipedata.Btn1_15.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 16 Then frmPipedata.Btn1_16.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 17 Then frmPipedata.Btn1_17.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 18 Then frmPipedata.Btn1_18.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 19 Then frmPipedata.Btn1_19.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 20 Then frmPipedata.Btn1_20.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 21 Then frmPipedata.Btn1_21.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 22 Then frmPipedata.Btn1_22.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 23 Then frmPipedata.Btn1_23.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 24 Then frmPipedata.Btn1_24.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 25 Then frmPipedata.Btn1_25.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 26 Then frmPipedata.Btn1_26.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 27 Then frmPipedata.Btn1_27.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 28 Then frmPipedata.Btn1_28.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 29 Then frmPipedata.Btn1_29.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 30 Then frmPipedata.Btn1_30.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 31 Then frmPipedata.Btn1_31.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 32 Then frmPipedata.Btn1_32.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 33 Then frmPipedata.Btn1_33.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 34 Then frmPipedata.Btn1_34.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 35 Then frmPipedata.Btn1_35.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 36 Then frmPipedata.Btn1_36.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 37 Then frmPipedata.Btn1_37.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 38 Then frmPipedata.Btn1_38.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 39 Then frmPipedata.Btn1_39.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 40 Then frmPipedata.Btn1_40.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 41 Then frmPipedata.Btn1_41.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 42 Then frmPipedata.Btn1_42.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 43 Then frmPipedata.Btn1_43.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                If c = 44 Then frmPipedata.Btn1_44.Text = ActiveDba(1, k, ListCol) & ListUnitsSign
                ' Moves to the next slot whether or not a button was written, so slots stay in
                ' step with rows.
                c = c + 1
            Next
            ' Uses the MainSize row, while Btn1 below uses MainSizeBS; the two indexes can point
            ' at different rows.
            A = ActiveDba(1, MainSize, ListCol) & ListUnitsSign
            ' The main button shows the current selection in the same text form as the list
            ' buttons.
            frmPipedata.Btn1.Text = ActiveDba(1, MainSizeBS, ListCol) & ListUnitsSign
            ' Puts the saved suffix back, so blanking it for the tabs above lasts only for this
            ' fill.
            ListUnitsSign = TempListUnitsSign
            frmPipedata.StatusStrip_Btn1_Label.Text = "Size"
        Catch : ListUnitsSign = TempListUnitsSign : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub
End Module
