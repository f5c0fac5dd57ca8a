' Fills the size-selection buttons on frmPipedata from the active data table, writing one row per
' button and then labelling the main Btn1 with the currently selected row. Rows run from
' MinMainsizeGrtj2 to LineQtyDbase1 and are read from column ListCol of ActiveDba with the first
' index fixed at 1. The shared ListUnitsSign suffix is appended to every label. For certain tabs
' that suffix is blanked for the duration of the call. The original suffix is put back on both the
' success and error paths, so other routines reading ListUnitsSign afterwards see it unchanged.
Partial Module Module1


    Public Sub DesigBtn1ValuesForRXRingSize()

        ' Declared as Object, so the ActiveDba lookups inside the loop are resolved at run time.
        Dim TempMainsizeInter As Object
        Try
            ' c is the button slot number and moves independently of the row index, so the first
            ' row in range always lands on Btn1_1 whatever MinMainsizeGrtj2 is.
            c = 1

            ' Saved so the shared suffix can be restored after it may be blanked on the next line.
            TempListUnitsSign = ListUnitsSign
            ' Tabs whose first four characters are Grtj or Stus, and the tab named exactly Nuts1,
            ' get bare values with no units suffix.
            If Mid(ActiveTab, 1, 4) = "Grtj" Or Mid(ActiveTab, 1, 4) = "Stus" Or ActiveTab = "Nuts1" Then ListUnitsSign = ""

            ' Example: with MinMainsizeGrtj2 = 3 and LineQtyDbase1 = 10, rows 3 to 10 fill Btn1_1
            ' to Btn1_8, and buttons 9 to 44 keep whatever text they had. Only 44 slots exist, so
            ' from the 45th row in range onward c matches no test and those rows are not shown.
            For TempMainsizeInter = MinMainsizeGrtj2 To LineQtyDbase1 Step 1

                If c = 1 Then frmPipedata.Btn1_1.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 2 Then frmPipedata.Btn1_2.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 3 Then frmPipedata.Btn1_3.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 4 Then frmPipedata.Btn1_4.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 5 Then frmPipedata.Btn1_5.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 6 Then frmPipedata.Btn1_6.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 7 Then frmPipedata.Btn1_7.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 8 Then frmPipedata.Btn1_8.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 9 Then frmPipedata.Btn1_9.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 10 Then frmPipedata.Btn1_10.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 11 Then frmPipedata.Btn1_11.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 12 Then frmPipedata.Btn1_12.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 13 Then frmPipedata.Btn1_13.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 14 Then frmPipedata.Btn1_14.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 15 Then frmPipedata.Btn1_15.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 16 Then frmPipedata.Btn1_16.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 17 Then frmPipedata.Btn1_17.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 18 Then frmPipedata.Btn1_18.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 19 Then frmPipedata.Btn1_19.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 20 Then frmPipedata.Btn1_20.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 21 Then frmPipedata.Btn1_21.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 22 Then frmPipedata.Btn1_22.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 23 Then frmPipedata.Btn1_23.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 24 Then frmPipedata.Btn1_24.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 25 Then frmPipedata.Btn1_25.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 26 Then frmPipedata.Btn1_26.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 27 Then frmPipedata.Btn1_27.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 28 Then frmPipedata.Btn1_28.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 29 Then frmPipedata.Btn1_29.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 30 Then frmPipedata.Btn1_30.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 31 Then frmPipedata.Btn1_31.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 32 Then frmPipedata.Btn1_32.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 33 Then frmPipedata.Btn1_33.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 34 Then frmPipedata.Btn1_34.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 35 Then frmPipedata.Btn1_35.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 36 Then frmPipedata.Btn1_36.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 37 Then frmPipedata.Btn1_37.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 38 Then frmPipedata.Btn1_38.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 39 Then frmPipedata.Btn1_39.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 40 Then frmPipedata.Btn1_40.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 41 Then frmPipedata.Btn1_41.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 42 Then frmPipedata.Btn1_42.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 43 Then frmPipedata.Btn1_43.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign
                If c = 44 Then frmPipedata.Btn1_44.Text = ActiveDba(1, TempMainsizeInter, ListCol) & ListUnitsSign

                ' Advances to the next button for the next row, whether or not the current slot
                ' matched a button.
                c = c + 1
            Next 'TempMainsizeInter

            A = ActiveDba(1, MainSizeGrtj2, ListCol) & ListUnitsSign
            A = A

            ' The main button shows the selected row MainSizeGrtj2 using the same suffix rule as
            ' the list buttons.
            frmPipedata.Btn1.Text = ActiveDba(1, MainSizeGrtj2, ListCol) & ListUnitsSign
            ' Restored only after Btn1 is set, because restoring earlier would put the units back
            ' on Btn1 for the tabs that blank them.
            ListUnitsSign = TempListUnitsSign

            frmPipedata.StatusStrip_Btn1_Label.Text = "Size"
        Catch ex As Exception
            ' Restored here as well, so a failure partway through the loop cannot leave the shared
            ' suffix blank.
            ListUnitsSign = TempListUnitsSign
            ' Records this routine's name in ActiveSub before ErrorCatch is called.
            ActiveSub = "DesigBtn1ValuesForRXRingSize"
            ErrorCatch()
        End Try
    End Sub


End Module
