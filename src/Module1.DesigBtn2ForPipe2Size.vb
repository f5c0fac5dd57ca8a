' Fills the second pipe-size picker on frmPipedata with the sizes allowed for the current main
' size. A lower bound is found by scanning the MainSize row of ActiveDba, the upper bound starts
' at MainSize, and some tabs replace either bound with numbers stored in that same row. SmallSize
' is then clamped into the range, and each size row in the range is written onto Btn2_1 to Btn2_40
' in order. The code reads the globals MainSize, ActiveTab, Units, ListCol and ListUnitsSign, and
' leaves SmallSize, LowerLimit and HigherLimit changed.
Partial Module Module1

    Sub DesigBtn2ForPipe2Size()
        Try

            ' Columns 4 to 38 of the MainSize row are scanned left to right, and each column is
            ' compared with the one before it. If no column matches, LowerLimit keeps whatever
            ' value it held before this call.
            For I = 4 To 38
                ' The Comp1 tab reads table 3 of ActiveDba, and every other tab reads table 1.
                If ActiveTab = "Comp1" Then
                    A = ActiveDba(3, MainSize, I)
                    AnyString = ActiveDba(3, MainSize, I - 1)
                Else
                    A = ActiveDba(1, MainSize, I)
                    AnyString = ActiveDba(1, MainSize, I - 1)
                End If
                ' AnyString2 is the unit-dependent value that also counts as a start marker,
                ' besides "0". If Units is neither "Imperial" nor "Metric", AnyString2 keeps its
                ' previous value.
                If Units = "Imperial" Then AnyString2 = "1"
                If Units = "Metric" Then AnyString2 = "25"

                ' And binds tighter than Or, so this matches a nonzero entry whose previous column
                ' is "0" or AnyString2.
                If A <> "0" And AnyString = "0" Or A <> "0" And AnyString = AnyString2 Then
                    ' The column number is turned into a starting size row by subtracting 2. For
                    ' example, if column 7 is the first nonzero entry after a "0", LowerLimit
                    ' becomes 5.
                    LowerLimit = I - 2
                    Exit For
                End If
            Next I
            HigherLimit = MainSize

            ' For these tabs, the bounds come from fixed columns of the MainSize row and override
            ' the scanned result. Val gives 0 for text that is not numeric.
            If ActiveTab = "Ftsc14" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 16))
                HigherLimit = Val(ActiveDba(1, MainSize, 17))
            End If
            If ActiveTab = "Ftsc15" Then LowerLimit = Val(ActiveDba(1, MainSize, 19))
            If ActiveTab = "Ftsc16" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 6))
                HigherLimit = Val(ActiveDba(1, MainSize, 7))
            End If
            If ActiveTab = "Ftsc25" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 6))
                HigherLimit = Val(ActiveDba(1, MainSize, 7))
            End If
            If ActiveTab = "Ftsw8" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 7))
                HigherLimit = Val(ActiveDba(1, MainSize, 8))
            End If
            If ActiveTab = "Ftsw10" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 5))
                HigherLimit = Val(ActiveDba(1, MainSize, 6))
            End If
            If ActiveTab = "Ftsw11" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 4))
                HigherLimit = Val(ActiveDba(1, MainSize, 5))
            End If
            If ActiveTab = "Ftsw12" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 35))
                HigherLimit = Val(ActiveDba(1, MainSize, 36))
            End If
            ' For the Flre tabs, the lower bound is fixed at row 4 and the upper bound stays at
            ' MainSize.
            If ActiveTab = "Flre1" Then LowerLimit = 4
            If ActiveTab = "Flre2" Then LowerLimit = 4

            ' The upper clamp runs before the lower one, so if LowerLimit exceeds HigherLimit,
            ' SmallSize ends at LowerLimit.
            If SmallSize > HigherLimit Then SmallSize = HigherLimit
            If SmallSize < LowerLimit Then SmallSize = LowerLimit
            c = 1

            ' Only 40 buttons exist, so rows beyond the fortieth in the range are not shown.
            ' Buttons past the end of the range are not cleared here and keep their earlier text.
            For I = LowerLimit To HigherLimit
                If c = 1 Then frmPipedata.Btn2_1.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 2 Then frmPipedata.Btn2_2.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 3 Then frmPipedata.Btn2_3.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 4 Then frmPipedata.Btn2_4.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 5 Then frmPipedata.Btn2_5.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 6 Then frmPipedata.Btn2_6.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 7 Then frmPipedata.Btn2_7.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 8 Then frmPipedata.Btn2_8.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 9 Then frmPipedata.Btn2_9.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 10 Then frmPipedata.Btn2_10.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 11 Then frmPipedata.Btn2_11.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 12 Then frmPipedata.Btn2_12.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 13 Then frmPipedata.Btn2_13.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 14 Then frmPipedata.Btn2_14.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 15 Then frmPipedata.Btn2_15.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 16 Then frmPipedata.Btn2_16.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 17 Then frmPipedata.Btn2_17.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 18 Then frmPipedata.Btn2_18.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 19 Then frmPipedata.Btn2_19.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 20 Then frmPipedata.Btn2_20.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 21 Then frmPipedata.Btn2_21.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 22 Then frmPipedata.Btn2_22.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 23 Then frmPipedata.Btn2_23.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 24 Then frmPipedata.Btn2_24.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 25 Then frmPipedata.Btn2_25.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 26 Then frmPipedata.Btn2_26.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 27 Then frmPipedata.Btn2_27.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 28 Then frmPipedata.Btn2_28.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 29 Then frmPipedata.Btn2_29.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 30 Then frmPipedata.Btn2_30.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 31 Then frmPipedata.Btn2_31.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 32 Then frmPipedata.Btn2_32.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 33 Then frmPipedata.Btn2_33.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 34 Then frmPipedata.Btn2_34.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 35 Then frmPipedata.Btn2_35.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 36 Then frmPipedata.Btn2_36.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 37 Then frmPipedata.Btn2_37.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 38 Then frmPipedata.Btn2_38.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 39 Then frmPipedata.Btn2_39.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                If c = 40 Then frmPipedata.Btn2_40.Text = ActiveDba(1, I, ListCol) & ListUnitsSign
                c = c + 1
            Next
            ' The main Btn2 shows the clamped SmallSize, so it always names a row inside the range
            ' just listed.
            frmPipedata.Btn2.Text = ActiveDba(1, SmallSize, ListCol) & ListUnitsSign
            frmPipedata.StatusStrip_Btn2_Label.Text = "Size 2"
        Catch ex As Exception
            ' ActiveTab is stored in ActiveSub before ErrorCatch is called.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
