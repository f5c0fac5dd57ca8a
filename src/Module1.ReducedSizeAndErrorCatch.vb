' Labels the reduced-size button group on the pipe data form from the ReducedSize list, checks the
' button whose label matches the current PipeReducedSize, and shows that value on Btn2 and its
' status label. It relies on shared module state (c, ReducedSizeQty, ReducedSize, PipeReducedSize,
' ListUnitsSign) being set before the call. Any exception in that pass goes to ErrorCatch, which
' tells the user, reloads default settings, saves them and calls Clicker. Before calling
' ErrorCatch, the catch copies ActiveTab into ActiveSub, and the message then names that value.
Option Explicit On

Partial Module Module1

    ''' <summary>
    ''' Labels buttons by position. The i-th size goes to Btn2_c, and c moves in step with i, so c
    ''' always equals i here. For example, with ReducedSize(2) = "3" and ListUnitsSign "in", Btn2_2
    ''' reads "3in". Buttons past ReducedSizeQty keep whatever text they had before, because nothing
    ''' here clears them.
    ''' </summary>
    Public Sub DesigBtn2ForReducedSize()
        Try
            ' c is module-level, so it must be reset before every fill. A value left over from an
            ' earlier caller would shift every label to a later button, or skip the group
            ' entirely.
            c = 1
            ' If ReducedSizeQty is zero or negative the loop body never runs, and only Btn2 and
            ' the status label are set. An index beyond the bounds of ReducedSize throws and lands
            ' in the Catch below.
            For i = 1 To ReducedSizeQty
                ' Only the first 41 buttons are used. Sizes after the 41st still advance c but label
                ' nothing.
                If c = 1 Then frmPipedata.Btn2_1.Text = ReducedSize(i) & ListUnitsSign
                If c = 2 Then frmPipedata.Btn2_2.Text = ReducedSize(i) & ListUnitsSign
                If c = 3 Then frmPipedata.Btn2_3.Text = ReducedSize(i) & ListUnitsSign
                If c = 4 Then frmPipedata.Btn2_4.Text = ReducedSize(i) & ListUnitsSign
                If c = 5 Then frmPipedata.Btn2_5.Text = ReducedSize(i) & ListUnitsSign
                If c = 6 Then frmPipedata.Btn2_6.Text = ReducedSize(i) & ListUnitsSign
                If c = 7 Then frmPipedata.Btn2_7.Text = ReducedSize(i) & ListUnitsSign
                If c = 8 Then frmPipedata.Btn2_8.Text = ReducedSize(i) & ListUnitsSign
                If c = 9 Then frmPipedata.Btn2_9.Text = ReducedSize(i) & ListUnitsSign
                If c = 10 Then frmPipedata.Btn2_10.Text = ReducedSize(i) & ListUnitsSign
                If c = 11 Then frmPipedata.Btn2_11.Text = ReducedSize(i) & ListUnitsSign
                If c = 12 Then frmPipedata.Btn2_12.Text = ReducedSize(i) & ListUnitsSign
                If c = 13 Then frmPipedata.Btn2_13.Text = ReducedSize(i) & ListUnitsSign
                If c = 14 Then frmPipedata.Btn2_14.Text = ReducedSize(i) & ListUnitsSign
                If c = 15 Then frmPipedata.Btn2_15.Text = ReducedSize(i) & ListUnitsSign
                If c = 16 Then frmPipedata.Btn2_16.Text = ReducedSize(i) & ListUnitsSign
                If c = 17 Then frmPipedata.Btn2_17.Text = ReducedSize(i) & ListUnitsSign
                If c = 18 Then frmPipedata.Btn2_18.Text = ReducedSize(i) & ListUnitsSign
                If c = 19 Then frmPipedata.Btn2_19.Text = ReducedSize(i) & ListUnitsSign
                If c = 20 Then frmPipedata.Btn2_20.Text = ReducedSize(i) & ListUnitsSign
                If c = 21 Then frmPipedata.Btn2_21.Text = ReducedSize(i) & ListUnitsSign
                If c = 22 Then frmPipedata.Btn2_22.Text = ReducedSize(i) & ListUnitsSign
                If c = 23 Then frmPipedata.Btn2_23.Text = ReducedSize(i) & ListUnitsSign
                If c = 24 Then frmPipedata.Btn2_24.Text = ReducedSize(i) & ListUnitsSign
                If c = 25 Then frmPipedata.Btn2_25.Text = ReducedSize(i) & ListUnitsSign
                If c = 26 Then frmPipedata.Btn2_26.Text = ReducedSize(i) & ListUnitsSign
                If c = 27 Then frmPipedata.Btn2_27.Text = ReducedSize(i) & ListUnitsSign
                If c = 28 Then frmPipedata.Btn2_28.Text = ReducedSize(i) & ListUnitsSign
                If c = 29 Then frmPipedata.Btn2_29.Text = ReducedSize(i) & ListUnitsSign
                If c = 30 Then frmPipedata.Btn2_30.Text = ReducedSize(i) & ListUnitsSign
                If c = 31 Then frmPipedata.Btn2_31.Text = ReducedSize(i) & ListUnitsSign
                If c = 32 Then frmPipedata.Btn2_32.Text = ReducedSize(i) & ListUnitsSign
                If c = 33 Then frmPipedata.Btn2_33.Text = ReducedSize(i) & ListUnitsSign
                If c = 34 Then frmPipedata.Btn2_34.Text = ReducedSize(i) & ListUnitsSign
                If c = 35 Then frmPipedata.Btn2_35.Text = ReducedSize(i) & ListUnitsSign
                If c = 36 Then frmPipedata.Btn2_36.Text = ReducedSize(i) & ListUnitsSign
                If c = 37 Then frmPipedata.Btn2_37.Text = ReducedSize(i) & ListUnitsSign
                If c = 38 Then frmPipedata.Btn2_38.Text = ReducedSize(i) & ListUnitsSign
                If c = 39 Then frmPipedata.Btn2_39.Text = ReducedSize(i) & ListUnitsSign
                If c = 40 Then frmPipedata.Btn2_40.Text = ReducedSize(i) & ListUnitsSign
                If c = 41 Then frmPipedata.Btn2_41.Text = ReducedSize(i) & ListUnitsSign

                ' This compares the text just written on this same pass, so a button is checked
                ' only when ReducedSize(i) equals PipeReducedSize as strings. "3" and "3.0" would
                ' not match. VB's And does not short-circuit, so every line reads its button's
                ' Text on each pass, but only the line whose number equals c can set Checked. If
                ' the list holds the selected size twice, both matching buttons are set to
                ' checked. No button is unchecked here.
                If c = 1 And frmPipedata.Btn2_1.Text = PipeReducedSize & ListUnitsSign Then _
                                                                            frmPipedata.Btn2_1.Checked = True
                If c = 2 And frmPipedata.Btn2_2.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_2.Checked = True
                If c = 3 And frmPipedata.Btn2_3.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_3.Checked = True
                If c = 4 And frmPipedata.Btn2_4.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_4.Checked = True
                If c = 5 And frmPipedata.Btn2_5.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_5.Checked = True
                If c = 6 And frmPipedata.Btn2_6.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_6.Checked = True
                If c = 7 And frmPipedata.Btn2_7.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_7.Checked = True
                If c = 8 And frmPipedata.Btn2_8.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_8.Checked = True
                If c = 9 And frmPipedata.Btn2_9.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_9.Checked = True
                If c = 10 And frmPipedata.Btn2_10.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_10.Checked = True
                If c = 11 And frmPipedata.Btn2_11.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_11.Checked = True
                If c = 12 And frmPipedata.Btn2_12.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_12.Checked = True
                If c = 13 And frmPipedata.Btn2_13.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_13.Checked = True
                If c = 14 And frmPipedata.Btn2_14.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_14.Checked = True
                If c = 15 And frmPipedata.Btn2_15.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_15.Checked = True
                If c = 16 And frmPipedata.Btn2_16.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_16.Checked = True
                If c = 17 And frmPipedata.Btn2_17.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_17.Checked = True
                If c = 18 And frmPipedata.Btn2_18.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_18.Checked = True
                If c = 19 And frmPipedata.Btn2_19.Text = PipeReducedSize _
                        & ListUnitsSign Then frmPipedata.Btn2_19.Checked = True
                If c = 20 And frmPipedata.Btn2_20.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_20.Checked = True
                If c = 21 And frmPipedata.Btn2_21.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_21.Checked = True
                If c = 22 And frmPipedata.Btn2_22.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_22.Checked = True
                If c = 23 And frmPipedata.Btn2_23.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_23.Checked = True
                If c = 24 And frmPipedata.Btn2_24.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_24.Checked = True
                If c = 25 And frmPipedata.Btn2_25.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_25.Checked = True
                If c = 26 And frmPipedata.Btn2_26.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_26.Checked = True
                If c = 27 And frmPipedata.Btn2_27.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_27.Checked = True
                If c = 28 And frmPipedata.Btn2_28.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_28.Checked = True
                If c = 29 And frmPipedata.Btn2_29.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_29.Checked = True
                If c = 30 And frmPipedata.Btn2_30.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_30.Checked = True
                If c = 31 And frmPipedata.Btn2_31.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_31.Checked = True
                If c = 32 And frmPipedata.Btn2_32.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_32.Checked = True
                If c = 33 And frmPipedata.Btn2_33.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_33.Checked = True
                If c = 34 And frmPipedata.Btn2_34.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_34.Checked = True
                If c = 35 And frmPipedata.Btn2_35.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_35.Checked = True
                If c = 36 And frmPipedata.Btn2_36.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_36.Checked = True
                If c = 37 And frmPipedata.Btn2_37.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_37.Checked = True
                If c = 38 And frmPipedata.Btn2_38.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_38.Checked = True
                If c = 39 And frmPipedata.Btn2_39.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_39.Checked = True
                If c = 40 And frmPipedata.Btn2_40.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_40.Checked = True
                If c = 41 And frmPipedata.Btn2_41.Text = PipeReducedSize & ListUnitsSign Then frmPipedata.Btn2_41.Checked = True
                ' c advances once per size, including sizes beyond the 41st, so it finishes at
                ' ReducedSizeQty + 1.
                c = c + 1
            Next
            ' Btn2 shows PipeReducedSize whether or not any listed size matched it. A size missing
            ' from the list still appears here with no button checked.
            frmPipedata.Btn2.Text = PipeReducedSize & ListUnitsSign
            ' The status label gets fixed text, not a value taken from the list.
            frmPipedata.StatusStrip_Btn2_Label.Text = "Small Size"
        Catch
            ' ErrorCatch builds its message from ActiveSub, so setting it here makes the dialog
            ' name the active tab rather than this method.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Recovery runs in a fixed order. The user is told first, then defaults are loaded, ActiveTab
    ''' is forced to "Flan1", and defaults are loaded again. After that the tab and the settings are
    ''' saved, and Clicker runs last.
    ''' </summary>
    Public Sub ErrorCatch()
        ' MsgBox is modal, so none of the reset steps run until the user dismisses the dialog. The
        ' text uses whatever ActiveSub currently holds, so a caller that skips setting it shows a
        ' value left over from earlier.
        MsgBox("Pipedata-Pro " & VersionNumber & " has encountered a problem at " & ActiveSub & _
               " and needs to re-set using the default settings. We are sorry for the" & _
               " inconvenience. Should this issue persist please contact support@vendor.example")
        ' This first load of defaults happens while ActiveTab still holds the value it had when
        ' the failure occurred.
        AddDefaultSettings()
        ' The active tab is forced to "Flan1" no matter which tab failed. Because this precedes
        ' the second AddDefaultSettings call, that second call sees "Flan1".
        ActiveTab = "Flan1"
        ' The second call runs after the tab change. Reordering these two lines changes which
        ' ActiveTab each call observes.
        AddDefaultSettings()
        ' The forced "Flan1" tab is saved before the settings, so both are stored with the
        ' defaults just loaded.
        SaveActiveTab()
        ' Settings are written only after both default loads have finished, so the saved copy
        ' reflects the full reset.
        SaveSettings()
        ' Clicker runs last, after the defaults and the tab have been saved.
        Clicker()
    End Sub
End Module
