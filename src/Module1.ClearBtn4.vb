' Resets the 44 controls Btn4_1 through Btn4_44 on frmPipedata to a blank starting state. A single
' routine makes four passes over the same controls in a fixed order: clear the text, hide,
' uncheck, then enable. It keeps no state of its own, because everything it changes lives on the
' form, so running it twice gives the same result as running it once. Any exception ends the
' passes early: ActiveTab is copied into ActiveSub and the shared routine ErrorCatch is called.
Partial Module Module1

    ''' <summary>
    ''' Takes no arguments and returns nothing. The set of controls is fixed at 44 by name, so a new
    ''' Btn4_45 on the form needs a line in each of the four passes below, or it will keep whatever
    ''' state it had.
    ''' </summary>
    Sub ClearBtn4()
        ' One Try covers all 176 assignments. If, say, Btn4_20.Visible fails, Btn4_20 to Btn4_44
        ' keep their old Visible value, and none of the 44 has its Checked or Enabled value reset.
        Try
            ' Every member set inside this block belongs to frmPipedata, and no other form is
            ' touched.
            With frmPipedata
                ' Texts are emptied first, so a control that other code later makes visible again
                ' shows no leftover text until it is given a new one.
                .Btn4_1.Text = ""
                .Btn4_2.Text = ""
                .Btn4_3.Text = ""
                .Btn4_4.Text = ""
                .Btn4_5.Text = ""
                .Btn4_6.Text = ""
                .Btn4_7.Text = ""
                .Btn4_8.Text = ""
                .Btn4_9.Text = ""
                .Btn4_10.Text = ""
                .Btn4_11.Text = ""
                .Btn4_12.Text = ""
                .Btn4_13.Text = ""
                .Btn4_14.Text = ""
                .Btn4_15.Text = ""
                .Btn4_16.Text = ""
                .Btn4_17.Text = ""
                .Btn4_18.Text = ""
                .Btn4_19.Text = ""
                .Btn4_20.Text = ""
                .Btn4_21.Text = ""
                .Btn4_22.Text = ""
                .Btn4_23.Text = ""
                .Btn4_24.Text = ""
                .Btn4_25.Text = ""
                .Btn4_26.Text = ""
                .Btn4_27.Text = ""
                .Btn4_28.Text = ""
                .Btn4_29.Text = ""
                .Btn4_30.Text = ""
                .Btn4_31.Text = ""
                .Btn4_32.Text = ""
                .Btn4_33.Text = ""
                .Btn4_34.Text = ""
                .Btn4_35.Text = ""
                .Btn4_36.Text = ""
                .Btn4_37.Text = ""
                .Btn4_38.Text = ""
                .Btn4_39.Text = ""
                .Btn4_40.Text = ""
                .Btn4_41.Text = ""
                .Btn4_42.Text = ""
                .Btn4_43.Text = ""
                .Btn4_44.Text = ""

                ' After this pass none of the 44 stays on screen, and only code elsewhere that
                ' sets Visible back to True can show one again.
                .Btn4_1.Visible = False
                .Btn4_2.Visible = False
                .Btn4_3.Visible = False
                .Btn4_4.Visible = False
                .Btn4_5.Visible = False
                .Btn4_6.Visible = False
                .Btn4_7.Visible = False
                .Btn4_8.Visible = False
                .Btn4_9.Visible = False
                .Btn4_10.Visible = False
                .Btn4_11.Visible = False
                .Btn4_12.Visible = False
                .Btn4_13.Visible = False
                .Btn4_14.Visible = False
                .Btn4_15.Visible = False
                .Btn4_16.Visible = False
                .Btn4_17.Visible = False
                .Btn4_18.Visible = False
                .Btn4_19.Visible = False
                .Btn4_20.Visible = False
                .Btn4_21.Visible = False
                .Btn4_22.Visible = False
                .Btn4_23.Visible = False
                .Btn4_24.Visible = False
                .Btn4_25.Visible = False
                .Btn4_26.Visible = False
                .Btn4_27.Visible = False
                .Btn4_28.Visible = False
                .Btn4_29.Visible = False
                .Btn4_30.Visible = False
                .Btn4_31.Visible = False
                .Btn4_32.Visible = False
                .Btn4_33.Visible = False
                .Btn4_34.Visible = False
                .Btn4_35.Visible = False
                .Btn4_36.Visible = False
                .Btn4_37.Visible = False
                .Btn4_38.Visible = False
                .Btn4_39.Visible = False
                .Btn4_40.Visible = False
                .Btn4_41.Visible = False
                .Btn4_42.Visible = False
                .Btn4_43.Visible = False
                .Btn4_44.Visible = False
                ' Turn off box checkmarks
                .Btn4_1.Checked = False
                .Btn4_2.Checked = False
                .Btn4_3.Checked = False
                .Btn4_4.Checked = False
                .Btn4_5.Checked = False
                .Btn4_6.Checked = False
                .Btn4_7.Checked = False
                .Btn4_8.Checked = False
                .Btn4_9.Checked = False
                .Btn4_10.Checked = False
                .Btn4_11.Checked = False
                .Btn4_12.Checked = False
                .Btn4_13.Checked = False
                .Btn4_14.Checked = False
                .Btn4_15.Checked = False
                .Btn4_16.Checked = False
                .Btn4_17.Checked = False
                .Btn4_18.Checked = False
                .Btn4_19.Checked = False
                .Btn4_20.Checked = False
                .Btn4_21.Checked = False
                .Btn4_22.Checked = False
                .Btn4_23.Checked = False
                .Btn4_24.Checked = False
                .Btn4_25.Checked = False
                .Btn4_26.Checked = False
                .Btn4_27.Checked = False
                .Btn4_28.Checked = False
                .Btn4_29.Checked = False
                .Btn4_30.Checked = False
                .Btn4_31.Checked = False
                .Btn4_32.Checked = False
                .Btn4_33.Checked = False
                .Btn4_34.Checked = False
                .Btn4_35.Checked = False
                .Btn4_36.Checked = False
                .Btn4_37.Checked = False
                .Btn4_38.Checked = False
                .Btn4_39.Checked = False
                .Btn4_40.Checked = False
                .Btn4_41.Checked = False
                .Btn4_42.Checked = False
                .Btn4_43.Checked = False
                .Btn4_44.Checked = False
                'Turn all buttons back on.
                .Btn4_1.Enabled = True
                .Btn4_2.Enabled = True
                .Btn4_3.Enabled = True
                .Btn4_4.Enabled = True
                .Btn4_5.Enabled = True
                .Btn4_6.Enabled = True
                .Btn4_7.Enabled = True
                .Btn4_8.Enabled = True
                .Btn4_9.Enabled = True
                .Btn4_10.Enabled = True
                .Btn4_11.Enabled = True
                .Btn4_12.Enabled = True
                .Btn4_13.Enabled = True
                .Btn4_14.Enabled = True
                .Btn4_15.Enabled = True
                .Btn4_16.Enabled = True
                .Btn4_17.Enabled = True
                .Btn4_18.Enabled = True
                .Btn4_19.Enabled = True
                .Btn4_20.Enabled = True
                .Btn4_21.Enabled = True
                .Btn4_22.Enabled = True
                .Btn4_23.Enabled = True
                .Btn4_24.Enabled = True
                .Btn4_25.Enabled = True
                .Btn4_26.Enabled = True
                .Btn4_27.Enabled = True
                .Btn4_28.Enabled = True
                .Btn4_29.Enabled = True
                .Btn4_30.Enabled = True
                .Btn4_31.Enabled = True
                .Btn4_32.Enabled = True
                .Btn4_33.Enabled = True
                .Btn4_34.Enabled = True
                .Btn4_35.Enabled = True
                .Btn4_36.Enabled = True
                .Btn4_37.Enabled = True
                .Btn4_38.Enabled = True
                .Btn4_39.Enabled = True
                .Btn4_40.Enabled = True
                .Btn4_41.Enabled = True
                .Btn4_42.Enabled = True
                .Btn4_43.Enabled = True
                .Btn4_44.Enabled = True
            End With
        Catch
            ' The exception is neither passed on nor rethrown. After ErrorCatch returns, ClearBtn4
            ' ends normally, so its caller cannot tell that the reset stopped partway. ActiveSub
            ' takes the value of ActiveTab just before that call.
            ActiveSub = ActiveTab
            Call ErrorCatch()
        End Try
    End Sub

End Module
