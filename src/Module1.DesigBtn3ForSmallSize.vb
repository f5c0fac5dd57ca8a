' Fills a band of size buttons on frmPipedata with labels taken from the shared ActiveDba table,
' then labels the main Btn3 button with the current small-size choice. The row range comes from
' the MainSize row: a scan of its columns gives a default lower bound, and some ActiveTab values
' replace either bound with numbers stored in that row. SmallSize is forced into that range before
' it is displayed. LowerLimit, HigherLimit, SmallSize and c are shared module state, so callers
' see the clamped values afterwards.
Partial Module Module1
    ''' <summary>
    ''' Requires ActiveTab, MainSize, SmallSize, ListCol and ListUnitsSign to be set beforehand; any
    ''' exception is reported through ErrorCatch with ActiveSub set to the current tab.
    ''' </summary>
    Public Sub DesigBtn3ForSmallSize()
        Try
            ' Finds the last column in 6..38 of the MainSize row where a "0" is followed by a
            ' non-"0" value, and sets LowerLimit two below that column; for example, zeros in
            ' columns 6..9 and a value in column 10 give LowerLimit = 8. If no such change is
            ' found, LowerLimit keeps its earlier value.
            For q As Integer = 6 To 38
                A = ActiveDba(1, MainSize, q)
                AnyString = ActiveDba(1, MainSize, q - 1)
                If A <> "0" And AnyString = "0" Then
                    LowerLimit = q - 2
                    A = A
                End If
            Next
            ' The default upper bound is the row just above MainSize.
            HigherLimit = MainSize - 1
            ' For these tabs the bounds are read from fixed columns of the MainSize row instead;
            ' Val turns a non-numeric cell into 0.
            If ActiveTab = "Ftsc14" Then LowerLimit = Val(ActiveDba(1, MainSize, 16)) : HigherLimit = Val(ActiveDba(1, MainSize, 17))
            If ActiveTab = "Ftsc15" Then LowerLimit = Val(ActiveDba(1, MainSize, 19))
            If ActiveTab = "Ftsc16" Then LowerLimit = Val(ActiveDba(1, MainSize, 6)) : HigherLimit = Val(ActiveDba(1, MainSize, 7))
            If ActiveTab = "Ftsc25" Then LowerLimit = Val(ActiveDba(1, MainSize, 6)) : HigherLimit = Val(ActiveDba(1, MainSize, 7))
            If ActiveTab = "Ftsw8" Then LowerLimit = Val(ActiveDba(1, MainSize, 7)) : HigherLimit = Val(ActiveDba(1, MainSize, 8))
            If ActiveTab = "Ftsw10" Then LowerLimit = Val(ActiveDba(1, MainSize, 5)) : HigherLimit = Val(ActiveDba(1, MainSize, 6))
            If ActiveTab = "Ftsw11" Then LowerLimit = Val(ActiveDba(1, MainSize, 4)) : HigherLimit = Val(ActiveDba(1, MainSize, 5))
            If ActiveTab = "Ftsw12" Then LowerLimit = Val(ActiveDba(1, MainSize, 35)) : HigherLimit = Val(ActiveDba(1, MainSize, 36))
            If ActiveTab = "Flre1" Then LowerLimit = 4
            If ActiveTab = "Flre2" Then LowerLimit = 4
            ' The upper bound is applied first and the lower bound second, so if LowerLimit
            ' exceeds HigherLimit, SmallSize ends up equal to LowerLimit.
            If SmallSize > HigherLimit Then SmallSize = HigherLimit
            If SmallSize < LowerLimit Then SmallSize = LowerLimit
            ' c is the button position, counting from 1, that matches row X; for example,
            ' LowerLimit 8 and HigherLimit 12 fill Btn3_1 to Btn3_5 with rows 8 to 12.
            c = 1
            For X As Integer = LowerLimit To HigherLimit
                ' Only positions 1 to 40 have buttons, so rows past the fortieth position set no
                ' text, and buttons above the range keep whatever text they already had.
                If c = 1 Then frmPipedata.Btn3_1.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 2 Then frmPipedata.Btn3_2.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 3 Then frmPipedata.Btn3_3.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 4 Then frmPipedata.Btn3_4.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 5 Then frmPipedata.Btn3_5.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 6 Then frmPipedata.Btn3_6.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 7 Then frmPipedata.Btn3_7.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 8 Then frmPipedata.Btn3_8.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 9 Then frmPipedata.Btn3_9.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 10 Then frmPipedata.Btn3_10.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 11 Then frmPipedata.Btn3_11.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 12 Then frmPipedata.Btn3_12.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 13 Then frmPipedata.Btn3_13.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 14 Then frmPipedata.Btn3_14.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 15 Then frmPipedata.Btn3_15.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 16 Then frmPipedata.Btn3_16.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 17 Then frmPipedata.Btn3_17.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 18 Then frmPipedata.Btn3_18.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 19 Then frmPipedata.Btn3_19.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 20 Then frmPipedata.Btn3_20.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 21 Then frmPipedata.Btn3_21.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 22 Then frmPipedata.Btn3_22.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 23 Then frmPipedata.Btn3_23.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 24 Then frmPipedata.Btn3_24.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 25 Then frmPipedata.Btn3_25.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 26 Then frmPipedata.Btn3_26.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 27 Then frmPipedata.Btn3_27.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 28 Then frmPipedata.Btn3_28.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 29 Then frmPipedata.Btn3_29.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 30 Then frmPipedata.Btn3_30.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 31 Then frmPipedata.Btn3_31.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 32 Then frmPipedata.Btn3_32.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 33 Then frmPipedata.Btn3_33.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 34 Then frmPipedata.Btn3_34.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 35 Then frmPipedata.Btn3_35.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 36 Then frmPipedata.Btn3_36.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 37 Then frmPipedata.Btn3_37.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 38 Then frmPipedata.Btn3_38.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 39 Then frmPipedata.Btn3_39.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                If c = 40 Then frmPipedata.Btn3_40.Text = ActiveDba(1, X, ListCol) & ListUnitsSign
                c = c + 1
            Next
            ' The main button shows the label of the clamped SmallSize row, in the same format as
            ' the band buttons.
            frmPipedata.Btn3.Text = ActiveDba(1, SmallSize, ListCol) & ListUnitsSign
        Catch ex As Exception
            ' Records which tab was active so that ErrorCatch can report where the failure
            ' happened.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
