' Fills the wall-thickness menu items on frmPipedata from the WThk arrays and ticks the entry
' whose leading text matches PipeWallThk. Item number a gets the text built from WThk(a),
' Inchsign, a space, then WThk2(a), WThk4(a) and WThk3(a). The arrays must therefore hold WThkQty
' entries, indexed from 1, before this runs. The counter c stays equal to a and picks which of the
' 41 fixed items, Btn2_1 to Btn2_41, is written. Afterwards the main Btn2 caption and the status
' strip label are set. Any exception is handed to ErrorCatch after ActiveSub is set to ActiveTab.
Imports System.Math
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Object
Imports System.Drawing.Printing
Imports System.Drawing.Imaging

Partial Module Module1

    ''' <summary>
    ''' Takes no arguments and returns nothing; it reads WThkQty, the WThk arrays, Inchsign and
    ''' PipeWallThk, and writes only to frmPipedata controls, so those values must be loaded first.
    ''' The counter c is not declared here, so this overwrites whatever value it held before the
    ''' call.
    ''' </summary>
    Public Sub DesigBtn2ForWallThickness()
        ' The Catch below has no exception variable, so the exception object itself is never
        ' passed on to ErrorCatch.
        Try
            '
            ' Populate the wall thickness menu items, and mark the appropriate one as checked.
            '
            c = 1
            ' When WThkQty is zero or negative the loop body never runs, so no item is written or
            ' checked, yet Btn2 and the status label below are still set.
            For a As Integer = 1 To WThkQty
                ' Worked example: with WThk(a) = "0.375" the caption starts "0.375", then Inchsign
                ' and a space, then the other three array entries joined with no separators
                ' between them.
                If c = 1 Then frmPipedata.Btn2_1.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 2 Then frmPipedata.Btn2_2.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 3 Then frmPipedata.Btn2_3.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 4 Then frmPipedata.Btn2_4.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 5 Then frmPipedata.Btn2_5.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 6 Then frmPipedata.Btn2_6.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 7 Then frmPipedata.Btn2_7.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 8 Then frmPipedata.Btn2_8.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 9 Then frmPipedata.Btn2_9.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 10 Then frmPipedata.Btn2_10.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 11 Then frmPipedata.Btn2_11.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 12 Then frmPipedata.Btn2_12.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 13 Then frmPipedata.Btn2_13.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 14 Then frmPipedata.Btn2_14.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 15 Then frmPipedata.Btn2_15.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 16 Then frmPipedata.Btn2_16.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 17 Then frmPipedata.Btn2_17.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 18 Then frmPipedata.Btn2_18.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 19 Then frmPipedata.Btn2_19.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 20 Then frmPipedata.Btn2_20.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 21 Then frmPipedata.Btn2_21.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 22 Then frmPipedata.Btn2_22.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 23 Then frmPipedata.Btn2_23.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 24 Then frmPipedata.Btn2_24.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 25 Then frmPipedata.Btn2_25.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 26 Then frmPipedata.Btn2_26.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 27 Then frmPipedata.Btn2_27.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 28 Then frmPipedata.Btn2_28.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 29 Then frmPipedata.Btn2_29.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 30 Then frmPipedata.Btn2_30.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 31 Then frmPipedata.Btn2_31.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 32 Then frmPipedata.Btn2_32.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 33 Then frmPipedata.Btn2_33.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 34 Then frmPipedata.Btn2_34.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 35 Then frmPipedata.Btn2_35.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 36 Then frmPipedata.Btn2_36.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 37 Then frmPipedata.Btn2_37.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 38 Then frmPipedata.Btn2_38.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 39 Then frmPipedata.Btn2_39.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                If c = 40 Then frmPipedata.Btn2_40.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                ' Only 41 items exist, so when WThkQty is above 41, entries 42 onward match none
                ' of these tests and are not shown. Items past WThkQty are not written by this
                ' loop and keep whatever text they already had.
                If c = 41 Then frmPipedata.Btn2_41.Text = WThk(a) & Inchsign & " " & WThk2(a) & WThk4(a) & WThk3(a)
                '
                ' Mark the item in the list that matches the pipe wall thickness as checked.
                '
                If c = 1 And Trim(Mid(frmPipedata.Btn2_1.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_1.Checked = True
                ' These tests, starting with item 1 just above, compare the first five characters
                ' of the caption just written, after trimming, against PipeWallThk. A
                ' five-character value such as "0.375" fills that slice exactly. A four-character
                ' value such as "0.25" lets the first character of Inchsign into the slice, and
                ' Trim removes it only if it is a space. Because And does not short-circuit, every
                ' test reads its button's Text on each pass, though only the one whose number
                ' equals c can set Checked. Checked is only ever set to True here.
                If c = 2 And Trim(Mid(frmPipedata.Btn2_2.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_2.Checked = True
                If c = 3 And Trim(Mid(frmPipedata.Btn2_3.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_3.Checked = True
                If c = 4 And Trim(Mid(frmPipedata.Btn2_4.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_4.Checked = True
                If c = 5 And Trim(Mid(frmPipedata.Btn2_5.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_5.Checked = True
                If c = 6 And Trim(Mid(frmPipedata.Btn2_6.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_6.Checked = True
                If c = 7 And Trim(Mid(frmPipedata.Btn2_7.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_7.Checked = True
                If c = 8 And Trim(Mid(frmPipedata.Btn2_8.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_8.Checked = True
                If c = 9 And Trim(Mid(frmPipedata.Btn2_9.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_9.Checked = True
                If c = 10 And Trim(Mid(frmPipedata.Btn2_10.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_10.Checked = True
                If c = 11 And Trim(Mid(frmPipedata.Btn2_11.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_11.Checked = True
                If c = 12 And Trim(Mid(frmPipedata.Btn2_12.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_12.Checked = True
                If c = 13 And Trim(Mid(frmPipedata.Btn2_13.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_13.Checked = True
                If c = 14 And Trim(Mid(frmPipedata.Btn2_14.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_14.Checked = True
                If c = 15 And Trim(Mid(frmPipedata.Btn2_15.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_15.Checked = True
                If c = 16 And Trim(Mid(frmPipedata.Btn2_16.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_16.Checked = True
                If c = 17 And Trim(Mid(frmPipedata.Btn2_17.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_17.Checked = True
                If c = 18 And Trim(Mid(frmPipedata.Btn2_18.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_18.Checked = True
                If c = 19 And Trim(Mid(frmPipedata.Btn2_19.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_19.Checked = True
                If c = 20 And Trim(Mid(frmPipedata.Btn2_20.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_20.Checked = True
                If c = 21 And Trim(Mid(frmPipedata.Btn2_21.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_21.Checked = True
                If c = 22 And Trim(Mid(frmPipedata.Btn2_22.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_22.Checked = True
                If c = 23 And Trim(Mid(frmPipedata.Btn2_23.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_23.Checked = True
                If c = 24 And Trim(Mid(frmPipedata.Btn2_24.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_24.Checked = True
                If c = 25 And Trim(Mid(frmPipedata.Btn2_25.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_25.Checked = True
                If c = 26 And Trim(Mid(frmPipedata.Btn2_26.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_26.Checked = True
                If c = 27 And Trim(Mid(frmPipedata.Btn2_27.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_27.Checked = True
                If c = 28 And Trim(Mid(frmPipedata.Btn2_28.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_28.Checked = True
                If c = 29 And Trim(Mid(frmPipedata.Btn2_29.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_29.Checked = True
                If c = 30 And Trim(Mid(frmPipedata.Btn2_30.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_30.Checked = True
                If c = 31 And Trim(Mid(frmPipedata.Btn2_31.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_31.Checked = True
                If c = 32 And Trim(Mid(frmPipedata.Btn2_32.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_32.Checked = True
                If c = 33 And Trim(Mid(frmPipedata.Btn2_33.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_33.Checked = True
                If c = 34 And Trim(Mid(frmPipedata.Btn2_34.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_34.Checked = True
                If c = 35 And Trim(Mid(frmPipedata.Btn2_35.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_35.Checked = True
                If c = 36 And Trim(Mid(frmPipedata.Btn2_36.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_36.Checked = True
                If c = 37 And Trim(Mid(frmPipedata.Btn2_37.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_37.Checked = True
                If c = 38 And Trim(Mid(frmPipedata.Btn2_38.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_38.Checked = True
                If c = 39 And Trim(Mid(frmPipedata.Btn2_39.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_39.Checked = True
                If c = 40 And Trim(Mid(frmPipedata.Btn2_40.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_40.Checked = True
                If c = 41 And Trim(Mid(frmPipedata.Btn2_41.Text, 1, 5)) = PipeWallThk Then frmPipedata.Btn2_41.Checked = True

                ' c advances in step with a, so on pass a it equals a and targets item a.
                c += 1
            Next a
            ' The main button caption comes straight from PipeWallThk, whether or not any item
            ' above matched it.
            frmPipedata.Btn2.Text = PipeWallThk & Inchsign
            ' Set to a fixed caption on every call that reaches this point without an exception.
            frmPipedata.StatusStrip_Btn2_Label.Text = "Wall Thickness"
        Catch
            ' An exception anywhere above skips the remaining items and both caption updates.
            ' ActiveSub takes ActiveTab's value before ErrorCatch is called.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


End Module
