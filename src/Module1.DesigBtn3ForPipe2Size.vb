' Builds the pick list for the second pipe size on frmPipedata's Btn3 menu from the size table
' ActiveDba and the shared settings ActiveTab, MainSize, Units, ListCol and ListUnitsSign, so
' those must be set before it runs. It first scans row MainSize to find the smallest offered size
' and takes MainSize as the largest, then lets certain tabs replace either bound with numbers
' stored in that row. SmallSize is pulled inside the resulting range before the buttons are
' labelled, so the main Btn3 caption always shows a size from the list. LowerLimit, HigherLimit
' and SmallSize are left in shared variables for other code to read.
Partial Module Module1

    Sub DesigBtn3ForPipe2Size()

        'This routine sets up the menu options for Keybutton3

        Try

            Dim Index As Integer

            ' Each entry in row MainSize is compared with the entry just to its left, so the scan
            ' starts at 4 to keep Index - 1 at column 3 or above; Comp1 reads from the table's
            ' first index 3, every other tab from index 1.
            For Index = 4 To 38 ' This the data set used for the normal eight choiices pipesize selectors

                If ActiveTab = "Comp1" Then
                    A = ActiveDba(3, MainSize, Index)
                    AnyString = ActiveDba(3, MainSize, Index - 1)
                Else
                    A = ActiveDba(1, MainSize, Index)
                    AnyString = ActiveDba(1, MainSize, Index - 1)
                End If

                ' If Units is neither value, AnyString2 keeps whatever it held before.
                If Units = "Imperial" Then AnyString2 = "1"
                If Units = "Metric" Then AnyString2 = "25"

                ' And binds tighter than Or, so a column matches when its entry is not "0" and its
                ' left neighbour is "0" or the unit marker. These are string tests, so "0.0" does
                ' not count as "0". If column 10 is the first match, LowerLimit becomes 8. If no
                ' column matches, LowerLimit keeps its earlier value.
                If A <> "0" And AnyString = "0" Or A <> "0" And AnyString = AnyString2 Then
                    LowerLimit = Index - 2
                    Exit For
                End If
            Next
            ' By default the list stops at the main size itself.
            HigherLimit = MainSize
            ' For these tabs the bounds are read from numeric columns of row MainSize. Val reads
            ' only a leading number, and text with no number gives 0. CInt then rounds the value
            ' to a whole number. Ftsc15, Flre1 and Flre2 change only the lower bound.
            If ActiveTab = "Ftsc14" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 16))) : HigherLimit = CInt(Val(ActiveDba(1, MainSize, 17)))
            If ActiveTab = "Ftsc15" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 19)))
            If ActiveTab = "Ftsc16" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 6))) : HigherLimit = CInt(Val(ActiveDba(1, MainSize, 7)))
            If ActiveTab = "Ftsc25" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 6))) : HigherLimit = CInt(Val(ActiveDba(1, MainSize, 7)))
            If ActiveTab = "Ftsw8" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 7))) : HigherLimit = CInt(Val(ActiveDba(1, MainSize, 8)))
            If ActiveTab = "Ftsw10" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 5))) : HigherLimit = CInt(Val(ActiveDba(1, MainSize, 6)))
            If ActiveTab = "Ftsw11" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 4))) : HigherLimit = CInt(Val(ActiveDba(1, MainSize, 5)))
            If ActiveTab = "Ftsw12" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 35))) : HigherLimit = CInt(Val(ActiveDba(1, MainSize, 36)))
            If ActiveTab = "Flre1" Then LowerLimit = 4
            If ActiveTab = "Flre2" Then LowerLimit = 4

            ' The upper clamp runs first, so if LowerLimit ends up above HigherLimit, SmallSize is
            ' set to LowerLimit.
            If SmallSize > HigherLimit Then SmallSize = HigherLimit
            If SmallSize < LowerLimit Then SmallSize = LowerLimit

            ' The count starts at 1, so size LowerLimit goes on Btn3_1. With bounds 8 to 12,
            ' Btn3_1 to Btn3_5 show rows 8 to 12.
            c = 1
            Dim B As Integer
            ' Only 40 buttons exist, so sizes past the 40th get no button. Buttons past the end of
            ' the range keep their old text. If LowerLimit exceeds HigherLimit, no button changes.
            ' Labels always come from the table's first index 1, column ListCol, even on Comp1.
            For B = LowerLimit To HigherLimit
                If c = 1 Then frmPipedata.Btn3_1.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 2 Then frmPipedata.Btn3_2.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 3 Then frmPipedata.Btn3_3.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 4 Then frmPipedata.Btn3_4.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 5 Then frmPipedata.Btn3_5.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 6 Then frmPipedata.Btn3_6.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 7 Then frmPipedata.Btn3_7.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 8 Then frmPipedata.Btn3_8.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 9 Then frmPipedata.Btn3_9.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 10 Then frmPipedata.Btn3_10.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 11 Then frmPipedata.Btn3_11.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 12 Then frmPipedata.Btn3_12.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 13 Then frmPipedata.Btn3_13.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 14 Then frmPipedata.Btn3_14.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 15 Then frmPipedata.Btn3_15.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 16 Then frmPipedata.Btn3_16.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 17 Then frmPipedata.Btn3_17.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 18 Then frmPipedata.Btn3_18.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 19 Then frmPipedata.Btn3_19.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 20 Then frmPipedata.Btn3_20.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 21 Then frmPipedata.Btn3_21.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 22 Then frmPipedata.Btn3_22.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 23 Then frmPipedata.Btn3_23.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 24 Then frmPipedata.Btn3_24.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 25 Then frmPipedata.Btn3_25.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 26 Then frmPipedata.Btn3_26.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 27 Then frmPipedata.Btn3_27.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 28 Then frmPipedata.Btn3_28.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 29 Then frmPipedata.Btn3_29.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 30 Then frmPipedata.Btn3_30.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 31 Then frmPipedata.Btn3_31.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 32 Then frmPipedata.Btn3_32.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 33 Then frmPipedata.Btn3_33.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 34 Then frmPipedata.Btn3_34.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 35 Then frmPipedata.Btn3_35.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 36 Then frmPipedata.Btn3_36.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 37 Then frmPipedata.Btn3_37.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 38 Then frmPipedata.Btn3_38.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 39 Then frmPipedata.Btn3_39.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                If c = 40 Then frmPipedata.Btn3_40.Text = ActiveDba(1, B, ListCol) & ListUnitsSign
                c = c + 1
            Next
            ' This runs after the clamp, so the caption shows a size inside the listed range.
            frmPipedata.Btn3.Text = ActiveDba(1, SmallSize, ListCol) & ListUnitsSign

            frmPipedata.StatusStrip_Btn3_Label.Text = "Size 2"

        Catch ex As Exception
            ' ActiveSub is set to the tab name before ErrorCatch is called.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


End Module
