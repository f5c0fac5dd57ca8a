' Paints a white block onto frmPipedata, clears its header labels, fills its maintenance drop-down
' and resets its 44 Btn1 buttons. WhiteBlock draws into the module-level bitmap b1 and then copies
' it onto the form. It uses the shared fields GoldenRatio, FormWidth1, FormHeight1, frmRatio,
' Factor and ScaleFactor to fit a 1067 by 690 reference layout to the current form size. Each sub
' catches every exception itself, copies ActiveTab into ActiveSub and calls ErrorCatch, so a
' failure stops the rest of that sub but never reaches the caller.
Partial Module Module1
    'for image scaling

    Public Sub WhiteBlock()
        Try
            'draw white block to house icons, logo and text

            Dim gFx As System.Drawing.Graphics
            Dim SolidBrush2 As SolidBrush
            ' The form's Graphics is only borrowed so the new bitmap takes its resolution; it is
            ' disposed right after and replaced by one that draws into b1.
            gFx = frmPipedata.CreateGraphics

            ' Create a new bitmap and pass the current formobject
            ' to the Graphics Fromimage method
            If b1 IsNot Nothing Then b1.Dispose()
            b1 = New Bitmap(frmPipedata.Width, frmPipedata.Height, gFx)
            gFx.Dispose()
            gFx = Graphics.FromImage(b1)

            SolidBrush2 = New SolidBrush(Color.White)
            ' 0.6466 is close to 690 / 1067 (about 0.6467), the height-to-width ratio of the
            ' reference layout, so the two tests below decide which side of the form limits the
            ' scale.
            GoldenRatio = 0.6466
            gFx.RotateTransform(0)

            FormWidth1 = frmPipedata.Width
            FormHeight1 = frmPipedata.Height
            ' Change scaling by how much screen needs to be covered
            frmRatio = FormHeight1 / FormWidth1
            ' A form taller than the reference is fitted by width, a wider one by height. For 1200
            ' by 900, frmRatio is 0.75, so Factor = 1200 / 1067 ≈ 1.125; for 1600 by 800, frmRatio
            ' is 0.5, so Factor = 800 / 690 ≈ 1.159. If frmRatio equals GoldenRatio exactly,
            ' neither branch runs and Factor keeps whatever value it already had.
            If frmRatio > GoldenRatio Then
                Factor = frmPipedata.Width / 1067
            End If
            If frmRatio < GoldenRatio Then
                Factor = frmPipedata.Height / 690
            End If
            ' The drawing itself is shrunk to 60 percent of Factor; for the 1200 by 900 form
            ' ScaleFactor ≈ 0.675.
            ScaleFactor = (0.6 * Factor)
            FormWidth1 = frmPipedata.Width
            FormHeight1 = frmPipedata.Height
            ' Change scaling by how much screen needs to be covered
            frmRatio = FormHeight1 / FormWidth1

            ' Moves the origin so a 1067-wide layout scaled by Factor is centred horizontally, and
            ' so the point 250 × Factor below the origin sits 10 pixels below the form's vertical
            ' centre. For 1200 by 900 with Factor ≈ 1.125 the origin lands at about (0.5, 178.8).
            gFx.TranslateTransform((FormWidth1) / 2 - 533 * Factor, 10 + ((FormHeight1) / 2 - 250 * Factor))
            ' Called after TranslateTransform with the default prepend order, so drawing
            ' coordinates are scaled first and then shifted by the translation above.
            gFx.ScaleTransform(ScaleFactor, ScaleFactor)

            ' The rectangle is given in scaled units: starting at -200 and spanning three times
            ' the form size, it reaches from about -134 to 2295 pixels across on the 1200 by 900
            ' form, past both edges.
            gFx.FillRectangle(SolidBrush2, -200, -200, frmPipedata.Width * 3, frmPipedata.Height * 3)

            SolidBrush2.Dispose()

            gFx.Dispose()
            ' Copies the finished bitmap onto the form in one draw; drawing through CreateGraphics
            ' is not kept by the form, so the block is gone after the next repaint unless this sub
            ' runs again.
            Using formGfx As System.Drawing.Graphics = frmPipedata.CreateGraphics
                formGfx.DrawImage(b1, 0, 0)
            End Using
        Catch
            ' The exception is swallowed here: ActiveTab is copied into ActiveSub before
            ' ErrorCatch is called, and the caller carries on as if the sub had finished.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub ClearHeaderText()
        Try
            'Clear all real time headers
            frmPipedata.Label1.Text = ""
            frmPipedata.Label2.Text = ""
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ""
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub DesigCombos()
        Try
            ' Clearing first means repeated calls rebuild the same fourteen entries instead of
            ' appending duplicates; BeginUpdate and EndUpdate hold back redrawing while they are
            ' added.
            frmPipedata.ToolStripComboBox6.Items.Clear()
            frmPipedata.ToolStripComboBox6.BeginUpdate()
            frmPipedata.ToolStripComboBox6.Items.Add("ExportSingleSVG")
            frmPipedata.ToolStripComboBox6.Items.Add("ExportSVGSForAPPS")
            frmPipedata.ToolStripComboBox6.Items.Add("ExportCSVSForAPPS")
            frmPipedata.ToolStripComboBox6.Items.Add("ExportForSAAS")
            frmPipedata.ToolStripComboBox6.Items.Add("LoadIcon")
            frmPipedata.ToolStripComboBox6.Items.Add("Load Dxf")
            frmPipedata.ToolStripComboBox6.Items.Add("View Database 1")
            frmPipedata.ToolStripComboBox6.Items.Add("View Database 2")
            frmPipedata.ToolStripComboBox6.Items.Add("View Database 3")
            frmPipedata.ToolStripComboBox6.Items.Add("View Database 4")
            frmPipedata.ToolStripComboBox6.Items.Add("Check Current Tab")
            frmPipedata.ToolStripComboBox6.Items.Add("Initialize for distribution")
            frmPipedata.ToolStripComboBox6.Items.Add("Save Default Tabs")
            frmPipedata.ToolStripComboBox6.Items.Add("UploadUserFilePerl")
            frmPipedata.ToolStripComboBox6.EndUpdate()
            ' "Maint" is not among the fourteen entries, so it is written to Text after the list
            ' is complete rather than selected as an item.
            frmPipedata.ToolStripComboBox6.Text = "Maint"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub ClearBtn1()
        'Clears all variables related to Btn1_1 press
        Try
            ' First of four passes over the same 44 buttons, Btn1_1 to Btn1_44: their text is
            ' emptied here. If any assignment throws, every later line, including the remaining
            ' passes, is skipped.
            frmPipedata.Btn1_1.Text = ""
            frmPipedata.Btn1_2.Text = ""
            frmPipedata.Btn1_3.Text = ""
            frmPipedata.Btn1_4.Text = ""
            frmPipedata.Btn1_5.Text = ""
            frmPipedata.Btn1_6.Text = ""
            frmPipedata.Btn1_7.Text = ""
            frmPipedata.Btn1_8.Text = ""
            frmPipedata.Btn1_9.Text = ""
            frmPipedata.Btn1_10.Text = ""
            frmPipedata.Btn1_11.Text = ""
            frmPipedata.Btn1_12.Text = ""
            frmPipedata.Btn1_13.Text = ""
            frmPipedata.Btn1_14.Text = ""
            frmPipedata.Btn1_15.Text = ""
            frmPipedata.Btn1_16.Text = ""
            frmPipedata.Btn1_17.Text = ""
            frmPipedata.Btn1_18.Text = ""
            frmPipedata.Btn1_19.Text = ""
            frmPipedata.Btn1_20.Text = ""
            frmPipedata.Btn1_21.Text = ""
            frmPipedata.Btn1_22.Text = ""
            frmPipedata.Btn1_23.Text = ""
            frmPipedata.Btn1_24.Text = ""
            frmPipedata.Btn1_25.Text = ""
            frmPipedata.Btn1_26.Text = ""
            frmPipedata.Btn1_27.Text = ""
            frmPipedata.Btn1_28.Text = ""
            frmPipedata.Btn1_29.Text = ""
            frmPipedata.Btn1_30.Text = ""
            frmPipedata.Btn1_31.Text = ""
            frmPipedata.Btn1_32.Text = ""
            frmPipedata.Btn1_33.Text = ""
            frmPipedata.Btn1_34.Text = ""
            frmPipedata.Btn1_35.Text = ""
            frmPipedata.Btn1_36.Text = ""
            frmPipedata.Btn1_37.Text = ""
            frmPipedata.Btn1_38.Text = ""
            frmPipedata.Btn1_39.Text = ""
            frmPipedata.Btn1_40.Text = ""
            frmPipedata.Btn1_41.Text = ""
            frmPipedata.Btn1_42.Text = ""
            frmPipedata.Btn1_43.Text = ""
            frmPipedata.Btn1_44.Text = ""

            ' Hides all 44 buttons, so none shows until other code sets Visible again.
            frmPipedata.Btn1_1.Visible = False
            frmPipedata.Btn1_2.Visible = False
            frmPipedata.Btn1_3.Visible = False
            frmPipedata.Btn1_4.Visible = False
            frmPipedata.Btn1_5.Visible = False
            frmPipedata.Btn1_6.Visible = False
            frmPipedata.Btn1_7.Visible = False
            frmPipedata.Btn1_8.Visible = False
            frmPipedata.Btn1_9.Visible = False
            frmPipedata.Btn1_10.Visible = False
            frmPipedata.Btn1_11.Visible = False
            frmPipedata.Btn1_12.Visible = False
            frmPipedata.Btn1_13.Visible = False
            frmPipedata.Btn1_14.Visible = False
            frmPipedata.Btn1_15.Visible = False
            frmPipedata.Btn1_16.Visible = False
            frmPipedata.Btn1_17.Visible = False
            frmPipedata.Btn1_18.Visible = False
            frmPipedata.Btn1_19.Visible = False
            frmPipedata.Btn1_20.Visible = False
            frmPipedata.Btn1_21.Visible = False
            frmPipedata.Btn1_22.Visible = False
            frmPipedata.Btn1_23.Visible = False
            frmPipedata.Btn1_24.Visible = False
            frmPipedata.Btn1_25.Visible = False
            frmPipedata.Btn1_26.Visible = False
            frmPipedata.Btn1_27.Visible = False
            frmPipedata.Btn1_28.Visible = False
            frmPipedata.Btn1_29.Visible = False
            frmPipedata.Btn1_30.Visible = False
            frmPipedata.Btn1_31.Visible = False
            frmPipedata.Btn1_32.Visible = False
            frmPipedata.Btn1_33.Visible = False
            frmPipedata.Btn1_34.Visible = False
            frmPipedata.Btn1_35.Visible = False
            frmPipedata.Btn1_36.Visible = False
            frmPipedata.Btn1_37.Visible = False
            frmPipedata.Btn1_38.Visible = False
            frmPipedata.Btn1_39.Visible = False
            frmPipedata.Btn1_40.Visible = False
            frmPipedata.Btn1_41.Visible = False
            frmPipedata.Btn1_42.Visible = False
            frmPipedata.Btn1_43.Visible = False
            frmPipedata.Btn1_44.Visible = False

            ' Unchecks every button so no earlier selection carries over to the next time they are
            ' filled.
            frmPipedata.Btn1_1.Checked = False
            frmPipedata.Btn1_2.Checked = False
            frmPipedata.Btn1_3.Checked = False
            frmPipedata.Btn1_4.Checked = False
            frmPipedata.Btn1_5.Checked = False
            frmPipedata.Btn1_6.Checked = False
            frmPipedata.Btn1_7.Checked = False
            frmPipedata.Btn1_8.Checked = False
            frmPipedata.Btn1_9.Checked = False
            frmPipedata.Btn1_10.Checked = False
            frmPipedata.Btn1_11.Checked = False
            frmPipedata.Btn1_12.Checked = False
            frmPipedata.Btn1_13.Checked = False
            frmPipedata.Btn1_14.Checked = False
            frmPipedata.Btn1_15.Checked = False
            frmPipedata.Btn1_16.Checked = False
            frmPipedata.Btn1_17.Checked = False
            frmPipedata.Btn1_18.Checked = False
            frmPipedata.Btn1_19.Checked = False
            frmPipedata.Btn1_20.Checked = False
            frmPipedata.Btn1_21.Checked = False
            frmPipedata.Btn1_22.Checked = False
            frmPipedata.Btn1_23.Checked = False
            frmPipedata.Btn1_24.Checked = False
            frmPipedata.Btn1_25.Checked = False
            frmPipedata.Btn1_26.Checked = False
            frmPipedata.Btn1_27.Checked = False
            frmPipedata.Btn1_28.Checked = False
            frmPipedata.Btn1_29.Checked = False
            frmPipedata.Btn1_30.Checked = False
            frmPipedata.Btn1_31.Checked = False
            frmPipedata.Btn1_32.Checked = False
            frmPipedata.Btn1_33.Checked = False
            frmPipedata.Btn1_34.Checked = False
            frmPipedata.Btn1_35.Checked = False
            frmPipedata.Btn1_36.Checked = False
            frmPipedata.Btn1_37.Checked = False
            frmPipedata.Btn1_38.Checked = False
            frmPipedata.Btn1_39.Checked = False
            frmPipedata.Btn1_40.Checked = False
            frmPipedata.Btn1_41.Checked = False
            frmPipedata.Btn1_42.Checked = False
            frmPipedata.Btn1_43.Checked = False
            frmPipedata.Btn1_44.Checked = False

            ' Re-enables the buttons while they are still hidden, so they are usable as soon as
            ' they are shown again.
            frmPipedata.Btn1_1.Enabled = True
            frmPipedata.Btn1_2.Enabled = True
            frmPipedata.Btn1_3.Enabled = True
            frmPipedata.Btn1_4.Enabled = True
            frmPipedata.Btn1_5.Enabled = True
            frmPipedata.Btn1_6.Enabled = True
            frmPipedata.Btn1_7.Enabled = True
            frmPipedata.Btn1_8.Enabled = True
            frmPipedata.Btn1_9.Enabled = True
            frmPipedata.Btn1_10.Enabled = True
            frmPipedata.Btn1_11.Enabled = True
            frmPipedata.Btn1_12.Enabled = True
            frmPipedata.Btn1_13.Enabled = True
            frmPipedata.Btn1_14.Enabled = True
            frmPipedata.Btn1_15.Enabled = True
            frmPipedata.Btn1_16.Enabled = True
            frmPipedata.Btn1_17.Enabled = True
            frmPipedata.Btn1_18.Enabled = True
            frmPipedata.Btn1_19.Enabled = True
            frmPipedata.Btn1_20.Enabled = True
            frmPipedata.Btn1_21.Enabled = True
            frmPipedata.Btn1_22.Enabled = True
            frmPipedata.Btn1_23.Enabled = True
            frmPipedata.Btn1_24.Enabled = True
            frmPipedata.Btn1_25.Enabled = True
            frmPipedata.Btn1_26.Enabled = True
            frmPipedata.Btn1_27.Enabled = True
            frmPipedata.Btn1_28.Enabled = True
            frmPipedata.Btn1_29.Enabled = True
            frmPipedata.Btn1_30.Enabled = True
            frmPipedata.Btn1_31.Enabled = True
            frmPipedata.Btn1_32.Enabled = True
            frmPipedata.Btn1_33.Enabled = True
            frmPipedata.Btn1_34.Enabled = True
            frmPipedata.Btn1_35.Enabled = True
            frmPipedata.Btn1_36.Enabled = True
            frmPipedata.Btn1_37.Enabled = True
            frmPipedata.Btn1_38.Enabled = True
            frmPipedata.Btn1_39.Enabled = True
            frmPipedata.Btn1_40.Enabled = True
            frmPipedata.Btn1_41.Enabled = True
            frmPipedata.Btn1_42.Enabled = True
            frmPipedata.Btn1_43.Enabled = True
            frmPipedata.Btn1_44.Enabled = True
        Catch
            ' As in the other subs, any failure in the four passes is handed to ErrorCatch with
            ' ActiveSub set to ActiveTab and is not rethrown.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
End Module
