' Fills the numbered Btn1_ items on frmPipedata with size entries from ActiveDba, then sets the
' main Btn1 text to the entry at MainSize. Each text is read from page 1 of ActiveDba at column
' ListCol, with ListUnitsSign appended. ListUnitsSign is shared state: it is blanked for some
' tabs, then restored on both the normal and the error path. The last step sets the status label
' from the Btn1 tooltip. Errors record this routine's name in ActiveSub before calling ErrorCatch.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.IO.File


Partial Module Module1

    'This module runs the main frmPipedata and all calculations with arrays 

    Public Sub DesigBtn1ValuesForMainSize()
        'BtnValues creates values for Combobox dropdowns
        Dim sizeRow As Object
        Try
            'For different components
            c = 1
            ' The saved copy lets ListUnitsSign be blanked below and then put back, so other code
            ' keeps the original suffix.
            TempListUnitsSign = ListUnitsSign
            ' Mid takes the first four characters, so any tab name starting with Grtj or Stus
            ' matches, while Nuts must be exactly "Nuts1"; for example "Nuts2" keeps its suffix.
            If Mid(ActiveTab, 1, 4) = "Grtj" Or Mid(ActiveTab, 1, 4) = "Stus" Or ActiveTab = "Nuts1" Then
                ListUnitsSign = ""
            End If
            ' Rows map to buttons in order: with MinMainSize 3 and LineQtyDbase1 10, rows 3 to 10
            ' fill Btn1_1 to Btn1_8, and Btn1_9 onward keep their earlier text. A 45th row or
            ' later matches no button, so nothing shows it. If MinMainSize is above LineQtyDbase1,
            ' the loop body never runs.
            For sizeRow = MinMainSize To LineQtyDbase1
                ' Only the test matching the current c can be true, so each pass writes exactly
                ' one button.
                If c = 1 Then frmPipedata.Btn1_1.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 2 Then frmPipedata.Btn1_2.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 3 Then frmPipedata.Btn1_3.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 4 Then frmPipedata.Btn1_4.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 5 Then frmPipedata.Btn1_5.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 6 Then frmPipedata.Btn1_6.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 7 Then frmPipedata.Btn1_7.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 8 Then frmPipedata.Btn1_8.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 9 Then frmPipedata.Btn1_9.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 10 Then frmPipedata.Btn1_10.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 11 Then frmPipedata.Btn1_11.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 12 Then frmPipedata.Btn1_12.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 13 Then frmPipedata.Btn1_13.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 14 Then frmPipedata.Btn1_14.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 15 Then frmPipedata.Btn1_15.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 16 Then frmPipedata.Btn1_16.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 17 Then frmPipedata.Btn1_17.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 18 Then frmPipedata.Btn1_18.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 19 Then frmPipedata.Btn1_19.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 20 Then frmPipedata.Btn1_20.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 21 Then frmPipedata.Btn1_21.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 22 Then frmPipedata.Btn1_22.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 23 Then frmPipedata.Btn1_23.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 24 Then frmPipedata.Btn1_24.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 25 Then frmPipedata.Btn1_25.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 26 Then frmPipedata.Btn1_26.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 27 Then frmPipedata.Btn1_27.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 28 Then frmPipedata.Btn1_28.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 29 Then frmPipedata.Btn1_29.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 30 Then frmPipedata.Btn1_30.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 31 Then frmPipedata.Btn1_31.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 32 Then frmPipedata.Btn1_32.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 33 Then frmPipedata.Btn1_33.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 34 Then frmPipedata.Btn1_34.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 35 Then frmPipedata.Btn1_35.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 36 Then frmPipedata.Btn1_36.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 37 Then frmPipedata.Btn1_37.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 38 Then frmPipedata.Btn1_38.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 39 Then frmPipedata.Btn1_39.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 40 Then frmPipedata.Btn1_40.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 41 Then frmPipedata.Btn1_41.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign

                If c = 42 Then frmPipedata.Btn1_42.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 43 Then frmPipedata.Btn1_43.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                If c = 44 Then frmPipedata.Btn1_44.Text = ActiveDba(1, sizeRow, ListCol) & ListUnitsSign
                ' Moving c forward once per row keeps the button index equal to the row's position
                ' after MinMainSize.
                c = c + 1
            Next

            'For Main Label and textbox must be less one as starts at 1
            If ActiveTab <> "Piwt" And ActiveTab <> "Fswa" Then
                ' A gets the same text as Btn1, but only here, so on the Piwt and Fswa tabs A
                ' keeps whatever value it held before this call.
                A = ActiveDba(1, MainSize, ListCol) & ListUnitsSign 'Points to correct main size in array
                frmPipedata.Btn1.Text = ActiveDba(1, MainSize, ListCol) & ListUnitsSign
            End If
            ' These two tabs update only the button and leave A unchanged.
            If ActiveTab = "Piwt" Or ActiveTab = "Fswa" Then
                frmPipedata.Btn1.Text = ActiveDba(1, MainSize, ListCol) & ListUnitsSign
            End If


            ' The suffix is put back before returning so later routines see the unit sign, even
            ' when this call blanked it.
            ListUnitsSign = TempListUnitsSign

            'User can change sizes to suit labour saving and use of tabs in weld sizes
            'This changes Main label and textbox to Column 1 in labour
            frmPipedata.StatusStrip_Btn1_Label.Text = "Size"
            ' The label reads "Size" by default and becomes "Size 1" only when the tooltip equals
            ' "Pipe 1 Size" exactly.
            If frmPipedata.Btn1.ToolTipText = "Pipe 1 Size" Then
                frmPipedata.StatusStrip_Btn1_Label.Text = "Size 1"
            End If

        Catch
            ' The restore is repeated here so a failure partway through the loop cannot leave
            ' ListUnitsSign blank.
            ListUnitsSign = TempListUnitsSign
            ' ActiveSub is set to this routine's name before control passes to ErrorCatch.
            ActiveSub = "DesigBtn1ValuesForMainSize"
            ErrorCatch()
        End Try
    End Sub


End Module
