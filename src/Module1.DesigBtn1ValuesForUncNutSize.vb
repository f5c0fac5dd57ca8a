' Fills the numbered size buttons on frmPipedata with values from column ListCol of ActiveDba,
' then shows the currently selected size on the main Btn1 button. Rows are read from
' MinUNC_NutSize through LineQtyDbase1, and each value gets the unit sign appended. On some tabs
' the sign is blanked while the buttons are filled. The method shares module-level state (c, A,
' ListUnitsSign, TempListUnitsSign, ActiveTab, ActiveSub) with the rest of Module1.
Imports System.Windows.Forms.MessageBoxButtons
Imports System.Convert
Imports System.Math
Imports System.Windows.Forms

Imports System.DateTime

Partial Module Module1

    ''' <summary>
    ''' Writes only to frmPipedata and module globals. Buttons with no matching row keep whatever
    ''' text they already had, because nothing here clears them.
    ''' </summary>
    Public Sub DesigBtn1ValuesForUNC_NutSize()
        Try
            'Display Diameter inch value, replace inch with sign

            'Display Diameter inch value
            c = 1
            ' Saves the sign so it can be put back on both the normal path and the Catch path.
            ' Without this, later displays would keep the blanked sign.
            TempListUnitsSign = ListUnitsSign
            ' Tests the first four characters of ActiveTab, so any tab starting with "Grtj" or
            ' "Stus" matches. "Nuts1" must match exactly, so a tab named "Nuts2" keeps its sign.
            If Mid(ActiveTab, 1, 4) = "Grtj" Or Mid(ActiveTab, 1, 4) = "Stus" Or ActiveTab = "Nuts1" Then '07182019, To remove mm after in display value
                ListUnitsSign = ""
            End If
            ' c is the button slot, starting at 1, and Row is the database row. For example, with
            ' MinUNC_NutSize = 5 and LineQtyDbase1 = 10, rows 5 to 10 fill Btn1_1 through Btn1_6.
            ' If MinUNC_NutSize is larger than LineQtyDbase1, no button is written.
            For Row As Object = MinUNC_NutSize To LineQtyDbase1
                ' Each pass matches exactly one of these lines. Once c exceeds 44, rows are still
                ' read but none of them reaches a button.
                If c = 1 Then frmPipedata.Btn1_1.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 2 Then frmPipedata.Btn1_2.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 3 Then frmPipedata.Btn1_3.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 4 Then frmPipedata.Btn1_4.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 5 Then frmPipedata.Btn1_5.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 6 Then frmPipedata.Btn1_6.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 7 Then frmPipedata.Btn1_7.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 8 Then frmPipedata.Btn1_8.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 9 Then frmPipedata.Btn1_9.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 10 Then frmPipedata.Btn1_10.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 11 Then frmPipedata.Btn1_11.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 12 Then frmPipedata.Btn1_12.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 13 Then frmPipedata.Btn1_13.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 14 Then frmPipedata.Btn1_14.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 15 Then frmPipedata.Btn1_15.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 16 Then frmPipedata.Btn1_16.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 17 Then frmPipedata.Btn1_17.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 18 Then frmPipedata.Btn1_18.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 19 Then frmPipedata.Btn1_19.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 20 Then frmPipedata.Btn1_20.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 21 Then frmPipedata.Btn1_21.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 22 Then frmPipedata.Btn1_22.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 23 Then frmPipedata.Btn1_23.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 24 Then frmPipedata.Btn1_24.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 25 Then frmPipedata.Btn1_25.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 26 Then frmPipedata.Btn1_26.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 27 Then frmPipedata.Btn1_27.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 28 Then frmPipedata.Btn1_28.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 29 Then frmPipedata.Btn1_29.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 30 Then frmPipedata.Btn1_30.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 31 Then frmPipedata.Btn1_31.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 32 Then frmPipedata.Btn1_32.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 33 Then frmPipedata.Btn1_33.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 34 Then frmPipedata.Btn1_34.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 35 Then frmPipedata.Btn1_35.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 36 Then frmPipedata.Btn1_36.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 37 Then frmPipedata.Btn1_37.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 38 Then frmPipedata.Btn1_38.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 39 Then frmPipedata.Btn1_39.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 40 Then frmPipedata.Btn1_40.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 41 Then frmPipedata.Btn1_41.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 42 Then frmPipedata.Btn1_42.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 43 Then frmPipedata.Btn1_43.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign
                If c = 44 Then frmPipedata.Btn1_44.Text = ActiveDba(1, Row, ListCol) & ListUnitsSign

                ' Advances the slot together with Row, so the slot always equals Row −
                ' MinUNC_NutSize + 1.
                c = c + 1
            Next Row

            ' A keeps the same text as the main button, for other code in the module that reads
            ' it.
            A = ActiveDba(1, UNC_NutSize, ListCol) & ListUnitsSign
            frmPipedata.Btn1.Text = ActiveDba(1, UNC_NutSize, ListCol) & ListUnitsSign
            ' Restores the sign only after both the size buttons and Btn1 have used the blanked
            ' value.
            ListUnitsSign = TempListUnitsSign
            frmPipedata.StatusStrip_Btn1_Label.Text = "Size" '07242019
        Catch
            ' Puts the saved sign back so that a failure partway through the loop does not leave
            ' it blank for other tabs.
            ListUnitsSign = TempListUnitsSign
            ' Records the current tab in ActiveSub before handing off to ErrorCatch.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

End Module
