' Fills the caption of each numbered size button on frmPipedata from one column of the active data
' table, then shows the current row on the main button and labels the status strip. Rows from
' MinMainsizeGrtj3 to LineQtyDbase1 are laid onto the slots Btn1_1 upward in order, and
' ListUnitsSign is appended to each caption. The units suffix is blanked for certain tabs and put
' back afterwards, on both the normal and the error path, so other routines see the shared suffix
' unchanged. Errors go to ErrorCatch, with ActiveSub naming this routine.
Imports System.Math

Partial Module Module1

    Public Sub DesigBtn1ValuesForBXRingSize()
        Try
            ' c is the button slot number and is kept apart from the row index y, so the first row
            ' shown always lands on Btn1_1 whatever MinMainsizeGrtj3 is.
            c = 1
            ' The shared suffix is saved here because the tab test below may overwrite it, and
            ' both exit paths restore it from this copy.
            TempListUnitsSign = ListUnitsSign
            ' Mid(ActiveTab, 1, 4) takes the first four characters, so any tab whose name starts
            ' with Grtj or Stus matches, while Nuts1 must match exactly. Captions on those tabs
            ' get no units suffix.
            If Mid(ActiveTab, 1, 4) = "Grtj" Or Mid(ActiveTab, 1, 4) = "Stus" Or ActiveTab = "Nuts1" Then
                ListUnitsSign = ""
            End If
            ' Example: with MinMainsizeGrtj3 = 5 and LineQtyDbase1 = 12, rows 5 to 12 fill Btn1_1
            ' to Btn1_8. If the start is greater than the end, the loop does not run and no slot
            ' caption changes.
            For y As Object = MinMainsizeGrtj3 To LineQtyDbase1
                ' Each pass writes only the slot equal to c. Buttons after the last row keep
                ' whatever caption they already had, and rows past the 44th slot match no test, so
                ' they are not shown.
                If c = 1 Then
                    frmPipedata.Btn1_1.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 2 Then
                    frmPipedata.Btn1_2.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 3 Then
                    frmPipedata.Btn1_3.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 4 Then
                    frmPipedata.Btn1_4.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 5 Then
                    frmPipedata.Btn1_5.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 6 Then
                    frmPipedata.Btn1_6.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 7 Then
                    frmPipedata.Btn1_7.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 8 Then
                    frmPipedata.Btn1_8.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 9 Then
                    frmPipedata.Btn1_9.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 10 Then
                    frmPipedata.Btn1_10.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 11 Then
                    frmPipedata.Btn1_11.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 12 Then
                    frmPipedata.Btn1_12.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 13 Then
                    frmPipedata.Btn1_13.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 14 Then
                    frmPipedata.Btn1_14.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 15 Then
                    frmPipedata.Btn1_15.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 16 Then
                    frmPipedata.Btn1_16.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 17 Then
                    frmPipedata.Btn1_17.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 18 Then
                    frmPipedata.Btn1_18.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 19 Then
                    frmPipedata.Btn1_19.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 20 Then
                    frmPipedata.Btn1_20.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 21 Then
                    frmPipedata.Btn1_21.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 22 Then
                    frmPipedata.Btn1_22.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 23 Then
                    frmPipedata.Btn1_23.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 24 Then
                    frmPipedata.Btn1_24.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 25 Then
                    frmPipedata.Btn1_25.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 26 Then
                    frmPipedata.Btn1_26.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 27 Then
                    frmPipedata.Btn1_27.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 28 Then
                    frmPipedata.Btn1_28.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 29 Then
                    frmPipedata.Btn1_29.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 30 Then
                    frmPipedata.Btn1_30.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 31 Then
                    frmPipedata.Btn1_31.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 32 Then
                    frmPipedata.Btn1_32.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 33 Then
                    frmPipedata.Btn1_33.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 34 Then
                    frmPipedata.Btn1_34.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 35 Then
                    frmPipedata.Btn1_35.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 36 Then
                    frmPipedata.Btn1_36.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 37 Then
                    frmPipedata.Btn1_37.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 38 Then
                    frmPipedata.Btn1_38.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 39 Then
                    frmPipedata.Btn1_39.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 40 Then
                    frmPipedata.Btn1_40.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 41 Then
                    frmPipedata.Btn1_41.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 42 Then
                    frmPipedata.Btn1_42.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 43 Then
                    frmPipedata.Btn1_43.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                If c = 44 Then
                    frmPipedata.Btn1_44.Text = ActiveDba(1, y, ListCol) + ListUnitsSign
                End If
                ' c advances once per row, which keeps slot and row in step. After the loop, c
                ' equals the number of rows walked plus one.
                c = c + 1
            Next
            A = ActiveDba(1, MainSizeGrtj3, ListCol) + ListUnitsSign
            A = A
            ' The main button shows the row at MainSizeGrtj3. It uses the same column and the same
            ' suffix rule as the slots, so it reads like the matching slot caption.
            frmPipedata.Btn1.Text = ActiveDba(1, MainSizeGrtj3, ListCol) + ListUnitsSign
            ' The suffix is restored before the status label is set, so the blanking affects only
            ' the captions written above.
            ListUnitsSign = TempListUnitsSign
            frmPipedata.StatusStrip_Btn1_Label.Text = "Size"

        Catch ex As Exception
            ' The suffix is also restored on failure, so an error partway through the loop does
            ' not leave it blank for later routines.
            ListUnitsSign = TempListUnitsSign
            ' ErrorCatch learns which routine failed from the shared ActiveSub value, so this must
            ' be set before the call.
            ActiveSub = "DesigBtn1ValuesForBXRingSize"
            ErrorCatch()
        End Try
    End Sub
End Module
