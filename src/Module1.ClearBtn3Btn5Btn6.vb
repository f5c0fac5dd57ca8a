' Resets three numbered groups of buttons on frmPipedata to a blank starting state. ClearBtn3
' handles Btn3_1 through Btn3_44, and ClearBtn5 and ClearBtn6 handle nine buttons each. Each
' routine makes four passes over its group: it empties Text, hides the button, unchecks it and
' enables it, so a later caller only has to fill in text and show the buttons it needs. The
' routines share no state with each other and can be called in any order. Failures are not
' rethrown; each routine copies ActiveTab into ActiveSub and calls ErrorCatch, then returns
' normally.
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks


Partial Module Module1

#Region "Button Clearing"
    ''' <summary>
    ''' Clears the 44-button group. All four passes run in sequence inside one Try, so an exception
    ''' on any control stops the routine at that point. Every earlier pass, and the buttons already
    ''' done in the current pass, stay reset, while the remaining buttons keep their old state,
    ''' because nothing in the Catch undoes the partial work.
    ''' </summary>
    Public Sub ClearBtn3()
        Try
            ' Pass one empties the captions, so no label from a previous display survives, even
            ' while the button is hidden.
            frmPipedata.Btn3_1.Text = ""
            frmPipedata.Btn3_2.Text = ""
            frmPipedata.Btn3_3.Text = ""
            frmPipedata.Btn3_4.Text = ""
            frmPipedata.Btn3_5.Text = ""
            frmPipedata.Btn3_6.Text = ""
            frmPipedata.Btn3_7.Text = ""
            frmPipedata.Btn3_8.Text = ""
            frmPipedata.Btn3_9.Text = ""
            frmPipedata.Btn3_10.Text = ""
            frmPipedata.Btn3_11.Text = ""
            frmPipedata.Btn3_12.Text = ""
            frmPipedata.Btn3_13.Text = ""
            frmPipedata.Btn3_14.Text = ""
            frmPipedata.Btn3_15.Text = ""
            frmPipedata.Btn3_16.Text = ""
            frmPipedata.Btn3_17.Text = ""
            frmPipedata.Btn3_18.Text = ""
            frmPipedata.Btn3_19.Text = ""
            frmPipedata.Btn3_20.Text = ""
            frmPipedata.Btn3_21.Text = ""
            frmPipedata.Btn3_22.Text = ""
            frmPipedata.Btn3_23.Text = ""
            frmPipedata.Btn3_24.Text = ""
            frmPipedata.Btn3_25.Text = ""
            frmPipedata.Btn3_26.Text = ""
            frmPipedata.Btn3_27.Text = ""
            frmPipedata.Btn3_28.Text = ""
            frmPipedata.Btn3_29.Text = ""
            frmPipedata.Btn3_30.Text = ""
            frmPipedata.Btn3_31.Text = ""
            frmPipedata.Btn3_32.Text = ""
            frmPipedata.Btn3_33.Text = ""
            frmPipedata.Btn3_34.Text = ""
            frmPipedata.Btn3_35.Text = ""
            frmPipedata.Btn3_36.Text = ""
            frmPipedata.Btn3_37.Text = ""
            frmPipedata.Btn3_38.Text = ""
            frmPipedata.Btn3_39.Text = ""
            frmPipedata.Btn3_40.Text = ""
            frmPipedata.Btn3_41.Text = ""
            frmPipedata.Btn3_42.Text = ""
            frmPipedata.Btn3_43.Text = ""
            frmPipedata.Btn3_44.Text = ""

            ' Pass two hides every button in the group; a caller must set Visible back to True on
            ' each button it fills, or that button stays out of view.
            frmPipedata.Btn3_1.Visible = False
            frmPipedata.Btn3_2.Visible = False
            frmPipedata.Btn3_3.Visible = False
            frmPipedata.Btn3_4.Visible = False
            frmPipedata.Btn3_5.Visible = False
            frmPipedata.Btn3_6.Visible = False
            frmPipedata.Btn3_7.Visible = False
            frmPipedata.Btn3_8.Visible = False
            frmPipedata.Btn3_9.Visible = False
            frmPipedata.Btn3_10.Visible = False
            frmPipedata.Btn3_11.Visible = False
            frmPipedata.Btn3_12.Visible = False
            frmPipedata.Btn3_13.Visible = False
            frmPipedata.Btn3_14.Visible = False
            frmPipedata.Btn3_15.Visible = False
            frmPipedata.Btn3_16.Visible = False
            frmPipedata.Btn3_17.Visible = False
            frmPipedata.Btn3_18.Visible = False
            frmPipedata.Btn3_19.Visible = False
            frmPipedata.Btn3_20.Visible = False
            frmPipedata.Btn3_21.Visible = False
            frmPipedata.Btn3_22.Visible = False
            frmPipedata.Btn3_23.Visible = False
            frmPipedata.Btn3_24.Visible = False
            frmPipedata.Btn3_25.Visible = False
            frmPipedata.Btn3_26.Visible = False
            frmPipedata.Btn3_27.Visible = False
            frmPipedata.Btn3_28.Visible = False
            frmPipedata.Btn3_29.Visible = False
            frmPipedata.Btn3_30.Visible = False
            frmPipedata.Btn3_31.Visible = False
            frmPipedata.Btn3_32.Visible = False
            frmPipedata.Btn3_33.Visible = False
            frmPipedata.Btn3_34.Visible = False
            frmPipedata.Btn3_35.Visible = False
            frmPipedata.Btn3_36.Visible = False
            frmPipedata.Btn3_37.Visible = False
            frmPipedata.Btn3_38.Visible = False
            frmPipedata.Btn3_39.Visible = False
            frmPipedata.Btn3_40.Visible = False
            frmPipedata.Btn3_41.Visible = False
            frmPipedata.Btn3_42.Visible = False
            frmPipedata.Btn3_43.Visible = False
            frmPipedata.Btn3_44.Visible = False

            ' Pass three clears the checked state, so a selection made earlier does not carry over
            ' to the next time the group is shown.
            frmPipedata.Btn3_1.Checked = False
            frmPipedata.Btn3_2.Checked = False
            frmPipedata.Btn3_3.Checked = False
            frmPipedata.Btn3_4.Checked = False
            frmPipedata.Btn3_5.Checked = False
            frmPipedata.Btn3_6.Checked = False
            frmPipedata.Btn3_7.Checked = False
            frmPipedata.Btn3_8.Checked = False
            frmPipedata.Btn3_9.Checked = False
            frmPipedata.Btn3_10.Checked = False
            frmPipedata.Btn3_11.Checked = False
            frmPipedata.Btn3_12.Checked = False
            frmPipedata.Btn3_13.Checked = False
            frmPipedata.Btn3_14.Checked = False
            frmPipedata.Btn3_15.Checked = False
            frmPipedata.Btn3_16.Checked = False
            frmPipedata.Btn3_17.Checked = False
            frmPipedata.Btn3_18.Checked = False
            frmPipedata.Btn3_19.Checked = False
            frmPipedata.Btn3_20.Checked = False
            frmPipedata.Btn3_21.Checked = False
            frmPipedata.Btn3_22.Checked = False
            frmPipedata.Btn3_23.Checked = False
            frmPipedata.Btn3_24.Checked = False
            frmPipedata.Btn3_25.Checked = False
            frmPipedata.Btn3_26.Checked = False
            frmPipedata.Btn3_27.Checked = False
            frmPipedata.Btn3_28.Checked = False
            frmPipedata.Btn3_29.Checked = False
            frmPipedata.Btn3_30.Checked = False
            frmPipedata.Btn3_31.Checked = False
            frmPipedata.Btn3_32.Checked = False
            frmPipedata.Btn3_33.Checked = False
            frmPipedata.Btn3_34.Checked = False
            frmPipedata.Btn3_35.Checked = False
            frmPipedata.Btn3_36.Checked = False
            frmPipedata.Btn3_37.Checked = False
            frmPipedata.Btn3_38.Checked = False
            frmPipedata.Btn3_39.Checked = False
            frmPipedata.Btn3_40.Checked = False
            frmPipedata.Btn3_41.Checked = False
            frmPipedata.Btn3_42.Checked = False
            frmPipedata.Btn3_43.Checked = False
            frmPipedata.Btn3_44.Checked = False

            ' Pass four enables the buttons while they are still hidden, so a button disabled
            ' earlier can be clicked again as soon as a caller shows it, with no separate Enabled
            ' step.
            frmPipedata.Btn3_1.Enabled = True
            frmPipedata.Btn3_2.Enabled = True
            frmPipedata.Btn3_3.Enabled = True
            frmPipedata.Btn3_4.Enabled = True
            frmPipedata.Btn3_5.Enabled = True
            frmPipedata.Btn3_6.Enabled = True
            frmPipedata.Btn3_7.Enabled = True
            frmPipedata.Btn3_8.Enabled = True
            frmPipedata.Btn3_9.Enabled = True
            frmPipedata.Btn3_10.Enabled = True
            frmPipedata.Btn3_11.Enabled = True
            frmPipedata.Btn3_12.Enabled = True
            frmPipedata.Btn3_13.Enabled = True
            frmPipedata.Btn3_14.Enabled = True
            frmPipedata.Btn3_15.Enabled = True
            frmPipedata.Btn3_16.Enabled = True
            frmPipedata.Btn3_17.Enabled = True
            frmPipedata.Btn3_18.Enabled = True
            frmPipedata.Btn3_19.Enabled = True
            frmPipedata.Btn3_20.Enabled = True
            frmPipedata.Btn3_21.Enabled = True
            frmPipedata.Btn3_22.Enabled = True
            frmPipedata.Btn3_23.Enabled = True
            frmPipedata.Btn3_24.Enabled = True
            frmPipedata.Btn3_25.Enabled = True
            frmPipedata.Btn3_26.Enabled = True
            frmPipedata.Btn3_27.Enabled = True
            frmPipedata.Btn3_28.Enabled = True
            frmPipedata.Btn3_29.Enabled = True
            frmPipedata.Btn3_30.Enabled = True
            frmPipedata.Btn3_31.Enabled = True
            frmPipedata.Btn3_32.Enabled = True
            frmPipedata.Btn3_33.Enabled = True
            frmPipedata.Btn3_34.Enabled = True
            frmPipedata.Btn3_35.Enabled = True
            frmPipedata.Btn3_36.Enabled = True
            frmPipedata.Btn3_37.Enabled = True
            frmPipedata.Btn3_38.Enabled = True
            frmPipedata.Btn3_39.Enabled = True
            frmPipedata.Btn3_40.Enabled = True
            frmPipedata.Btn3_41.Enabled = True
            frmPipedata.Btn3_42.Enabled = True
            frmPipedata.Btn3_43.Enabled = True
            frmPipedata.Btn3_44.Enabled = True
        Catch
            ' Any exception from the four passes lands here. ActiveTab is copied into ActiveSub
            ' before ErrorCatch is called, and the routine then returns to its caller instead of
            ' propagating the error.
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same four-pass reset as ClearBtn3 to the nine buttons Btn5_1 through Btn5_9.
    ''' Adding a button to this group means adding a line to each of the four passes; otherwise that
    ''' button keeps part of its old state.
    ''' </summary>
    Public Sub ClearBtn5()
        Try
            frmPipedata.Btn5_1.Text = ""
            frmPipedata.Btn5_2.Text = ""
            frmPipedata.Btn5_3.Text = ""
            frmPipedata.Btn5_4.Text = ""
            frmPipedata.Btn5_5.Text = ""
            frmPipedata.Btn5_6.Text = ""
            frmPipedata.Btn5_7.Text = ""
            frmPipedata.Btn5_8.Text = ""
            frmPipedata.Btn5_9.Text = ""

            frmPipedata.Btn5_1.Visible = False
            frmPipedata.Btn5_2.Visible = False
            frmPipedata.Btn5_3.Visible = False
            frmPipedata.Btn5_4.Visible = False
            frmPipedata.Btn5_5.Visible = False
            frmPipedata.Btn5_6.Visible = False
            frmPipedata.Btn5_7.Visible = False
            frmPipedata.Btn5_8.Visible = False
            frmPipedata.Btn5_9.Visible = False

            ' Unchecking follows hiding here too, so with no exception every button in this group
            ' ends hidden, unchecked and enabled.
            frmPipedata.Btn5_1.Checked = False
            frmPipedata.Btn5_2.Checked = False
            frmPipedata.Btn5_3.Checked = False
            frmPipedata.Btn5_4.Checked = False
            frmPipedata.Btn5_5.Checked = False
            frmPipedata.Btn5_6.Checked = False
            frmPipedata.Btn5_7.Checked = False
            frmPipedata.Btn5_8.Checked = False
            frmPipedata.Btn5_9.Checked = False

            frmPipedata.Btn5_1.Enabled = True
            frmPipedata.Btn5_2.Enabled = True
            frmPipedata.Btn5_3.Enabled = True
            frmPipedata.Btn5_4.Enabled = True
            frmPipedata.Btn5_5.Enabled = True
            frmPipedata.Btn5_6.Enabled = True
            frmPipedata.Btn5_7.Enabled = True
            frmPipedata.Btn5_8.Enabled = True
            frmPipedata.Btn5_9.Enabled = True

        Catch
            ' This is the same error path as in ClearBtn3: any buttons already reset stay reset,
            ' and control returns to the caller.
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Resets Btn6_1 through Btn6_9 the same way. Here the Visible pass follows the Text pass with
    ''' no gap, which does not change the result, because each property is set on its own.
    ''' </summary>
    Public Sub ClearBtn6()
        Try
            frmPipedata.Btn6_1.Text = ""
            frmPipedata.Btn6_2.Text = ""
            frmPipedata.Btn6_3.Text = ""
            frmPipedata.Btn6_4.Text = ""
            frmPipedata.Btn6_5.Text = ""
            frmPipedata.Btn6_6.Text = ""
            frmPipedata.Btn6_7.Text = ""
            frmPipedata.Btn6_8.Text = ""
            frmPipedata.Btn6_9.Text = ""
            frmPipedata.Btn6_1.Visible = False
            frmPipedata.Btn6_2.Visible = False
            frmPipedata.Btn6_3.Visible = False
            frmPipedata.Btn6_4.Visible = False
            frmPipedata.Btn6_5.Visible = False
            frmPipedata.Btn6_6.Visible = False
            frmPipedata.Btn6_7.Visible = False
            frmPipedata.Btn6_8.Visible = False
            frmPipedata.Btn6_9.Visible = False

            ' As in the other groups, the checked state is cleared after the buttons are hidden,
            ' which leaves all nine unchecked before any caller shows them again.
            frmPipedata.Btn6_1.Checked = False
            frmPipedata.Btn6_2.Checked = False
            frmPipedata.Btn6_3.Checked = False
            frmPipedata.Btn6_4.Checked = False
            frmPipedata.Btn6_5.Checked = False
            frmPipedata.Btn6_6.Checked = False
            frmPipedata.Btn6_7.Checked = False
            frmPipedata.Btn6_8.Checked = False
            frmPipedata.Btn6_9.Checked = False

            frmPipedata.Btn6_1.Enabled = True
            frmPipedata.Btn6_2.Enabled = True
            frmPipedata.Btn6_3.Enabled = True
            frmPipedata.Btn6_4.Enabled = True
            frmPipedata.Btn6_5.Enabled = True
            frmPipedata.Btn6_6.Enabled = True
            frmPipedata.Btn6_7.Enabled = True
            frmPipedata.Btn6_8.Enabled = True
            frmPipedata.Btn6_9.Enabled = True
        Catch
            ' Errors from the Btn6 group are reported the same way as the other two groups,
            ' through ActiveSub and ErrorCatch, and are not rethrown.
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Uses the same Try/Catch shape as the clearing routines, so any exception raised in its Try
    ''' block is reported through ActiveSub and ErrorCatch and does not reach the caller.
    ''' </summary>
    Public Sub ComboASMEClassTrue()
        Try
        Catch
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try

    End Sub
End Module
