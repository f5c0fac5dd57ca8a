' Fills the header labels and row cells of a pipe-spacing grid for four table layouts: bare pipes,
' insulated pipes, flanged pipes and insulated flanged pipes. Each layout also runs its own
' spacing calculation and places a standards caption above the status strip. DesigBtn1 and
' DesigBtn2 set up two toolbar buttons: each clears its button, picks a handler by comparing the
' button's tooltip text with known captions, then repaints the button. All routines work through
' module-level state such as ActiveDba, MainSize, SmallSize, Units and GapIndex. On any exception
' they set ActiveSub and then call ErrorCatch.
Partial Module Module1


    ''' <summary>
    ''' The title joins the main and small sizes, both read from column ListCol of ActiveDba and
    ''' wrapped in the DN and NPS prefixes. Row cells 20 to 24 of the MainSize entry then receive
    ''' the grid labels and the calculated result.
    ''' </summary>
    Public Sub Gpas1_Headers()
        Try
            frmPipedata.Label1.Text = "Pipe Spacing for : " & DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " Pipes"
            ' These three tests are independent, so an Imperial setting with Fractionize set to
            ' anything but "Yes" or "No" leaves Label2 with its earlier text. Metric reads Gap
            ' column 2, decimal Imperial reads column 3 and fractional Imperial reads column 4.
            If Units = "Metric" Then
                frmPipedata.Label2.Text = "Gap = " & Gap(GapIndex, 2)
            End If
            If Units = "Imperial" And Fractionize = "No" Then
                frmPipedata.Label2.Text = "Gap = " & Gap(GapIndex, 3) + Inchsign
            End If
            If Units = "Imperial" And Fractionize = "Yes" Then
                frmPipedata.Label2.Text = "Gap = " & Gap(GapIndex, 4) + Inchsign
            End If


            ' Both size labels go into the MainSize row, with cell 20 holding the main size and
            ' cell 21 the small size, so they follow the main-size selection.
            ActiveDba(1, MainSize, 20) = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS
            ActiveDba(1, MainSize, 21) = DN & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS
            ActiveDba(1, MainSize, 22) = "Line 1"
            ActiveDba(1, MainSize, 23) = "Line 2"

            ' Ans3 is copied into cell 24 only after Gpas1_CalcSpacing runs. Moving the copy above
            ' the call would store whatever Ans3 held before.
            Gpas1_CalcSpacing()

            ActiveDba(1, MainSize, 24) = Ans3

            ' Among these header routines, only this one positions Label6, 8 pixels above the
            ' status strip.
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8

            frmPipedata.Label7.Text = "ASME B36.10M/19M"
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            ' Width / 2 gives a Double that is rounded on assignment to the Integer property. For
            ' example, a strip width of 801 gives 400.5, which rounds to 400.
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            ' The caption is right-aligned with an 8-pixel margin. For a strip with Left 0 and
            ' Width 800, the label gets Width 400 and Left 0 + 800 - 400 - 8 = 392.
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch
            ' The current tab name is recorded as the failing routine before ErrorCatch runs.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub


    ''' <summary>
    ''' This is the insulated layout. Any Units value other than Metric takes the decimal Imperial
    ''' gap from column 3, because this layout has no fractional branch.
    ''' </summary>
    Public Sub Gpas2_Headers()
        Try
            frmPipedata.Label1.Text = "Pipe Spacing for : " & DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " Pipes with Insulation"
            If Units = "Metric" Then
                frmPipedata.Label2.Text = "Gap = " & Gap(GapIndex, 2)
            Else
                frmPipedata.Label2.Text = "Gap = " & Gap(GapIndex, 3) + Inchsign
            End If

            ActiveDba(1, MainSize, 20) = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS
            ActiveDba(1, MainSize, 30) = InsThkMenuItem(InsThkIndex) & Inchsign & " Thick Insulation"

            ActiveDba(1, MainSize, 21) = DN & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS
            ActiveDba(1, MainSize, 31) = InsThkMenuItem(InsThk2Index) & Inchsign & " Thick Insulation"

            ActiveDba(1, MainSize, 22) = "Line 1"
            ActiveDba(1, MainSize, 23) = "Line 2"

            Gpas2_CalcSpacing()

            ' In this layout the result lands in cell 26 rather than 24.
            ActiveDba(1, MainSize, 26) = Ans3

            frmPipedata.Label7.Text = "ASME B36.10M/19M"
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub


    ''' <summary>
    ''' This is the flanged layout. Each size label gets its own class appended after a single
    ''' space: ASMEClass for the main size and ASMEClass2 for the small size.
    ''' </summary>
    Public Sub Gpas3_Headers()
        Try
            frmPipedata.Label1.Text = "Pipe Spacing for : " & DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " Pipes"
            If Units = "Metric" Then
                frmPipedata.Label2.Text = "Gap = " & Gap(GapIndex, 2)
            Else
                frmPipedata.Label2.Text = "Gap = " & Gap(GapIndex, 3) + Inchsign
            End If

            ActiveDba(1, MainSize, 20) = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & ASMEClass
            ActiveDba(1, MainSize, 21) = DN & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & ASMEClass2

            ' The line captions move to cells 24 and 25 here, and the result moves to cell 26.
            ActiveDba(1, MainSize, 24) = "Line 1"
            ActiveDba(1, MainSize, 25) = "Line 2"

            Gpas3_CalcSpacing()

            ActiveDba(1, MainSize, 26) = Ans3

            frmPipedata.Label7.Text = "B16.5/B16.47 Series A"
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch
            ' Unlike the other routines, this one reports a fixed routine name to ErrorCatch
            ' instead of the active tab.
            ActiveSub = "Gpas3_Headers"
            ErrorCatch()
        End Try

    End Sub


    ''' <summary>
    ''' This is the insulated flanged layout. Size and class are joined with a padded " x "
    ''' separator, and the thickness text goes into cells 30 and 31.
    ''' </summary>
    Public Sub Gpas4_Headers()
        Try
            frmPipedata.Label1.Text = "Pipe Spacing for : " & DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " Flanged pipes with Insulation"
            If Units = "Metric" Then
                frmPipedata.Label2.Text = "Gap = " & Gap(GapIndex, 2)
            Else
                frmPipedata.Label2.Text = "Gap = " & Gap(GapIndex, 3) + Inchsign
            End If

            ActiveDba(1, MainSize, 20) = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & "  x  " & ASMEClass
            ActiveDba(1, MainSize, 30) = InsThkMenuItem(InsThkIndex) & Inchsign & " Thick Insulation"

            ActiveDba(1, MainSize, 21) = DN & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & "  x  " & ASMEClass2
            ActiveDba(1, MainSize, 31) = InsThkMenuItem(InsThk2Index) & Inchsign & " Thick Insulation"

            ' Cells 22, 23, 26 and 27 are filled with underscores, leaving captions in 24 and 25
            ' and the result in 28.
            ActiveDba(1, MainSize, 22) = "_"
            ActiveDba(1, MainSize, 23) = "_"
            ActiveDba(1, MainSize, 24) = "Line 1"
            ActiveDba(1, MainSize, 25) = "Line 2"
            ActiveDba(1, MainSize, 26) = "_"
            ActiveDba(1, MainSize, 27) = "_"

            Gpas4_CalcSpacing()

            ActiveDba(1, MainSize, 28) = Ans3

            frmPipedata.Label7.Text = "B16.5/B16.47 Series A"
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub


    ''' <summary>
    ''' ClearBtn1 runs first so that no state from the previous caption survives. The tests that
    ''' follow are separate If blocks rather than ElseIf, so each one reads the tooltip again after
    ''' any earlier handler has run. If no caption matches, the button is simply cleared and then
    ''' painted.
    ''' </summary>
    Public Sub DesigBtn1()
        Try
            ClearBtn1()

            ' The material group, API size and fluid cases leave BackColor to their handlers or to
            ' ClearBtn1; this routine sets no colour for them.
            If frmPipedata.Btn1.ToolTipText = "ASME Material Group" Then
                DesigBtn1ForMatGroup()
            End If

            If frmPipedata.Btn1.ToolTipText = "Nominal Bore" Then
                frmPipedata.Btn1.BackColor = ColorTranslator.FromHtml(SizeColor)
                ' The Fswa1 and Fswa2 tabs need a different nominal-bore routine from every other
                ' tab.
                If ActiveTab = "Fswa1" Or ActiveTab = "Fswa2" Then
                    DesigBtn1ForNominalBore2()
                Else
                    DesigBtn1ForNominalBore()
                End If

            End If

            If frmPipedata.Btn1.ToolTipText = "API Size" Then
                DesigBtn1ForAPISize()
            End If

            If frmPipedata.Btn1.ToolTipText = "Fluid" Then
                DesigBtn1ForFluid()
            End If

            If frmPipedata.Btn1.ToolTipText = "Size" Then
                frmPipedata.Btn1.BackColor = ColorTranslator.FromHtml(SizeColor)
                DesigBtn1ValuesForMainSize()
            End If

            ' "Pipe 1 Size" shares the main-size handler and colour with "Size".
            If frmPipedata.Btn1.ToolTipText = "Pipe 1 Size" Then
                frmPipedata.Btn1.BackColor = ColorTranslator.FromHtml(SizeColor)
                DesigBtn1ValuesForMainSize()
            End If

            If frmPipedata.Btn1.ToolTipText = "R Ring Size" Then
                frmPipedata.Btn1.BackColor = ColorTranslator.FromHtml(SizeColor)
                DesigBtn1ValuesForRRingSize()
            End If

            If frmPipedata.Btn1.ToolTipText = "RX Ring Size" Then
                frmPipedata.Btn1.BackColor = ColorTranslator.FromHtml(SizeColor)
                DesigBtn1ValuesForRXRingSize()
            End If

            If frmPipedata.Btn1.ToolTipText = "BX Ring Size" Then
                frmPipedata.Btn1.BackColor = ColorTranslator.FromHtml(SizeColor)
                DesigBtn1ValuesForBXRingSize()
            End If

            If frmPipedata.Btn1.ToolTipText = "ASME Class" Then
                frmPipedata.Btn1.BackColor = ColorTranslator.FromHtml(ClassColor)
                DesigBtn1ForASMEClass()
            End If

            If frmPipedata.Btn1.ToolTipText = "BS Flange Size" Then
                frmPipedata.Btn1.BackColor = ColorTranslator.FromHtml(SizeColor)
                DesigBtn1ValuesForMainSizeBS()
            End If

            If frmPipedata.Btn1.ToolTipText = "ISO Nut Size" Then
                frmPipedata.Btn1.BackColor = ColorTranslator.FromHtml(SizeColor)
                DesigBtn1ValuesForISO_NutSize()
            End If

            If frmPipedata.Btn1.ToolTipText = "UNC Nut Size" Then
                frmPipedata.Btn1.BackColor = ColorTranslator.FromHtml(SizeColor)
                DesigBtn1ValuesForUNC_NutSize()
            End If

            ' PaintBtn1 runs after every dispatch, including when no caption matched.
            PaintBtn1()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' This mirrors DesigBtn1 for the second button: clear, test each known caption in turn, then
    ''' paint.
    ''' </summary>
    Public Sub DesigBtn2()
        Try
            ClearBtn2()

            If frmPipedata.Btn2.ToolTipText = "Branch Size" Then
                frmPipedata.Btn2.BackColor = ColorTranslator.FromHtml(SmallSizeColor)
                DesigBtn2ForBranchSize()
            End If

            If frmPipedata.Btn2.ToolTipText = "Valve Class" Then
                frmPipedata.Btn2.BackColor = ColorTranslator.FromHtml(ValveClassColor)
                DesigBtn2ForValveClass()
            End If

            ' The BS table, wall thickness, reduced size, design temperature, material and
            ' insulation cases set no colour in this routine.
            If frmPipedata.Btn2.ToolTipText = "BS Table" Then
                DesigBtn2ForBSTable()
            End If

            If frmPipedata.Btn2.ToolTipText = "PN" Then
                frmPipedata.Btn2.BackColor = ColorTranslator.FromHtml(ClassColor)
                DesigBtn2ForPN()
            End If

            If frmPipedata.Btn2.ToolTipText = "API Rating" Then
                frmPipedata.Btn2.BackColor = ColorTranslator.FromHtml(ClassColor)
                DesigBtn2ForAPIRating()
            End If

            If frmPipedata.Btn2.ToolTipText = "Rating" Then
                frmPipedata.Btn2.BackColor = ColorTranslator.FromHtml(RatingColor)
                DesigBtn2ForRating()
            End If

            If frmPipedata.Btn2.ToolTipText = "Wall Thickness" Then
                DesigBtn2ForWallThickness()
            End If

            If frmPipedata.Btn2.ToolTipText = "Reduced Size" Then
                DesigBtn2ForReducedSize()
            End If

            If frmPipedata.Btn2.ToolTipText = "Design Temperature" Then
                DesigBtn2ForDesignTemperature()
            End If

            If frmPipedata.Btn2.ToolTipText = "Material" Then
                DesigBtn2ForMaterial()
            End If

            If frmPipedata.Btn2.ToolTipText = "Schedule" Then
                frmPipedata.Btn2.BackColor = ColorTranslator.FromHtml(ScheduleColor)
                DesigBtn2ForSchedule()
            End If

            ' Both class captions lead to the same handler and colour.
            If frmPipedata.Btn2.ToolTipText = "ASME Class" Or frmPipedata.Btn2.ToolTipText = "Pipe 1 ASME Class" Then
                frmPipedata.Btn2.BackColor = ColorTranslator.FromHtml(ClassColor)
                DesigBtn2ForASMEClass()
            End If


            If frmPipedata.Btn2.ToolTipText = "Small Size" Then
                frmPipedata.Btn2.BackColor = ColorTranslator.FromHtml(SmallSizeColor)
                DesigBtn2ForSmallSize()
            End If

            ' Pipe 2 uses SizeColor rather than SmallSizeColor, so it is coloured like the first
            ' pipe's size.
            If frmPipedata.Btn2.ToolTipText = "Pipe 2 Size" Then
                frmPipedata.Btn2.BackColor = ColorTranslator.FromHtml(SizeColor)
                DesigBtn2ForPipe2Size()
            End If

            If frmPipedata.Btn2.ToolTipText = "Pipe 1 Insulation Thickness" Then
                DesigBtn2ForInsulation()
            End If

            ' PaintBtn2 runs last, whichever branch was taken.
            PaintBtn2()

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

End Module
