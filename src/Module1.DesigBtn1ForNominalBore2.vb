' Fills a bank of up to 44 Btn1_n controls on frmPipedata with the distinct values in column
' ListCol of ActiveDba, between rows MinMainSize and LineQtyDbase1, each followed by
' ListUnitsSign. It also checks the control whose text equals PipeNominalBore2 joined with the
' same sign. A single pass walks the rows and takes a value only at the last row of a run, where
' the next row differs, so duplicates collapse only when equal values sit next to each other. The
' module-level counter c chooses which control receives the current value. After the loop, Btn1
' shows the stored bore and the status label reads "Size". Any failure goes to ErrorCatch after
' ActiveSub is set to ActiveTab.
Imports System.Data.OleDb
Imports System.Reflection
Imports System.Object
Imports System.Runtime.InteropServices
Imports PipeDataProWebRef
Imports System.Math
Imports Microsoft.Office.Interop

Partial Module Module1

    ''' <summary>
    ''' Must run after ActiveDba, ListCol, MinMainSize, LineQtyDbase1, ListUnitsSign and
    ''' PipeNominalBore2 are set, since it reads all of them and writes only form controls and c.
    ''' Nothing here clears a control first, so any Btn1_n whose number is never reached keeps the
    ''' text and checked state it had before this call.
    ''' </summary>
    Public Sub DesigBtn1ForNominalBore2()
        'This routine gets all the diameter(s) for the selected item off the active database
        Dim a
        ' An exception anywhere in the loop jumps to the Catch, including an index outside
        ' ActiveDba. The controls labelled up to that row stay as they are.
        Try
            ' c is module-level, so it must be reset here on each call. It holds the number of the
            ' next Btn1_n control to fill, and it ends one past the count of distinct values
            ' found.
            c = 1
            ' The range is inclusive. If MinMainSize is greater than LineQtyDbase1, the body never
            ' runs, c stays 1 and only the two lines after the loop take effect. Every pass also
            ' reads row a + 1, so ActiveDba needs a row at LineQtyDbase1 + 1 for the last
            ' comparison.
            For a = MinMainSize To LineQtyDbase1 Step 1
                '********************************************************************************************************************************************
                'This section checks for duplicate diameters in the database
                '********************************************************************************************************************************************
                If c = 1 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    ' A label is written only at the last row of a run of equal values. Example
                    ' with rows 15, 15, 20, then a different value: at the first 15 the next row
                    ' is equal, so nothing is written and c stays 1. At the second 15 the next row
                    ' is 20, so Btn1_1 gets 15 followed by ListUnitsSign and c becomes 2. At 20,
                    ' Btn1_2 gets 20 and c becomes 3.
                    frmPipedata.Btn1_1.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                ' Each block repeats the same test for its own control, so on any row only the
                ' block whose number equals c can fire. Adding a control means adding a matching
                ' block here and another in the checking section below.
                If c = 2 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_2.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 3 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_3.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 4 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_4.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 5 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_5.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 6 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_6.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 7 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_7.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 8 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_8.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 9 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_9.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 10 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_10.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 11 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_11.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 12 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_12.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 13 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_13.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 14 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_14.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 15 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_15.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 16 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_16.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 17 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_17.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 18 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_18.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 19 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_19.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 20 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_20.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 21 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_21.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 22 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_22.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 23 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_23.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 24 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_24.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 25 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_25.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 26 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_26.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 27 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_27.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 28 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_28.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 29 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_29.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 30 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_30.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 31 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_31.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 32 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_32.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 33 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_33.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 34 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_34.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 35 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_35.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 36 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_36.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 37 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_37.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 38 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_38.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 39 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_39.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 40 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_40.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 41 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_41.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 42 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_42.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 43 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    frmPipedata.Btn1_43.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                If c = 44 And ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    ' Btn1_44 is the last control. Once c passes 44 no block matches, so any
                    ' further distinct values are still counted in c but shown nowhere.
                    frmPipedata.Btn1_44.Text = ActiveDba(1, a, ListCol) & ListUnitsSign
                End If
                '********************************************************************************************************************************************
                'This section assigns the stored diameter to the new text box
                '********************************************************************************************************************************************
                If c = 1 And frmPipedata.Btn1_1.Text = PipeNominalBore2 + ListUnitsSign Then
                    ' The match compares text to text, so PipeNominalBore2 joined with
                    ' ListUnitsSign must produce exactly the string built above with &, including
                    ' number formatting. For example, a stored 20.0 does not match a label reading
                    ' 20. Checked is only ever set to True in this routine, never cleared.
                    frmPipedata.Btn1_1.Checked = True
                End If
                ' This test runs on every row, not only at the end of a run. Within a run of
                ' duplicates it therefore compares against whatever text control c already holds
                ' at that moment.
                If c = 2 And frmPipedata.Btn1_2.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_2.Checked = True
                End If
                If c = 3 And frmPipedata.Btn1_3.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_3.Checked = True
                End If
                If c = 4 And frmPipedata.Btn1_4.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_4.Checked = True
                End If
                If c = 5 And frmPipedata.Btn1_5.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_5.Checked = True
                End If
                If c = 6 And frmPipedata.Btn1_6.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_6.Checked = True
                End If
                If c = 7 And frmPipedata.Btn1_7.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_7.Checked = True
                End If
                If c = 8 And frmPipedata.Btn1_8.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_8.Checked = True
                End If
                If c = 9 And frmPipedata.Btn1_9.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_9.Checked = True
                End If
                If c = 10 And frmPipedata.Btn1_10.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_10.Checked = True
                End If
                If c = 11 And frmPipedata.Btn1_11.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_11.Checked = True
                End If
                If c = 12 And frmPipedata.Btn1_12.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_12.Checked = True
                End If
                If c = 13 And frmPipedata.Btn1_13.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_13.Checked = True
                End If
                If c = 14 And frmPipedata.Btn1_14.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_14.Checked = True
                End If
                If c = 15 And frmPipedata.Btn1_15.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_15.Checked = True
                End If
                If c = 16 And frmPipedata.Btn1_16.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_16.Checked = True
                End If
                If c = 17 And frmPipedata.Btn1_17.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_17.Checked = True
                End If
                If c = 18 And frmPipedata.Btn1_18.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_18.Checked = True
                End If
                If c = 19 And frmPipedata.Btn1_19.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_19.Checked = True
                End If
                If c = 20 And frmPipedata.Btn1_20.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_20.Checked = True
                End If
                If c = 21 And frmPipedata.Btn1_21.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_21.Checked = True
                End If
                If c = 22 And frmPipedata.Btn1_22.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_22.Checked = True
                End If
                If c = 23 And frmPipedata.Btn1_23.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_23.Checked = True
                End If
                If c = 24 And frmPipedata.Btn1_24.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_24.Checked = True
                End If
                If c = 25 And frmPipedata.Btn1_25.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_25.Checked = True
                End If
                If c = 26 And frmPipedata.Btn1_26.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_26.Checked = True
                End If
                If c = 27 And frmPipedata.Btn1_27.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_27.Checked = True
                End If
                If c = 28 And frmPipedata.Btn1_28.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_28.Checked = True
                End If
                If c = 29 And frmPipedata.Btn1_29.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_29.Checked = True
                End If
                If c = 30 And frmPipedata.Btn1_30.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_30.Checked = True
                End If
                If c = 31 And frmPipedata.Btn1_31.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_31.Checked = True
                End If
                If c = 32 And frmPipedata.Btn1_32.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_32.Checked = True
                End If
                If c = 33 And frmPipedata.Btn1_33.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_33.Checked = True
                End If
                If c = 34 And frmPipedata.Btn1_34.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_34.Checked = True
                End If
                If c = 35 And frmPipedata.Btn1_35.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_35.Checked = True
                End If
                If c = 36 And frmPipedata.Btn1_36.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_36.Checked = True
                End If
                If c = 37 And frmPipedata.Btn1_37.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_37.Checked = True
                End If
                If c = 38 And frmPipedata.Btn1_38.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_38.Checked = True
                End If
                If c = 39 And frmPipedata.Btn1_39.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_39.Checked = True
                End If
                If c = 40 And frmPipedata.Btn1_40.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_40.Checked = True
                End If
                If c = 41 And frmPipedata.Btn1_41.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_41.Checked = True
                End If
                If c = 42 And frmPipedata.Btn1_42.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_42.Checked = True
                End If
                If c = 43 And frmPipedata.Btn1_43.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_43.Checked = True
                End If
                If c = 44 And frmPipedata.Btn1_44.Text = PipeNominalBore2 + ListUnitsSign Then
                    frmPipedata.Btn1_44.Checked = True
                End If
                ' This is the same difference test as above, and it decides when to move on to the
                ' next control. It has to come after both sections so that the label and the check
                ' for the current value use the same c. In the 15, 15, 20 example, c moves only at
                ' the second 15 and at the 20.
                If ActiveDba(1, a, ListCol) <> ActiveDba(1, a + 1, ListCol) Then
                    ' c only grows, by at most one per row, so it never exceeds the number of rows
                    ' scanned plus one.
                    c = c + 1
                End If
            Next a
            ' Set after the loop whether or not any Btn1_n matched, so Btn1 shows the stored bore
            ' even when that size is not among the database values.
            frmPipedata.Btn1.Text = PipeNominalBore2 + ListUnitsSign
            ' Skipped if the loop throws, since control then passes straight to the Catch.
            frmPipedata.StatusStrip_Btn1_Label.Text = "Size"
        Catch
            ' ActiveSub takes the value of ActiveTab before ErrorCatch runs. The Catch declares no
            ' exception variable, so the exception object itself is not handed on.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


End Module
