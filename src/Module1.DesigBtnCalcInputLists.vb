' Fills the toolbar buttons Btn3 to Btn6 on frmPipedata with the current value of one design input
' each, and usually sets a short caption on the matching status-strip label. Buttons that show a
' plain value have their drop-down arrow switched off, while the ASME class and insulation methods
' fill the numbered menu entries and then show the current choice. The methods read shared module
' state such as Units, the unit signs and the stored inputs. Several pass a value through the
' shared TempString and FormatDim, so TempString must be set just before FormatDim and read just
' after it. An exception stops the update part way and goes to ErrorCatch after ActiveSub is set
' to ActiveTab.
Partial Module Module1

    ''' <summary>
    ''' Shows the flow rate as a whole number. Math.Round rounds halves to even, so a value of 12.5
    ''' shows as 12 and 13.5 shows as 14.
    ''' </summary>
    Sub DesigBtn3ForFlowRate()
        Try
            frmPipedata.Btn3.ShowDropDownArrow = False

            If Units = "Metric" Then
                ' In metric the value is scaled from gpm to l/s before rounding. For example, a
                ' Flowrate of 100 gives 6.30901964, which shows as "6".
                TempString = Flowrate * FlowrateConverter
                frmPipedata.Btn3.Text = CStr(Math.Round(Val(TempString))) & " " & FlowRateSign
            End If
            If Units = "Imperial" Then
                ' Val reads the leading number and ignores any trailing text, so "100.6" shows as
                ' 101 and an empty Flowrate shows as 0.
                frmPipedata.Btn3.Text = CStr(Math.Round(Val(Flowrate))) & " " & FlowRateSign
            End If
            frmPipedata.StatusStrip_Btn3_Label.Text = "Flow Rate"

        Catch
            ' ActiveSub takes the active tab before ErrorCatch runs. Any Try lines after the
            ' failing one are skipped, including the status caption.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Sub DesigBtn3ForPressure()
        Try
            frmPipedata.Btn3.ShowDropDownArrow = False

            ' Metric pressure is formatted through TempString and FormatDim, while imperial
            ' pressure is rounded to a whole number instead.
            If Units = "Metric" Then
                TempString = DesignPressure
                FormatDim()
                frmPipedata.Btn3.Text = TempString & " " & PressureSign
            End If
            If Units = "Imperial" Then
                frmPipedata.Btn3.Text = CStr(Math.Round(Val(DesignPressure))) & PressureSign
            End If
            frmPipedata.StatusStrip_Btn3_Label.Text = "Pressure"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the seven class entries under Btn3 and shows ASMEClass as stored. The stored text is
    ''' not checked against these seven entries.
    ''' </summary>
    Sub DesigBtn3ForASMEClass()
        Try
            frmPipedata.Btn3_1.Text = "150#"
            frmPipedata.Btn3_2.Text = "300#"
            frmPipedata.Btn3_3.Text = "400#"
            frmPipedata.Btn3_4.Text = "600#"
            frmPipedata.Btn3_5.Text = "900#"
            frmPipedata.Btn3_6.Text = "1500#"
            frmPipedata.Btn3_7.Text = "2500#"

            frmPipedata.Btn3.Text = ASMEClass
            frmPipedata.StatusStrip_Btn3_Label.Text = "Class"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same seven class entries for Btn4 and shows ASMEClass2.
    ''' </summary>
    Sub DesigBtn4ForASMEClass2()
        Try
            frmPipedata.Btn4_1.Text = "150#"
            frmPipedata.Btn4_2.Text = "300#"
            frmPipedata.Btn4_3.Text = "400#"
            frmPipedata.Btn4_4.Text = "600#"
            frmPipedata.Btn4_5.Text = "900#"
            frmPipedata.Btn4_6.Text = "1500#"
            frmPipedata.Btn4_7.Text = "2500#"

            frmPipedata.Btn4.Text = ASMEClass2
            ' The caption changes only when the tooltip marks Btn4 as the Pipe 2 class field.
            ' Otherwise the previous caption stays.
            If frmPipedata.Btn4.ToolTipText = "Pipe 2 ASME Class" Then frmPipedata.StatusStrip_Btn4_Label.Text = "Class 2"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same as DesigBtn4ForASMEClass2, but for Btn5 and its status label.
    ''' </summary>
    Sub DesigBtn5ForASMEClass2()
        Try
            frmPipedata.Btn5_1.Text = "150#"
            frmPipedata.Btn5_2.Text = "300#"
            frmPipedata.Btn5_3.Text = "400#"
            frmPipedata.Btn5_4.Text = "600#"
            frmPipedata.Btn5_5.Text = "900#"
            frmPipedata.Btn5_6.Text = "1500#"
            frmPipedata.Btn5_7.Text = "2500#"
            frmPipedata.Btn5.Text = ASMEClass2
            If frmPipedata.Btn5.ToolTipText = "Pipe 2 ASME Class" Then frmPipedata.StatusStrip_Btn5_Label.Text = "Class 2"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the nine insulation thickness choices for the current unit system. InsThkMenuItem
    ''' text, the visible Btn4 entries and InsThkForCalc stay aligned by index 1 to 9.
    ''' </summary>
    Sub DesigBtn4ForInsulation()
        Try
            If Units = "Metric" Then

                InsThkMenuItem(1) = "0"
                InsThkMenuItem(2) = "25"
                InsThkMenuItem(3) = "40"
                InsThkMenuItem(4) = "50"
                InsThkMenuItem(5) = "65"
                InsThkMenuItem(6) = "75"
                InsThkMenuItem(7) = "100"
                InsThkMenuItem(8) = "150"
                InsThkMenuItem(9) = "200"


                frmPipedata.Btn4_1.Text = "0"
                frmPipedata.Btn4_2.Text = "25"
                frmPipedata.Btn4_3.Text = "40"
                frmPipedata.Btn4_4.Text = "50"
                frmPipedata.Btn4_5.Text = "65"
                frmPipedata.Btn4_6.Text = "75"
                frmPipedata.Btn4_7.Text = "100"
                frmPipedata.Btn4_8.Text = "150"
                frmPipedata.Btn4_9.Text = "200"

                ' InsThkForCalc holds millimetres in both unit systems, so metric values are
                ' copied across unchanged.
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


                frmPipedata.Btn4_1.Text = "0" & Inchsign
                frmPipedata.Btn4_2.Text = "1" & Inchsign
                frmPipedata.Btn4_3.Text = "1.5" & Inchsign
                frmPipedata.Btn4_4.Text = "2" & Inchsign
                frmPipedata.Btn4_5.Text = "2.5" & Inchsign
                frmPipedata.Btn4_6.Text = "3" & Inchsign
                frmPipedata.Btn4_7.Text = "4" & Inchsign
                frmPipedata.Btn4_8.Text = "6" & Inchsign
                frmPipedata.Btn4_9.Text = "8" & Inchsign

                ' Imperial sizes are converted from inches to millimetres and rounded. For
                ' example, 1.5 in is 38.1 mm, giving 38, 2.5 in is 63.5 mm, giving 64, and 8 in is
                ' 203.2 mm, giving 203.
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
            ' Shows the entry chosen by InsThk2Index, which must be 1 to 9 to reach a slot filled
            ' above. For example, index 3 gives "40" in metric or "1.5" in imperial, followed by
            ' Inchsign.
            frmPipedata.Btn4.Text = InsThkMenuItem(InsThk2Index) & Inchsign
            ' The caption is set only when the tooltip marks Btn4 as the Pipe 2 insulation field.
            If frmPipedata.Btn4.ToolTipText = "Pipe 2 Insulation Thickness" Then frmPipedata.StatusStrip_Btn4_Label.Text = "Insul Thk 2"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Rounds the ambient temperature to whole degrees and appends the degree sign and TempSign, so
    ''' 21.6 shows as 22.
    ''' </summary>
    Sub DesigBtn3ForAmbientTemperature()
        Try
            frmPipedata.Btn3.ShowDropDownArrow = False

            frmPipedata.Btn3.Text = CStr(Math.Round(AmbTemp, 0)) & Chr(176) & TempSign
            frmPipedata.StatusStrip_Btn3_Label.Text = "Ambient"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Each unit system uses its own stored temperature, so switching Units changes which variable
    ''' is shown and not just the suffix.
    ''' </summary>
    Sub DesigBtn3ForTemperature()
        Try
            frmPipedata.Btn3.ShowDropDownArrow = False
            If Units = "Metric" Then
                frmPipedata.Btn3.Text = CStr(Math.Round(TempMet, 0)) & Chr(176) & "C"
            Else
                ' TempImp goes through CDbl, so a non-numeric value throws and ends in the Catch.
                frmPipedata.Btn3.Text = CStr(Math.Round(CDbl(TempImp), 0)) & Chr(176) & "F"
            End If
            frmPipedata.StatusStrip_Btn3_Label.Text = "Temperature"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Shows AmbTemp without rounding, so 21.7 shows as 21.7. The Btn4 status caption is left
    ''' unchanged.
    ''' </summary>
    Sub DesigBtn4ForAmbientTemperature()
        Try
            frmPipedata.Btn4.ShowDropDownArrow = False
            frmPipedata.Btn4.Text = AmbTemp & Chr(176) & TempSign
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Rounds DesTemp to whole degrees in the same way as the ambient button on Btn3.
    ''' </summary>
    Sub DesigBtn4ForDesignTemperature()
        Try
            frmPipedata.Btn4.ShowDropDownArrow = False

            frmPipedata.Btn4.Text = CStr(Math.Round(DesTemp, 0)) & Chr(176) & TempSign
            ' The caption defaults to "Design". Tabs whose name starts with "Pwal" get
            ' "Temperature" instead.
            frmPipedata.StatusStrip_Btn4_Label.Text = "Design"
            If ActiveTab.StartsWith("Fxly") Then frmPipedata.StatusStrip_Btn4_Label.Text = "Design"
            If ActiveTab.StartsWith("Pwal") Then frmPipedata.StatusStrip_Btn4_Label.Text = "Temperature"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' The corrosion allowance is held in inches and is converted only for metric display.
    ''' </summary>
    Sub DesigBtn5ForCorrosion()
        Try
            frmPipedata.Btn5.ShowDropDownArrow = False
            If Units = "Imperial" Then
                TempString = CorrosionAllowance
                FormatDim()
            End If
            If Units = "Metric" Then
                ' Multiplying by 25.4 turns 0.125 in into 3.175 mm. Str writes a point separator
                ' and a leading space for non-negative values, giving " 3.175" before FormatDim.
                TempString = Str(Val(CorrosionAllowance) * 25.4)
                FormatDim()
            End If
            frmPipedata.Btn5.Text = TempString & Inchsign
            frmPipedata.StatusStrip_Btn5_Label.Text = "Corrosion"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Shows DesTemp as stored, without rounding, and leaves the Btn5 status caption unchanged.
    ''' </summary>
    Sub DesigBtn5ForDesTemp()
        Try
            frmPipedata.Btn5.ShowDropDownArrow = False
            frmPipedata.Btn5.Text = DesTemp & Chr(176) & TempSign

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Mill tolerance goes through FormatDim like the lengths and is shown with a percent sign.
    ''' </summary>
    Sub DesigBtn6ForMillTolerance()
        Try
            frmPipedata.Btn6.ShowDropDownArrow = False
            TempString = MillTolerance
            FormatDim()

            frmPipedata.Btn6.Text = TempString & "%"
            frmPipedata.StatusStrip_Btn6_Label.Text = "Mill Tolerance"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Shows Length through the same TempString and FormatDim path as the other dimensions, with
    ''' the caption "Dim A".
    ''' </summary>
    Sub DesigBtn5ForLength()
        Try
            frmPipedata.Btn5.ShowDropDownArrow = False
            ' Str always writes a point as the decimal separator, which FormatDim's Val needs.
            TempString = Str(Length)

            Call FormatDim()
            frmPipedata.Btn5.Text = TempString & Inchsign
            frmPipedata.StatusStrip_Btn5_Label.Text = "Dim A"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same as DesigBtn5ForLength but for Btn6, and the Btn6 status caption is left unchanged.
    ''' </summary>
    Sub DesigBtn6ForLength()
        Try
            frmPipedata.Btn6.ShowDropDownArrow = False
            TempString = Str(Length)

            FormatDim()
            frmPipedata.Btn6.Text = TempString & Inchsign
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same nine-entry insulation lists as DesigBtn4ForInsulation, written to the Btn6
    ''' entries. Because either method overwrites InsThkMenuItem and InsThkForCalc, the lists match
    ''' the current Units after whichever one ran last.
    ''' </summary>
    Sub DesigBtn6ForInsulation()
        Try
            If Units = "Metric" Then

                InsThkMenuItem(1) = "0"
                InsThkMenuItem(2) = "25"
                InsThkMenuItem(3) = "40"
                InsThkMenuItem(4) = "50"
                InsThkMenuItem(5) = "65"
                InsThkMenuItem(6) = "75"
                InsThkMenuItem(7) = "100"
                InsThkMenuItem(8) = "150"
                InsThkMenuItem(9) = "200"


                frmPipedata.Btn6_1.Text = "0"
                frmPipedata.Btn6_2.Text = "25"
                frmPipedata.Btn6_3.Text = "40"
                frmPipedata.Btn6_4.Text = "50"
                frmPipedata.Btn6_5.Text = "65"
                frmPipedata.Btn6_6.Text = "75"
                frmPipedata.Btn6_7.Text = "100"
                frmPipedata.Btn6_8.Text = "150"
                frmPipedata.Btn6_9.Text = "200"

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

                frmPipedata.Btn6_1.Text = "0" & Inchsign
                frmPipedata.Btn6_2.Text = "1" & Inchsign
                frmPipedata.Btn6_3.Text = "1.5" & Inchsign
                frmPipedata.Btn6_4.Text = "2" & Inchsign
                frmPipedata.Btn6_5.Text = "2.5" & Inchsign
                frmPipedata.Btn6_6.Text = "3" & Inchsign
                frmPipedata.Btn6_7.Text = "4" & Inchsign
                frmPipedata.Btn6_8.Text = "6" & Inchsign
                frmPipedata.Btn6_9.Text = "8" & Inchsign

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
            ' Also reads InsThk2Index, so Btn6 and Btn4 show the same selected thickness when both
            ' are filled.
            frmPipedata.Btn6.Text = InsThkMenuItem(InsThk2Index) & Inchsign
            ' The caption is set only when the tooltip marks Btn6 as the Pipe 2 insulation field.
            If frmPipedata.Btn6.ToolTipText = "Pipe 2 Insulation Thickness" Then frmPipedata.StatusStrip_Btn6_Label.Text = "Insul Thk 2"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
