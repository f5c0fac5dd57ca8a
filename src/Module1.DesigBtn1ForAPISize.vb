' Labels the API-size buttons on frmPipedata from the active data table. Each row from
' MinMainSizeAPI through LineQtyDbase1 gives its ListCol value, with ListUnitsSign appended, to
' the next numbered Btn1_ button. Btn1 then shows row MainSizeAPI and the status strip names the
' mode. The slot counter c and ListUnitsSign are module-level state shared with other code.
Imports System.Security.Permissions

Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.FileIO.FileSystem

Imports VB = Microsoft.VisualBasic


Partial Module Module1

#Region "Begin Pipedata Pro Modules"

    Sub DesigBtn1ForAPISize()
        Dim i As Object
        Try
            ' c counts button slots separately from the row index i, so with MinMainSizeAPI = 3
            ' and LineQtyDbase1 = 7, rows 3 to 7 fill Btn1_1 to Btn1_5.
            c = 1
            TempListUnitsSign = ListUnitsSign
            For i = MinMainSizeAPI To LineQtyDbase1 Step 1
                ' Only slots 1 to 20 have buttons, so rows past the twentieth are not shown, and
                ' when fewer rows exist the remaining buttons keep their previous text.
                If c = 1 Then frmPipedata.Btn1_1.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 2 Then frmPipedata.Btn1_2.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 3 Then frmPipedata.Btn1_3.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 4 Then frmPipedata.Btn1_4.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 5 Then frmPipedata.Btn1_5.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 6 Then frmPipedata.Btn1_6.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 7 Then frmPipedata.Btn1_7.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 8 Then frmPipedata.Btn1_8.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 9 Then frmPipedata.Btn1_9.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 10 Then frmPipedata.Btn1_10.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 11 Then frmPipedata.Btn1_11.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 12 Then frmPipedata.Btn1_12.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 13 Then frmPipedata.Btn1_13.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 14 Then frmPipedata.Btn1_14.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 15 Then frmPipedata.Btn1_15.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 16 Then frmPipedata.Btn1_16.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 17 Then frmPipedata.Btn1_17.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 18 Then frmPipedata.Btn1_18.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 19 Then frmPipedata.Btn1_19.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                If c = 20 Then frmPipedata.Btn1_20.Text = ActiveDba(1, i, ListCol) & ListUnitsSign
                c = c + 1
            Next
            ' Btn1 shows the selected size row, MainSizeAPI, in the same format as the list
            ' buttons.
            frmPipedata.Btn1.Text = ActiveDba(1, MainSizeAPI, ListCol) & ListUnitsSign
            ListUnitsSign = TempListUnitsSign
            frmPipedata.StatusStrip_Btn1_Label.Text = "API Size"
        Catch ex As Exception
            ' Records the active tab as the failing routine before ErrorCatch handles the
            ' exception.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

#End Region

End Module
