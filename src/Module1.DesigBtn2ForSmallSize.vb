' Fills the small-size picker on frmPipedata. It works out a span of entries in ActiveDba, clamps
' the current SmallSize into that span, labels up to forty Btn2_n buttons with one entry each, and
' shows the chosen entry on Btn2. The span starts from a scan of the MainSize entry and ends at
' MainSize - 1, unless the active tab supplies its own bounds from stored cells. It reads and
' writes module-level state (LowerLimit, HigherLimit, SmallSize, c, A, AnyString, AnyString2), so
' MainSize, ListCol, ListUnitsSign, Units and ActiveTab must be set before the call.
Option Explicit On
Partial Module Module1

#Region "Configuration_data"

#End Region

Sub DesigBtn2ForSmallSize()
        Try
            For Row As Integer = 4 To 38
                ' The loop variable walks the third index here, under second index MainSize.
                ' "Comp1" scans first index 3 and every other tab scans first index 1, although
                ' the button texts below always read first index 1.
                If ActiveTab = "Comp1" Then A = ActiveDba(3, MainSize, Row) : AnyString = ActiveDba(3, MainSize, Row - 1) Else A = ActiveDba(1, MainSize, Row) : AnyString = ActiveDba(1, MainSize, Row - 1)
                ' Units other than these two leave AnyString2 at whatever value it held before.
                If Units = "Imperial" Then AnyString2 = "1"
                If Units = "Metric" Then AnyString2 = "25"
                ' And binds tighter than Or, so this matches the first nonzero value whose
                ' predecessor is "0" or the unit value. A match at Row 10 makes LowerLimit 8. If
                ' nothing matches through 38, LowerLimit keeps its previous value.
                If A <> "0" And AnyString = "0" Or (A <> "0" And AnyString = AnyString2) Then LowerLimit = Row - 2 : Exit For
            Next
            ' Default top of the span, replaced below for tabs that store their own bounds.
            HigherLimit = MainSize - 1
            '''Ftsc14
            If ActiveTab = "Ftsc14" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 16))) : HigherLimit = CInt(Val(ActiveDba(1, MainSize, 17)))
            ' Ftsc15, Flre1 and Flre2 set only the lower bound, so they keep MainSize - 1 as the
            ' upper one. Val returns 0 for text that does not start with a number, which makes
            ' such a bound 0.
            If ActiveTab = "Ftsc15" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 19)))
            '''Ftsc16
            If ActiveTab = "Ftsc16" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 6))) : HigherLimit = CInt(Val(ActiveDba(1, MainSize, 7)))
            '''Ftsc25
            If ActiveTab = "Ftsc25" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 6))) : HigherLimit = CInt(Val(ActiveDba(1, MainSize, 7)))
            '''Ftsw8
            If ActiveTab = "Ftsw8" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 7))) : HigherLimit = CInt(Val(ActiveDba(1, MainSize, 8)))
            If ActiveTab = "Ftsw10" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 5))) : HigherLimit = CInt(Val(ActiveDba(1, MainSize, 6)))
            If ActiveTab = "Ftsw11" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 4))) : HigherLimit = CInt(Val(ActiveDba(1, MainSize, 5)))
            If ActiveTab = "Ftsw12" Then LowerLimit = CInt(Val(ActiveDba(1, MainSize, 35))) : HigherLimit = CInt(Val(ActiveDba(1, MainSize, 36)))
            If ActiveTab = "Flre1" Then LowerLimit = 4
            If ActiveTab = "Flre2" Then LowerLimit = 4
            ' The upper clamp runs first, so if LowerLimit exceeds HigherLimit, SmallSize ends at
            ' LowerLimit. With bounds 5 and 20, a SmallSize of 3 becomes 5 and 25 becomes 20.
            If SmallSize > HigherLimit Then SmallSize = HigherLimit
            If SmallSize < LowerLimit Then SmallSize = LowerLimit
            ' c counts buttons, so the entry at LowerLimit always goes to Btn2_1.
            c = 1
            ' With bounds 5 and 12 the eight entries go to Btn2_1 through Btn2_8. Buttons past the
            ' span keep their old text, and entries past the fortieth get no button.
            For Row As Integer = LowerLimit To HigherLimit
                If c = 1 Then frmPipedata.Btn2_1.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 2 Then frmPipedata.Btn2_2.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 3 Then frmPipedata.Btn2_3.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 4 Then frmPipedata.Btn2_4.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 5 Then frmPipedata.Btn2_5.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 6 Then frmPipedata.Btn2_6.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 7 Then frmPipedata.Btn2_7.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 8 Then frmPipedata.Btn2_8.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 9 Then frmPipedata.Btn2_9.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 10 Then frmPipedata.Btn2_10.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 11 Then frmPipedata.Btn2_11.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 12 Then frmPipedata.Btn2_12.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 13 Then frmPipedata.Btn2_13.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 14 Then frmPipedata.Btn2_14.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 15 Then frmPipedata.Btn2_15.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 16 Then frmPipedata.Btn2_16.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 17 Then frmPipedata.Btn2_17.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 18 Then frmPipedata.Btn2_18.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 19 Then frmPipedata.Btn2_19.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 20 Then frmPipedata.Btn2_20.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 21 Then frmPipedata.Btn2_21.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 22 Then frmPipedata.Btn2_22.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 23 Then frmPipedata.Btn2_23.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 24 Then frmPipedata.Btn2_24.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 25 Then frmPipedata.Btn2_25.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 26 Then frmPipedata.Btn2_26.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 27 Then frmPipedata.Btn2_27.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 28 Then frmPipedata.Btn2_28.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 29 Then frmPipedata.Btn2_29.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 30 Then frmPipedata.Btn2_30.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 31 Then frmPipedata.Btn2_31.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 32 Then frmPipedata.Btn2_32.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 33 Then frmPipedata.Btn2_33.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 34 Then frmPipedata.Btn2_34.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 35 Then frmPipedata.Btn2_35.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 36 Then frmPipedata.Btn2_36.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 37 Then frmPipedata.Btn2_37.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 38 Then frmPipedata.Btn2_38.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 39 Then frmPipedata.Btn2_39.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                If c = 40 Then frmPipedata.Btn2_40.Text = ActiveDba(1, Row, CInt(ListCol)) & ListUnitsSign
                c += 1
            Next
            ' Btn2 shows the clamped SmallSize entry, using the same column and unit suffix as the
            ' list.
            frmPipedata.Btn2.Text = ActiveDba(1, SmallSize, CInt(ListCol)) & ListUnitsSign
            frmPipedata.StatusStrip_Btn2_Label.Text = "Small Size "
        Catch
            ' Any exception stops filling at that point and leaves earlier buttons updated. It
            ' reports through ErrorCatch with ActiveSub set to the tab name.
            ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

End Module
