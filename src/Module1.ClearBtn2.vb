' Resets a fixed block of 44 buttons, Btn2_1 through Btn2_44, on frmPipedata so that each one has
' no label and is hidden, unchecked and enabled. ClearBtn2 does this in four passes, one per
' property, and each pass walks the buttons in number order. It reads no input and returns
' nothing. Its only shared state is the form's controls and, on failure, the module's ActiveSub
' value, which it sets from ActiveTab before handing off to ErrorCatch.
Imports System.Drawing.Printing

Partial Module Module1

    '##########################################
    'FRONT END SUB ROUTINES
    '##########################################


    'Clear Button Array
    Public Sub ClearBtn2()
        ' One Try covers all four passes, so a failure anywhere stops the rest of the reset. For
        ' example, if setting Btn2_30.Visible throws, buttons 1 to 44 have empty text, buttons 1
        ' to 29 are hidden, buttons 30 to 44 keep their old visibility, and no button is unchecked
        ' or enabled by this call.
        Try
            ' First pass blanks every label, so no text from an earlier fill survives on a button
            ' that is later shown without being relabelled.
            frmPipedata.Btn2_1.Text = ""
            frmPipedata.Btn2_2.Text = ""
            frmPipedata.Btn2_3.Text = ""
            frmPipedata.Btn2_4.Text = ""
            frmPipedata.Btn2_5.Text = ""
            frmPipedata.Btn2_6.Text = ""
            frmPipedata.Btn2_7.Text = ""
            frmPipedata.Btn2_8.Text = ""
            frmPipedata.Btn2_9.Text = ""
            frmPipedata.Btn2_10.Text = ""
            frmPipedata.Btn2_11.Text = ""
            frmPipedata.Btn2_12.Text = ""
            frmPipedata.Btn2_13.Text = ""
            frmPipedata.Btn2_14.Text = ""
            frmPipedata.Btn2_15.Text = ""
            frmPipedata.Btn2_16.Text = ""
            frmPipedata.Btn2_17.Text = ""
            frmPipedata.Btn2_18.Text = ""
            frmPipedata.Btn2_19.Text = ""
            frmPipedata.Btn2_20.Text = ""
            frmPipedata.Btn2_21.Text = ""
            frmPipedata.Btn2_22.Text = ""
            frmPipedata.Btn2_23.Text = ""
            frmPipedata.Btn2_24.Text = ""
            frmPipedata.Btn2_25.Text = ""
            frmPipedata.Btn2_26.Text = ""
            frmPipedata.Btn2_27.Text = ""
            frmPipedata.Btn2_28.Text = ""
            frmPipedata.Btn2_29.Text = ""
            frmPipedata.Btn2_30.Text = ""
            frmPipedata.Btn2_31.Text = ""
            frmPipedata.Btn2_32.Text = ""
            frmPipedata.Btn2_33.Text = ""
            frmPipedata.Btn2_34.Text = ""
            frmPipedata.Btn2_35.Text = ""
            frmPipedata.Btn2_36.Text = ""
            frmPipedata.Btn2_37.Text = ""
            frmPipedata.Btn2_38.Text = ""
            frmPipedata.Btn2_39.Text = ""
            frmPipedata.Btn2_40.Text = ""
            frmPipedata.Btn2_41.Text = ""
            frmPipedata.Btn2_42.Text = ""
            frmPipedata.Btn2_43.Text = ""
            ' The block ends at Btn2_44, and none of the four passes touches a button numbered
            ' beyond that.
            frmPipedata.Btn2_44.Text = ""

            ' Second pass hides all 44 buttons, so after a successful call none of the block shows
            ' until other code sets Visible back to True on the buttons it needs.
            frmPipedata.Btn2_1.Visible = False
            frmPipedata.Btn2_2.Visible = False
            frmPipedata.Btn2_3.Visible = False
            frmPipedata.Btn2_4.Visible = False
            frmPipedata.Btn2_5.Visible = False
            frmPipedata.Btn2_6.Visible = False
            frmPipedata.Btn2_7.Visible = False
            frmPipedata.Btn2_8.Visible = False
            frmPipedata.Btn2_9.Visible = False
            frmPipedata.Btn2_10.Visible = False
            frmPipedata.Btn2_11.Visible = False
            frmPipedata.Btn2_12.Visible = False
            frmPipedata.Btn2_13.Visible = False
            frmPipedata.Btn2_14.Visible = False
            frmPipedata.Btn2_15.Visible = False
            frmPipedata.Btn2_16.Visible = False
            frmPipedata.Btn2_17.Visible = False
            frmPipedata.Btn2_18.Visible = False
            frmPipedata.Btn2_19.Visible = False
            frmPipedata.Btn2_20.Visible = False
            frmPipedata.Btn2_21.Visible = False
            frmPipedata.Btn2_22.Visible = False
            frmPipedata.Btn2_23.Visible = False
            frmPipedata.Btn2_24.Visible = False
            frmPipedata.Btn2_25.Visible = False
            frmPipedata.Btn2_26.Visible = False
            frmPipedata.Btn2_27.Visible = False
            frmPipedata.Btn2_28.Visible = False
            frmPipedata.Btn2_29.Visible = False
            frmPipedata.Btn2_30.Visible = False
            frmPipedata.Btn2_31.Visible = False
            frmPipedata.Btn2_32.Visible = False
            frmPipedata.Btn2_33.Visible = False
            frmPipedata.Btn2_34.Visible = False
            frmPipedata.Btn2_35.Visible = False
            frmPipedata.Btn2_36.Visible = False
            frmPipedata.Btn2_37.Visible = False
            frmPipedata.Btn2_38.Visible = False
            frmPipedata.Btn2_39.Visible = False
            frmPipedata.Btn2_40.Visible = False
            frmPipedata.Btn2_41.Visible = False
            frmPipedata.Btn2_42.Visible = False
            frmPipedata.Btn2_43.Visible = False
            frmPipedata.Btn2_44.Visible = False

            ' Third pass clears any selection. On the standard Windows Forms checkable controls,
            ' changing Checked from True to False raises CheckedChanged, so handlers attached to
            ' these buttons can run during this pass. A button that is already unchecked raises
            ' nothing.
            frmPipedata.Btn2_1.Checked = False
            frmPipedata.Btn2_2.Checked = False
            frmPipedata.Btn2_3.Checked = False
            frmPipedata.Btn2_4.Checked = False
            frmPipedata.Btn2_5.Checked = False
            frmPipedata.Btn2_6.Checked = False
            frmPipedata.Btn2_7.Checked = False
            frmPipedata.Btn2_8.Checked = False
            frmPipedata.Btn2_9.Checked = False
            frmPipedata.Btn2_10.Checked = False
            frmPipedata.Btn2_11.Checked = False
            frmPipedata.Btn2_12.Checked = False
            frmPipedata.Btn2_13.Checked = False
            frmPipedata.Btn2_14.Checked = False
            frmPipedata.Btn2_15.Checked = False
            frmPipedata.Btn2_16.Checked = False
            frmPipedata.Btn2_17.Checked = False
            frmPipedata.Btn2_18.Checked = False
            frmPipedata.Btn2_19.Checked = False
            frmPipedata.Btn2_20.Checked = False
            frmPipedata.Btn2_21.Checked = False
            frmPipedata.Btn2_22.Checked = False
            frmPipedata.Btn2_23.Checked = False
            frmPipedata.Btn2_24.Checked = False
            frmPipedata.Btn2_25.Checked = False
            frmPipedata.Btn2_26.Checked = False
            frmPipedata.Btn2_27.Checked = False
            frmPipedata.Btn2_28.Checked = False
            frmPipedata.Btn2_29.Checked = False
            frmPipedata.Btn2_30.Checked = False
            frmPipedata.Btn2_31.Checked = False
            frmPipedata.Btn2_32.Checked = False
            frmPipedata.Btn2_33.Checked = False
            frmPipedata.Btn2_34.Checked = False
            frmPipedata.Btn2_35.Checked = False
            frmPipedata.Btn2_36.Checked = False
            frmPipedata.Btn2_37.Checked = False
            frmPipedata.Btn2_38.Checked = False
            frmPipedata.Btn2_39.Checked = False
            frmPipedata.Btn2_40.Checked = False
            frmPipedata.Btn2_41.Checked = False
            frmPipedata.Btn2_42.Checked = False
            frmPipedata.Btn2_43.Checked = False
            frmPipedata.Btn2_44.Checked = False

            ' Last pass enables every button and undoes any disabling from earlier use, so each
            ' button later made visible starts out clickable as well as blank and unchecked.
            frmPipedata.Btn2_1.Enabled = True
            frmPipedata.Btn2_2.Enabled = True
            frmPipedata.Btn2_3.Enabled = True
            frmPipedata.Btn2_4.Enabled = True
            frmPipedata.Btn2_5.Enabled = True
            frmPipedata.Btn2_6.Enabled = True
            frmPipedata.Btn2_7.Enabled = True
            frmPipedata.Btn2_8.Enabled = True
            frmPipedata.Btn2_9.Enabled = True
            frmPipedata.Btn2_10.Enabled = True
            frmPipedata.Btn2_11.Enabled = True
            frmPipedata.Btn2_12.Enabled = True
            frmPipedata.Btn2_13.Enabled = True
            frmPipedata.Btn2_14.Enabled = True
            frmPipedata.Btn2_15.Enabled = True
            frmPipedata.Btn2_16.Enabled = True
            frmPipedata.Btn2_17.Enabled = True
            frmPipedata.Btn2_18.Enabled = True
            frmPipedata.Btn2_19.Enabled = True
            frmPipedata.Btn2_20.Enabled = True
            frmPipedata.Btn2_21.Enabled = True
            frmPipedata.Btn2_22.Enabled = True
            frmPipedata.Btn2_23.Enabled = True
            frmPipedata.Btn2_24.Enabled = True
            frmPipedata.Btn2_25.Enabled = True
            frmPipedata.Btn2_26.Enabled = True
            frmPipedata.Btn2_27.Enabled = True
            frmPipedata.Btn2_28.Enabled = True
            frmPipedata.Btn2_29.Enabled = True
            frmPipedata.Btn2_30.Enabled = True
            frmPipedata.Btn2_31.Enabled = True
            frmPipedata.Btn2_32.Enabled = True
            frmPipedata.Btn2_33.Enabled = True
            frmPipedata.Btn2_34.Enabled = True
            frmPipedata.Btn2_35.Enabled = True
            frmPipedata.Btn2_36.Enabled = True
            frmPipedata.Btn2_37.Enabled = True
            frmPipedata.Btn2_38.Enabled = True
            frmPipedata.Btn2_39.Enabled = True
            frmPipedata.Btn2_40.Enabled = True
            frmPipedata.Btn2_41.Enabled = True
            frmPipedata.Btn2_42.Enabled = True
            frmPipedata.Btn2_43.Enabled = True
            frmPipedata.Btn2_44.Enabled = True

        Catch
            ' The bare Catch takes any exception. ActiveSub is assigned before ErrorCatch on the
            ' same line, so ErrorCatch runs with ActiveSub already equal to ActiveTab. The
            ' exception object itself is not passed on, and the sub then returns normally to its
            ' caller.
            ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub

End Module
