' Fills the captions of up to 44 numbered buttons on frmPipedata with values read from the
' ActiveDba table. Each caption is one row's value in column ListCol, followed by ListUnitsSign.
' Rows run from MinMainSize to the smaller of LineQtyDbase1 and LineQtyDbase3. The counter c,
' ListQty and iRowDbase are not declared here, so they hold shared state. ActiveDba, ListCol,
' ListUnitsSign, MinMainSize and both row counts must be set before the call. Any exception is
' passed to ErrorCatch after ActiveSub is set to ActiveTab.
Partial Module Module1


    ''' <summary>
    ''' Buttons with no matching row keep whatever caption they already had, because only buttons
    ''' reached by the loop are written. If MinMainSize is greater than ListQty, the loop body never
    ''' runs and no caption changes.
    ''' </summary>
    Sub DesigBtn4ValuesForSize()

        Try
            ' The slot counter starts at 1 whatever the starting row is, so the first listed row
            ' always goes to Btn4_1. The caption index is therefore offset from the table row
            ' index by MinMainSize - 1.
            c = 1
            ' The upper row bound is the smaller of the two row counts, so both tables are read
            ' only within rows they both report. For example, LineQtyDbase1 = 10 and LineQtyDbase3
            ' = 8 give ListQty = 8.
            ListQty = LineQtyDbase1
            If LineQtyDbase3 < ListQty Then
                ListQty = LineQtyDbase3
            End If
            ' With MinMainSize = 3 and ListQty = 8, rows 3 to 8 are read into Btn4_1 through
            ' Btn4_6, and c ends at 7.
            For iRowDbase = MinMainSize To ListQty
                ' Exactly one of the 44 tests matches each pass, picking the button whose suffix
                ' equals c. Once c passes 44, no test matches and the remaining rows are read by
                ' the loop but shown on no button.
                If c = 1 Then
                    ' The first index of ActiveDba is always 1 here, and only the row varies. The
                    ' & operator turns the stored value into text before the units sign is
                    ' appended.
                    frmPipedata.Btn4_1.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 2 Then
                    frmPipedata.Btn4_2.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 3 Then
                    frmPipedata.Btn4_3.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 4 Then
                    frmPipedata.Btn4_4.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 5 Then
                    frmPipedata.Btn4_5.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 6 Then
                    frmPipedata.Btn4_6.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 7 Then
                    frmPipedata.Btn4_7.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 8 Then
                    frmPipedata.Btn4_8.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 9 Then
                    frmPipedata.Btn4_9.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 10 Then
                    frmPipedata.Btn4_10.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 11 Then
                    frmPipedata.Btn4_11.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 12 Then
                    frmPipedata.Btn4_12.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 13 Then
                    frmPipedata.Btn4_13.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 14 Then
                    frmPipedata.Btn4_14.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 15 Then
                    frmPipedata.Btn4_15.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 16 Then
                    frmPipedata.Btn4_16.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 17 Then
                    frmPipedata.Btn4_17.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 18 Then
                    frmPipedata.Btn4_18.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 19 Then
                    frmPipedata.Btn4_19.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 20 Then
                    frmPipedata.Btn4_20.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 21 Then
                    frmPipedata.Btn4_21.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 22 Then
                    frmPipedata.Btn4_22.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 23 Then
                    frmPipedata.Btn4_23.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 24 Then
                    frmPipedata.Btn4_24.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 25 Then
                    frmPipedata.Btn4_25.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 26 Then
                    frmPipedata.Btn4_26.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 27 Then
                    frmPipedata.Btn4_27.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 28 Then
                    frmPipedata.Btn4_28.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 29 Then
                    frmPipedata.Btn4_29.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 30 Then
                    frmPipedata.Btn4_30.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 31 Then
                    frmPipedata.Btn4_31.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 32 Then
                    frmPipedata.Btn4_32.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 33 Then
                    frmPipedata.Btn4_33.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 34 Then
                    frmPipedata.Btn4_34.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 35 Then
                    frmPipedata.Btn4_35.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 36 Then
                    frmPipedata.Btn4_36.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 37 Then
                    frmPipedata.Btn4_37.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 38 Then
                    frmPipedata.Btn4_38.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 39 Then
                    frmPipedata.Btn4_39.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 40 Then
                    frmPipedata.Btn4_40.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 41 Then
                    frmPipedata.Btn4_41.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 42 Then
                    frmPipedata.Btn4_42.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 43 Then
                    frmPipedata.Btn4_43.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                If c = 44 Then
                    frmPipedata.Btn4_44.Text = ActiveDba(1, iRowDbase, ListCol) & ListUnitsSign
                End If
                ' The counter advances once per row, whether or not a button matched, so it stays
                ' in step with iRowDbase for the whole loop.
                c += 1
            Next
        Catch ex As Exception
            ' An exception stops the loop partway, so buttons filled before the failing row keep
            ' their new captions and later ones keep their old captions. An index outside the
            ' bounds of ActiveDba would be one way to reach this path.
            ActiveSub = ActiveTab
            ' ActiveSub is assigned first so that it holds the ActiveTab value when ErrorCatch
            ' runs. The exception object itself is not passed on.
            ErrorCatch()
        End Try
    End Sub

End Module
