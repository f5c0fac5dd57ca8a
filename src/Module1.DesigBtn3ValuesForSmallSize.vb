' Fills the numbered size buttons Btn3_1 to Btn3_44 on frmPipedata from one column of the active
' table, then sets the main Btn3 caption to the row picked by SmallSize. Each value is ActiveDba
' at (1, row, ListCol) with the module-level ListUnitsSign added as a unit suffix. The sub shares
' the counter c, ActiveTab and the sign with the rest of Module1, and blanks the sign for a few
' tables only while it runs. On an error it restores the sign, stores ActiveTab in ActiveSub and
' calls ErrorCatch.
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing
Imports Microsoft.Win32

Partial Module Module1


    '********************************************************************************************
    Public Sub DesigBtn3ValuesForSmallSize()

        ' n is the table row index that the loop walks; it is used both to read ActiveDba and,
        ' through c, to choose a button.
        Dim n As Object
        'Designates all btn3_i.Text =ActiveDba from Active Tab to next empty row

        Try
            ' c is a module-level counter, not a local one. Starting it at 1 puts the first row
            ' read, MinMainSize, on Btn3_1, so the button number is the row minus MinMainSize plus
            ' one.
            c = 1
            ' Both the normal path and the Catch put back this saved copy, so the blanking below
            ' does not carry into other subs.
            TempListUnitsSign = ListUnitsSign
            ' Tables whose tab name starts with Grtj or Stus, or is exactly Nuts1, show values
            ' without the unit suffix. Mid(…, 1, 4) compares only the first four characters, so
            ' "Stus2" matches but "Nuts2" does not.
            If Mid(ActiveTab, 1, 4) = "Grtj" Or Mid(ActiveTab, 1, 4) = "Stus" Or ActiveTab = "Nuts1" Then
                ListUnitsSign = ""
            End If
            ' Walks rows MinMainSize to LineQtyDbase1 inclusive. If LineQtyDbase1 is below
            ' MinMainSize, the body never runs and no numbered button changes. For example,
            ' MinMainSize 3 and LineQtyDbase1 5 write rows 3, 4 and 5 to Btn3_1, Btn3_2 and
            ' Btn3_3. Btn3_4 and up keep their earlier text.
            For n = MinMainSize To LineQtyDbase1

                ' Only one of these tests matches on each pass. There are 44 buttons, so once c
                ' passes 44 the loop still reads the remaining rows but writes them nowhere. With
                ' rows 1 to 50, rows 45 to 50 are not shown.
                If c = 1 Then
                    frmPipedata.Btn3_1.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 2 Then
                    frmPipedata.Btn3_2.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 3 Then
                    frmPipedata.Btn3_3.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 4 Then
                    frmPipedata.Btn3_4.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 5 Then
                    frmPipedata.Btn3_5.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 6 Then
                    frmPipedata.Btn3_6.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 7 Then
                    frmPipedata.Btn3_7.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 8 Then
                    frmPipedata.Btn3_8.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 9 Then
                    frmPipedata.Btn3_9.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 10 Then
                    frmPipedata.Btn3_10.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 11 Then
                    frmPipedata.Btn3_11.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 12 Then
                    frmPipedata.Btn3_12.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 13 Then
                    frmPipedata.Btn3_13.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 14 Then
                    frmPipedata.Btn3_14.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 15 Then
                    frmPipedata.Btn3_15.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 16 Then
                    frmPipedata.Btn3_16.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 17 Then
                    frmPipedata.Btn3_17.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 18 Then
                    frmPipedata.Btn3_18.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 19 Then
                    frmPipedata.Btn3_19.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 20 Then
                    frmPipedata.Btn3_20.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 21 Then
                    frmPipedata.Btn3_21.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 22 Then
                    frmPipedata.Btn3_22.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 23 Then
                    frmPipedata.Btn3_23.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 24 Then
                    frmPipedata.Btn3_24.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 25 Then
                    frmPipedata.Btn3_25.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 26 Then
                    frmPipedata.Btn3_26.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 27 Then
                    frmPipedata.Btn3_27.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 28 Then
                    frmPipedata.Btn3_28.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 29 Then
                    frmPipedata.Btn3_29.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 30 Then
                    frmPipedata.Btn3_30.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 31 Then
                    frmPipedata.Btn3_31.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 32 Then
                    frmPipedata.Btn3_32.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 33 Then
                    frmPipedata.Btn3_33.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 34 Then
                    frmPipedata.Btn3_34.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 35 Then
                    frmPipedata.Btn3_35.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 36 Then
                    frmPipedata.Btn3_36.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 37 Then
                    frmPipedata.Btn3_37.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 38 Then
                    frmPipedata.Btn3_38.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 39 Then
                    frmPipedata.Btn3_39.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 40 Then
                    frmPipedata.Btn3_40.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 41 Then
                    frmPipedata.Btn3_41.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 42 Then
                    frmPipedata.Btn3_42.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 43 Then
                    frmPipedata.Btn3_43.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                If c = 44 Then
                    frmPipedata.Btn3_44.Text = ActiveDba(1, n, ListCol) & ListUnitsSign
                End If
                ' c goes up once per row whether or not a button took the value. After the loop it
                ' equals the number of rows plus one, for example 4 for rows 3 to 5.
                c = c + 1
            Next n
            ' Outside the Piwt tab, Btn3 shows the SmallSize row. The status strip label is set
            ' only when the button's tooltip marks it as the second pipe size.
            If ActiveTab <> "Piwt" Then
                frmPipedata.Btn3.Text = ActiveDba(1, SmallSize, ListCol) & ListUnitsSign
                If frmPipedata.Btn3.ToolTipText = "Pipe 2 Size" Then 'page matches, so write label.
                    frmPipedata.StatusStrip_Btn3_Label.Text = "Size 2" 'If there was mis-match, this will remain cleared
                End If
            End If

            ' On the Piwt tab Btn3 gets the same SmallSize text, but the status strip label is
            ' left untouched.
            If ActiveTab = "Piwt" Then
                frmPipedata.Btn3.Text = ActiveDba(1, SmallSize, ListCol) & ListUnitsSign
            End If

            ' This puts back the sign saved before the table check, so the blanking above lasts
            ' only for this call. The Catch puts it back too.
            ListUnitsSign = TempListUnitsSign

        Catch
            ' The suffix is restored first so that later calls use it correctly, even when a
            ' failure happens part way through and some buttons already hold new text.
            ListUnitsSign = TempListUnitsSign
            ' ActiveSub receives the tab name, not this sub's name, before ErrorCatch handles the
            ' error.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

End Module
