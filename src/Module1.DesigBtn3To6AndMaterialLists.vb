' Configures the drop-down buttons Btn3 to Btn6 on frmPipedata. Each button's ToolTipText selects
' the quantity it edits, and the matching routine fills the item labels, the caption and the
' status-strip label. Each DesigBtnN routine clears its button, compares the tooltip against fixed
' strings, calls the matching per-quantity routine, and then paints the button. Some quantities
' also set a background colour parsed from a shared HTML colour string. The two insulation
' routines also fill the shared parallel arrays InsThkMenuItem and InsThkForCalc, which
' InsThkIndex reads. Any exception sets ActiveSub to ActiveTab and then goes to ErrorCatch.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.PowerPacks
Partial Module Module1

    ''' <summary>
    ''' Runs the clear, dispatch and paint steps for Btn3. The tooltip tests are separate If
    ''' statements, but the tooltip holds one string, so at most one branch runs. An unmatched
    ''' tooltip leaves the button just cleared and painted. An empty tooltip selects the gap list.
    ''' </summary>
    Sub DesigBtn3()
        Try
            ' ClearBtn3 runs before any tooltip test and PaintBtn3 runs after all of them, so
            ' every branch sits between the same reset and redraw.
            ClearBtn3()

            'Flow Rate
            If frmPipedata.Btn3.ToolTipText = "Flow Rate" Then DesigBtn3ForFlowRate()

            'Temperature    
            If frmPipedata.Btn3.ToolTipText = "Temperature" Then DesigBtn3ForTemperature()

            'Ambient Temperature 
            If frmPipedata.Btn3.ToolTipText = "Ambient Temperature" Then DesigBtn3ForAmbientTemperature()

            'Design Pressure 
            If frmPipedata.Btn3.ToolTipText = "Design Pressure" Then DesigBtn3ForPressure()

            'Material 
            If frmPipedata.Btn3.ToolTipText = "Material" Then DesigBtn3ForMaterial()

            'Gap
            If frmPipedata.Btn3.ToolTipText = "" Then DesigBtn3ForGap()

            'Actuator 
            If frmPipedata.Btn3.ToolTipText = "Actuator" Then DesigBtn3ForActuator()

            'ASME Class 
            If frmPipedata.Btn3.ToolTipText = "ASME Class" Then
                ' ColorTranslator.FromHtml parses an HTML colour string such as "#RRGGBB" or a
                ' named colour. Only the class, face, schedule, rating and pipe 2 size branches
                ' set BackColor here.
                frmPipedata.Btn3.BackColor = ColorTranslator.FromHtml(ClassColor)
                DesigBtn3ForASMEClass()
            End If

            'Face 
            If frmPipedata.Btn3.ToolTipText = "Face Type" Then
                frmPipedata.Btn3.BackColor = ColorTranslator.FromHtml(FaceColor)
                DesigBtn3ForFace()
            End If

            'Schedule 
            If frmPipedata.Btn3.ToolTipText = "Schedule" Then
                frmPipedata.Btn3.BackColor = ColorTranslator.FromHtml(ScheduleColor)
                DesigBtn3ForSchedule()
            End If

            'Rating 
            If frmPipedata.Btn3.ToolTipText = "Rating" Then
                frmPipedata.Btn3.BackColor = ColorTranslator.FromHtml(RatingColor)
                DesigBtn3ForRating()
            End If

            'Insulation Thickness Pipe 1
            If frmPipedata.Btn3.ToolTipText = "Pipe 1 Insulation Thickness" Then
                ' The pipe 1 insulation branch sets no BackColor, unlike the class, face,
                ' schedule, rating and size branches around it.
                DesigBtn3ForInsulation()
            End If

            'Pipe Size 2
            If frmPipedata.Btn3.ToolTipText = "Pipe 2 Size" Then
                frmPipedata.Btn3.BackColor = ColorTranslator.FromHtml(SizeColor)
                DesigBtn3ForPipe2Size()
            End If
            ' Painting comes last so it sees the width, image, texts and colour that the chosen
            ' routine set.
            PaintBtn3()


        Catch ex As Exception
            ' ActiveTab is copied into the shared ActiveSub just before ErrorCatch runs, so the
            ' handler finds the current tab there.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the same clear, dispatch and paint sequence for Btn4. Its tooltip names differ from
    ''' Btn3's, for example "Design Temperature" instead of "Temperature", so the same routine names
    ''' do not carry over between buttons.
    ''' </summary>
    Sub DesigBtn4()
        Try
            ClearBtn4()

            'Design Temperature    
            If frmPipedata.Btn4.ToolTipText = "Design Temperature" Then DesigBtn4ForDesignTemperature()

            'Ambient Temperature 
            If frmPipedata.Btn4.ToolTipText = "Ambient Temperature" Then DesigBtn4ForAmbientTemperature()

            'Full or Empty
            If frmPipedata.Btn4.ToolTipText = "Full or Empty" Then DesigBtn4ForFullorEmpty()

            'Face 
            If frmPipedata.Btn4.ToolTipText = "Face Type" Then
                frmPipedata.Btn4.BackColor = ColorTranslator.FromHtml(FaceColor)
                DesigBtn4ForFace()
            End If

            'Schedule 
            If frmPipedata.Btn4.ToolTipText = "Schedule" Then
                frmPipedata.Btn4.BackColor = ColorTranslator.FromHtml(ScheduleColor)
                DesigBtn4ForSchedule()
            End If

            'Pipe Size 
            If frmPipedata.Btn4.ToolTipText = "Pipe 2 Size" Then
                ' Pipe 2 size uses the same SizeColor that Btn3 uses for this quantity.
                frmPipedata.Btn4.BackColor = ColorTranslator.FromHtml(SizeColor)
                DesigBtn4ForPipe2Size()
            End If

            'Insulation Thickness
            If frmPipedata.Btn4.ToolTipText = "Pipe 2 Insulation Thickness" Then DesigBtn4ForInsulation()

            'ASME Class 2
            If frmPipedata.Btn4.ToolTipText = "Pipe 2 ASME Class" Then
                ' "Pipe 2 ASME Class" takes ClassColor, the same colour Btn3 uses for "ASME
                ' Class".
                frmPipedata.Btn4.BackColor = ColorTranslator.FromHtml(ClassColor)
                DesigBtn4ForASMEClass2()
            End If

            PaintBtn4()

        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the Btn5 sequence. Both "Distance To Anchor" and "Distance Between Anchors" route to
    ''' the one length routine through an Or test.
    ''' </summary>
    Sub DesigBtn5()
        Try
            ClearBtn5()

            'Corrosion Allowance 
            If frmPipedata.Btn5.ToolTipText = "Corrosion Allowance" Then DesigBtn5ForCorrosion()

            'Design temperature
            If frmPipedata.Btn5.ToolTipText = "Design Temperature" Then DesigBtn5ForDesTemp()

            'ASME Class 2
            If frmPipedata.Btn5.ToolTipText = "Pipe 2 ASME Class" Then
                ' Here the class colour is applied only for the pipe 2 class, because Btn5 has no
                ' plain "ASME Class" branch.
                frmPipedata.Btn5.BackColor = ColorTranslator.FromHtml(ClassColor)
                DesigBtn5ForASMEClass2()
            End If

            'Insulation Thickness
            If frmPipedata.Btn5.ToolTipText = "Insulation Thickness" Then DesigBtn5ForInsulation()

            'distance to anchor
            If frmPipedata.Btn5.ToolTipText = "Distance To Anchor" Or frmPipedata.Btn5.ToolTipText = "Distance Between Anchors" Then DesigBtn5ForLength()

            ' PaintBtn5 runs whether or not any tooltip matched.
            PaintBtn5()

        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the Btn6 sequence, which has three branches. None of them sets a background colour.
    ''' </summary>
    Sub DesigBtn6()
        Try
            ClearBtn6()

            'Mill Tolerance
            If frmPipedata.Btn6.ToolTipText = "Mill Tolerance" Then DesigBtn6ForMillTolerance()

            'Insulation Thickness Pipe 2
            If frmPipedata.Btn6.ToolTipText = "Pipe 2 Insulation Thickness" Then DesigBtn6ForInsulation()

            'distance to anchor
            If frmPipedata.Btn6.ToolTipText = "Distance To Anchor" Or frmPipedata.Btn6.ToolTipText = "Distance Between Anchors" Then DesigBtn6ForLength()

            PaintBtn6()

        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Sets Btn1's width to 275 and its image to the 275 blank bitmap, then fills three
    ''' material-group items. The caption comes from MatGroup.
    ''' </summary>
    Sub DesigBtn1ForMatGroup()
        Try

            frmPipedata.Btn1.Width = 275

            frmPipedata.Btn1.Image = Combo1_Blank_275_BMP
            frmPipedata.Btn1_1.Text = "Carbon Steel and low-alloy steels"
            frmPipedata.Btn1_2.Text = "Stainless Steel and duplex materials"
            frmPipedata.Btn1_3.Text = "Nickel and nickel alloys"

            ' Only MatGroup values 1, 2 and 3 set a caption. Any other value, zero included,
            ' leaves Btn1.Text as it was.
            If MatGroup = 1 Then frmPipedata.Btn1.Text = "Carbon Steel and low-alloy steels"
            If MatGroup = 2 Then frmPipedata.Btn1.Text = "Stainless Steel and duplex materials"
            If MatGroup = 3 Then frmPipedata.Btn1.Text = "Nickel and nickel alloys"

            frmPipedata.StatusStrip_Btn1_Label.Text = "Material"

        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Offers two materials on Btn2 and shows the shared Material string as the caption. The
    ''' caption is not checked against the two item labels.
    ''' </summary>
    Sub DesigBtn2ForMaterial()
        Try

            frmPipedata.Btn2.Width = 150
            frmPipedata.Btn2.Image = Combo1_Blank_150_BMP

            frmPipedata.Btn2_1.Text = "Carbon Steel"
            frmPipedata.Btn2_2.Text = "Stainless Steel"
            frmPipedata.Btn2.Text = Material
            frmPipedata.StatusStrip_Btn2_Label.Text = "Material"

        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Sets up Btn3 in the same way as the Btn2 material routine, with the same two labels and the
    ''' same shared Material value. Whichever button edits material therefore shows the same
    ''' caption.
    ''' </summary>
    Sub DesigBtn3ForMaterial()
        Try
            frmPipedata.Btn3.Width = 150
            frmPipedata.Btn3.Image = Combo1_Blank_150_BMP

            frmPipedata.Btn3_1.Text = "Carbon Steel"
            frmPipedata.Btn3_2.Text = "Stainless Steel"

            frmPipedata.Btn3.Text = Material
            frmPipedata.StatusStrip_Btn3_Label.Text = "Material"

        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Fills eight fixed gap values from "25" to "200" and shows SafeGap as the caption. The status
    ''' label is set to an empty string, matching the empty tooltip that selects this routine.
    ''' </summary>
    Sub DesigBtn3ForGap()
        Try

            ' The width here is 75, while the image is the 150-wide blank bitmap.
            frmPipedata.Btn3.Width = 75
            frmPipedata.Btn3.Image = Combo1_Blank_150_BMP

            frmPipedata.Btn3_1.Text = "25"
            frmPipedata.Btn3_2.Text = "40"
            frmPipedata.Btn3_3.Text = "50"
            frmPipedata.Btn3_4.Text = "65"
            frmPipedata.Btn3_5.Text = "75"
            frmPipedata.Btn3_6.Text = "100"
            frmPipedata.Btn3_7.Text = "150"
            frmPipedata.Btn3_8.Text = "200"


            frmPipedata.Btn3.Text = SafeGap

            frmPipedata.StatusStrip_Btn3_Label.Text = ""
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Offers "Lever" or "Handwheel" and shows the shared Actuator value. Width and image match the
    ''' 150-wide material layout.
    ''' </summary>
    Sub DesigBtn3ForActuator()
        Try
            frmPipedata.Btn3.Width = 150
            frmPipedata.Btn3.Image = Combo1_Blank_150_BMP

            frmPipedata.Btn3_1.Text = "Lever"
            frmPipedata.Btn3_2.Text = "Handwheel"


            frmPipedata.Btn3.Text = Actuator

            frmPipedata.StatusStrip_Btn3_Label.Text = "Actuator"
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Sets only the two face items, the caption and the status label. Btn3's width and image are
    ''' not touched here.
    ''' </summary>
    Sub DesigBtn3ForFace()
        Try

            frmPipedata.Btn3_1.Text = "RF"
            frmPipedata.Btn3_2.Text = "RTJ"


            frmPipedata.Btn3.Text = Face
            frmPipedata.StatusStrip_Btn3_Label.Text = "Face Type"
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()

        End Try
    End Sub
    ''' <summary>
    ''' Offers "Full" or "Empty". The caption comes from the shared FullorEmpty string, and the
    ''' status label is shortened to "Full/Empty".
    ''' </summary>
    Sub DesigBtn4ForFullorEmpty()
        Try


            frmPipedata.Btn4_1.Text = "Full"
            frmPipedata.Btn4_2.Text = "Empty"


            frmPipedata.Btn4.Text = FullorEmpty
            frmPipedata.StatusStrip_Btn4_Label.Text = "Full/Empty"
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same RF/RTJ items and the same shared Face value as the Btn3 face routine, so
    ''' either button shows the same face type.
    ''' </summary>
    Sub DesigBtn4ForFace()
        Try


            frmPipedata.Btn4_1.Text = "RF"
            frmPipedata.Btn4_2.Text = "RTJ"


            frmPipedata.Btn4.Text = Face
            frmPipedata.StatusStrip_Btn4_Label.Text = "Face Type"
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Fills three parallel lists for slots 1 to 9. InsThkMenuItem holds the plain caption text,
    ''' the Btn2 items hold the displayed labels, and InsThkForCalc holds the numeric thickness used
    ''' in calculations. Slot 0 is not written.
    ''' </summary>
    Sub DesigBtn2ForInsulation()
        Try

            ' Only the exact string "Metric" takes this branch. Any other Units value, an empty
            ' one included, gets the inch lists.
            If (Units = "Metric") Then
                InsThkMenuItem(1) = "0"
                InsThkMenuItem(2) = "25"
                InsThkMenuItem(3) = "40"
                InsThkMenuItem(4) = "50"
                InsThkMenuItem(5) = "65"
                InsThkMenuItem(6) = "75"
                InsThkMenuItem(7) = "100"
                InsThkMenuItem(8) = "150"
                InsThkMenuItem(9) = "200"

                frmPipedata.Btn2_1.Text = "0"
                frmPipedata.Btn2_2.Text = "25"
                frmPipedata.Btn2_3.Text = "40"
                frmPipedata.Btn2_4.Text = "50"
                frmPipedata.Btn2_5.Text = "65"
                frmPipedata.Btn2_6.Text = "75"
                frmPipedata.Btn2_7.Text = "100"
                frmPipedata.Btn2_8.Text = "150"
                frmPipedata.Btn2_9.Text = "200"

                ' In metric mode the calculation values equal the displayed numbers, for example
                ' slot 3 holds "40" and 40.
                InsThkForCalc(1) = 0
                InsThkForCalc(2) = 25
                InsThkForCalc(3) = 40
                InsThkForCalc(4) = 50
                InsThkForCalc(5) = 65
                InsThkForCalc(6) = 75
                InsThkForCalc(7) = 100
                InsThkForCalc(8) = 150
                InsThkForCalc(9) = 200

            Else
                InsThkMenuItem(1) = "0"
                InsThkMenuItem(2) = "1"
                InsThkMenuItem(3) = "1.5"
                InsThkMenuItem(4) = "2"
                InsThkMenuItem(5) = "2.5"
                InsThkMenuItem(6) = "3"
                InsThkMenuItem(7) = "4"
                InsThkMenuItem(8) = "6"
                InsThkMenuItem(9) = "8"

                frmPipedata.Btn2_1.Text = "0" & Inchsign
                frmPipedata.Btn2_2.Text = "1" & Inchsign
                frmPipedata.Btn2_3.Text = "1.5" & Inchsign
                frmPipedata.Btn2_4.Text = "2" & Inchsign
                frmPipedata.Btn2_5.Text = "2.5" & Inchsign
                frmPipedata.Btn2_6.Text = "3" & Inchsign
                frmPipedata.Btn2_7.Text = "4" & Inchsign
                frmPipedata.Btn2_8.Text = "6" & Inchsign
                frmPipedata.Btn2_9.Text = "8" & Inchsign

                ' The inch lists keep calculation values in millimetres, each rounded from inches
                ' times 25.4. For example, 1.5 in gives 38.1, stored as 38. 2.5 in gives 63.5,
                ' stored as 64. 8 in gives 203.2, stored as 203.
                InsThkForCalc(1) = 0
                InsThkForCalc(2) = 25
                InsThkForCalc(3) = 38
                InsThkForCalc(4) = 51
                InsThkForCalc(5) = 64
                InsThkForCalc(6) = 76
                InsThkForCalc(7) = 102
                InsThkForCalc(8) = 152
                InsThkForCalc(9) = 203

            End If


            ' The caption is looked up by InsThkIndex in the array just filled, with Inchsign
            ' appended. For example, index 4 gives "50" in metric mode or "2" in inch mode.
            ' InsThkIndex must lie within the array's bounds, or the lookup throws and ErrorCatch
            ' runs.
            frmPipedata.Btn2.Text = InsThkMenuItem(InsThkIndex) & Inchsign

            frmPipedata.StatusStrip_Btn2_Label.Text = "Insul Thk"
            ' The generic "Insul Thk" label is replaced by "Insul Thk 1" only when Btn2's tooltip
            ' names pipe 1.
            If frmPipedata.Btn2.ToolTipText = "Pipe 1 Insulation Thickness" Then frmPipedata.StatusStrip_Btn2_Label.Text = "Insul Thk 1"
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the same values into the shared InsThkMenuItem and InsThkForCalc arrays as the Btn2
    ''' routine, but fills Btn5's items. Whichever of the two ran last, the arrays hold identical
    ''' values for the current Units.
    ''' </summary>
    Sub DesigBtn5ForInsulation()
        Try

            If (Units = "Metric") Then
                InsThkMenuItem(1) = "0"
                InsThkMenuItem(2) = "25"
                InsThkMenuItem(3) = "40"
                InsThkMenuItem(4) = "50"
                InsThkMenuItem(5) = "65"
                InsThkMenuItem(6) = "75"
                InsThkMenuItem(7) = "100"
                InsThkMenuItem(8) = "150"
                InsThkMenuItem(9) = "200"

                frmPipedata.Btn5_1.Text = "0"
                frmPipedata.Btn5_2.Text = "25"
                frmPipedata.Btn5_3.Text = "40"
                frmPipedata.Btn5_4.Text = "50"
                frmPipedata.Btn5_5.Text = "65"
                frmPipedata.Btn5_6.Text = "75"
                frmPipedata.Btn5_7.Text = "100"
                frmPipedata.Btn5_8.Text = "150"
                frmPipedata.Btn5_9.Text = "200"

                InsThkForCalc(1) = 0
                InsThkForCalc(2) = 25
                InsThkForCalc(3) = 40
                InsThkForCalc(4) = 50
                InsThkForCalc(5) = 65
                InsThkForCalc(6) = 75
                InsThkForCalc(7) = 100
                InsThkForCalc(8) = 150
                InsThkForCalc(9) = 200

            Else
                ' Slot order matches the metric branch, so the same InsThkIndex picks the
                ' equivalent thickness after a change of units. For example, slot 5 is 65 mm
                ' metric and 2.5 in imperial.
                InsThkMenuItem(1) = "0"
                InsThkMenuItem(2) = "1"
                InsThkMenuItem(3) = "1.5"
                InsThkMenuItem(4) = "2"
                InsThkMenuItem(5) = "2.5"
                InsThkMenuItem(6) = "3"
                InsThkMenuItem(7) = "4"
                InsThkMenuItem(8) = "6"
                InsThkMenuItem(9) = "8"

                frmPipedata.Btn5_1.Text = "0" & Inchsign
                frmPipedata.Btn5_2.Text = "1" & Inchsign
                frmPipedata.Btn5_3.Text = "1.5" & Inchsign
                frmPipedata.Btn5_4.Text = "2" & Inchsign
                frmPipedata.Btn5_5.Text = "2.5" & Inchsign
                frmPipedata.Btn5_6.Text = "3" & Inchsign
                frmPipedata.Btn5_7.Text = "4" & Inchsign
                frmPipedata.Btn5_8.Text = "6" & Inchsign
                frmPipedata.Btn5_9.Text = "8" & Inchsign

                InsThkForCalc(1) = 0
                InsThkForCalc(2) = 25
                InsThkForCalc(3) = 38
                InsThkForCalc(4) = 51
                InsThkForCalc(5) = 64
                InsThkForCalc(6) = 76
                InsThkForCalc(7) = 102
                InsThkForCalc(8) = 152
                InsThkForCalc(9) = 203

            End If

            ' The caption uses the same InsThkIndex lookup as the Btn2 routine, so both buttons
            ' show the same thickness text.
            frmPipedata.Btn5.Text = InsThkMenuItem(InsThkIndex) & Inchsign

            ' Unlike the Btn2 routine, this one has no pipe 1 check, so the label is always "Insul
            ' Thk".
            frmPipedata.StatusStrip_Btn5_Label.Text = "Insul Thk"

        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
End Module
