' Renders the pipe data drawing into a backing bitmap sized to frmPipedata, mapping a fixed design
' space onto it with a translate-then-scale transform, and then reads the line table lineMem in
' two passes. The first pass writes labels looked up in ActiveDba, picking the table row from
' ActiveTab and the column from each record's horizontal span. The second pass draws plain
' segments and, on the Ptem1 tab, a pressure–temperature curve with a red marker for the current
' design point. The finished bitmap is copied onto the form in one DrawImage call and stays in b1
' until the next call replaces it. Any exception goes to ErrorCatch with ActiveSub set to
' ActiveTab.
Option Strict Off
Option Explicit On

Partial Module Module1
    Public Sub DoDrawing()
        Dim i, j As Object
        Dim n As Integer
        Dim g As Graphics = Nothing
        Dim fn7 As New Font("Verdana", 16, FontStyle.Bold)
        Dim fn9 As New Font("Verdana", 28, FontStyle.Bold)
        Dim b3 As New SolidBrush(Color.FromArgb(6, 33, 52))
        Dim sf1 As New StringFormat(StringFormatFlags.NoClip)
        Dim sf2 As New StringFormat(StringFormatFlags.NoClip)
        Dim sf3 As New StringFormat(StringFormatFlags.NoClip)
        Dim b4 As New SolidBrush(Color.White)
        ' A GDI+ pen of width 0 always draws the thinnest line the device allows, so the red
        ' marker stays one pixel wide under the scale transform.
        Dim pn8 As New Pen(Color.FromArgb(255, 255, 0, 0), 0)
        Dim p2 As New Pen(Color.FromArgb(41, 140, 222), 0)

        Try

            WhiteBlock()
            g = frmPipedata.CreateGraphics
            If b1 IsNot Nothing Then b1.Dispose()
            ' The Graphics from CreateGraphics only supplies the screen resolution for the new
            ' bitmap and is disposed straight after. The previous b1 is disposed first because
            ' this method replaces it on every call.
            b1 = New Bitmap(frmPipedata.Width, frmPipedata.Height, g)
            g.Dispose()
            g = Graphics.FromImage(b1)

            GoldenRatio = 0.6466
            g.RotateTransform(0)
            FormWidth1 = frmPipedata.Width
            FormHeight1 = frmPipedata.Height
            ' The height/width ratio decides which side limits the layout. Taller than 0.6466
            ' scales by width against 1067 design units, wider scales by height against 690.
            ' Example: a 1067 x 690 form gives 0.6467, so Factor = 1 and ScaleFactor = 0.6. At
            ' exactly 0.6466 neither branch runs and Factor keeps its earlier value.
            frmRatio = FormHeight1 / FormWidth1
            'compute scale factor, Factor 
            If frmRatio > GoldenRatio Then
                Factor = frmPipedata.Width / 1067
            End If
            If frmRatio < GoldenRatio Then
                Factor = frmPipedata.Height / 690
            End If

            ScaleFactor = 0.6 * Factor

            FormWidth1 = frmPipedata.Width
            FormHeight1 = frmPipedata.Height
            frmRatio = FormHeight1 / FormWidth1
            'translate origin to center top of form
            g.TranslateTransform(CSng((FormWidth1 / 2 - 533 * Factor)), CSng(10 + (FormHeight1 / 2 - 250 * Factor)))
            ' The translation is applied before the scale, so its offsets are in device pixels,
            ' while every later coordinate is multiplied by ScaleFactor. In the 1067 x 690 example
            ' the origin moves to (0.5, 105).
            g.ScaleTransform(CSng(ScaleFactor), CSng(ScaleFactor))
            ' sf1 anchors text top-centre on the point, sf2 anchors it bottom-right and sf3
            ' anchors it top-left.
            sf1.LineAlignment = StringAlignment.Near : sf1.Alignment = StringAlignment.Center
            sf2.LineAlignment = StringAlignment.Far : sf2.Alignment = StringAlignment.Far
            sf3.LineAlignment = StringAlignment.Near : sf3.Alignment = StringAlignment.Near
            For i = 1 To lc
                ' Column 6 holds a colour code: 1 marks a metric size label, 99 an imperial size
                ' label, 6 a text label and 7 a grey line; other codes are ordinary lines. Columns
                ' 2 to 5 hold the two endpoints.
                colr = (Val(lineMem(i, 6)))
                X11 = Val(lineMem(i, 2))
                Y11 = Val(lineMem(i, 3))
                X22 = Val(lineMem(i, 4))
                Y22 = Val(lineMem(i, 5))
                ' Y - 2Y + DrawDatum equals DrawDatum - Y, which flips the stored upward y into
                ' downward screen y. For example, Y = 100 with DrawDatum 500 gives 400.
                Y11 = Y11 - Y11 * 2 + DrawDatum
                Y22 = Y22 - Y22 * 2 + DrawDatum
                'write Metric Size ''''''''''''''''
                If colr = 1 Then
                    Using p As New Pen(Color.Red)
                        ' The record's horizontal span encodes which ActiveDba column to show. A
                        ' record from x = 200 to x = 203 selects column 3, and taking the absolute
                        ' value lets a reversed span select the same column.
                        LabelColumn = (X22 - X11)


                        LabelColumn = Math.Abs(LabelColumn)



                        If LabelColumn < 0 Then
                            Exit Sub
                        End If


                        ' MainSize is the default row, and the tab checks below override it by
                        ' ActiveTab prefix or exact name. When several checks match, the last one
                        ' wins.
                        TempString = ActiveDba(1, MainSize, LabelColumn)

                        If Mid(ActiveTab, 1, 4) = "Flbs" Then
                            TempString = ActiveDba(1, MainSizeBS, LabelColumn)
                        End If
                        If Mid(ActiveTab, 1, 4) = "Fl6b" Then
                            TempString = ActiveDba(1, MainSizeAPI, LabelColumn)
                        End If
                        If Mid(ActiveTab, 1, 4) = "Flbx" Then
                            TempString = ActiveDba(1, MainSizeAPI, LabelColumn)
                        End If

                        If ActiveTab = "Nuts1" Then
                            TempString = ActiveDba(1, ISO_NutSize, LabelColumn)
                        End If

                        If ActiveTab = "Nuts2" Then
                            TempString = ActiveDba(1, UNC_NutSize, LabelColumn)
                        End If
                        ' The markers SPA and N/A are drawn as they are, with no formatting and no
                        ' inch sign.
                        If TempString <> "SPA" Then
                            If TempString <> "N/A" Then

                                FormatDim()
                                ImperialiseWereNecessary()
                                FractionizeIfNeccessary()
                                TempString = TempString + Inchsign
                            End If
                        End If
                        'write white block under metric size
                        g.FillRectangle(b4, X11 - 80, Y11 - 10, 160, 30)
                        ' These tabs get an extra 120-wide rectangle on top of the 160-wide one,
                        ' centred on the same point.
                        If ActiveTab = "Span1" Or Mid(ActiveTab, 1, 4) = "Fxly" Then
                            g.FillRectangle(b4, X11 - 60, Y11 - 10, 120, 30)
                        End If

                        ' The text hangs top-centred from Y11 - 8, inside the white block that
                        ' spans Y11 - 10 to Y11 + 20.
                        g.DrawString(TempString, fn7, b3, X11, Y11 - 8, sf1)
                    End Using
                End If
                'write Imperial Size '''''''''
                If colr = 99 Then
                    Using p As New Pen(Color.Red)
                        LabelColumn = (X22 - X11)

                        ' Unlike the metric branch, the span is not made absolute here, and the
                        ' default lookup uses first index 2. The tab overrides still use index 1,
                        ' and there is no SPA/N/A guard.
                        TempString = ActiveDba(2, MainSize, LabelColumn) + Inchsign

                        If Mid(ActiveTab, 1, 4) = "Flbs" Then
                            TempString = ActiveDba(1, MainSizeBS, LabelColumn)
                        End If
                        If Mid(ActiveTab, 1, 4) = "Fl6b" Then
                            TempString = ActiveDba(1, MainSizeAPI, LabelColumn)
                        End If
                        If Mid(ActiveTab, 1, 4) = "Flbx" Then
                            TempString = ActiveDba(1, MainSizeAPI, LabelColumn)
                        End If

                        If ActiveTab = "Nuts1" Then
                            TempString = ActiveDba(1, ISO_NutSize, LabelColumn)
                        End If

                        If ActiveTab = "Nuts2" Then
                            TempString = ActiveDba(1, UNC_NutSize, LabelColumn)
                        End If

                        FormatDim()

                        FractionizeIfNeccessary()

                        TempString = TempString + Inchsign
                        g.FillRectangle(b4, X11 - 80, Y11 - 10, 160, 30)

                        g.DrawString(TempString, fn7, b3, X11, Y11 - 8, sf1)
                    End Using
                End If
                'write flfn material text
                If colr = 6 And Mid(ActiveTab, 1, 4) = "Flan" Then
                    Using p As New Pen(Color.Red)
                        LabelColumn = (X22 - X11)

                        ' The white block starts 10 units left of X11 and allows 18 units per
                        ' character, because this text is drawn left-aligned from X11 through sf3.
                        A = Trim(ActiveDba(1, MainSize, CInt(LabelColumn)))
                        TextLen = Len(A)
                        TextLen = TextLen * 18
                        g.FillRectangle(b4, X11 - 10, Y11 - 10, CSng(TextLen), 30)
                        If A <> "" Then
                            ' A trailing asterisk becomes a degree sign, so "450*" is drawn as
                            ' "450°".
                            If Mid(A, Len(A), 1) = "*" Then
                                A = Trim(Mid(A, 1, Len(A) - 1) & Chr(176)) 'automatically make * degrees
                            End If
                        End If
                        ' Column 100 is drawn in the 28-point font anchored bottom-right on the
                        ' point; every other column uses the 16-point font hanging to the right.
                        If LabelColumn = 100 Then
                            g.DrawString(A, fn9, b3, X11, Y11 - 8, sf2)
                        Else
                            g.DrawString(A, fn7, b3, X11, Y11 - 8, sf3)
                        End If
                    End Using
                End If
                'write all fl text and nut text
                If colr = 6 And Mid(ActiveTab, 1, 4) <> "Flan" Then
                    Using p As New Pen(Color.Red)


                        LabelColumn = (X22 - X11)

                        A = Trim(ActiveDba(1, MainSize, LabelColumn))

                        If Mid(ActiveTab, 1, 4) = "Flbs" Then
                            A = Trim(ActiveDba(1, MainSizeBS, LabelColumn))
                        End If
                        If Mid(ActiveTab, 1, 4) = "Fl6b" Then
                            A = ActiveDba(1, MainSizeAPI, LabelColumn)
                        End If
                        If Mid(ActiveTab, 1, 4) = "Flbx" Then
                            A = ActiveDba(1, MainSizeAPI, LabelColumn)
                        End If

                        If ActiveTab = "Nuts1" Then
                            A = ActiveDba(1, ISO_NutSize, LabelColumn)
                        End If

                        If ActiveTab = "Nuts2" Then
                            A = ActiveDba(1, UNC_NutSize, LabelColumn)
                        End If

                        TextLen = Len(A)
                        TextLen = TextLen * 18

                        ' The block is centred on X11 at 1.3 times the estimated text width. For a
                        ' 5-character value, TextLen is 90, giving a rectangle from X11 - 58.5
                        ' that is 117 wide.
                        g.FillRectangle(b4, X11 - (TextLen * 0.65), Y11 - 10, TextLen * 1.3, 30)
                        If A <> "" Then
                            If Mid(A, Len(A), 1) = "*" Then
                                A = Trim(Mid(A, 1, Len(A) - 1) & Chr(176)) 'automatically make * degrees
                            End If
                        End If
                        ' Any value whose last character is C or F gets a degree sign before that
                        ' letter, so "120C" becomes "120°C". A value already ending in ° after the
                        ' asterisk rule is left alone by these checks.
                        If A <> "" Then
                            If Mid(A, Len(A), 1) = "C" Then
                                A = Trim(Mid(A, 1, Len(A) - 1) & Chr(176)) & "C"   'automatically make C degrees
                            End If
                        End If
                        If A <> "" Then
                            If Mid(A, Len(A), 1) = "F" Then
                                A = Trim(Mid(A, 1, Len(A) - 1) & Chr(176)) & "F"   'automatically make F degrees
                            End If
                        End If

                        If LabelColumn = 100 Then
                            g.DrawString(A, fn9, b3, X11, Y11 - 8, sf2)
                        Else
                            ' Non-column-100 text is centred horizontally on X11, matching the
                            ' centred white block.
                            g.DrawString(A, fn7, b3, X11, Y11 - 8, sf1)
                        End If
                    End Using
                End If
            Next i
            ' Lines are drawn in a separate pass that starts only after every label in the table
            ' has been written.
            For j = 1 To lc
                colr = (Val(lineMem(j, 6)))
                X11 = Val(lineMem(j, 2))
                Y11 = Val(lineMem(j, 3))
                X22 = Val(lineMem(j, 4))
                Y22 = Val(lineMem(j, 5))
                Y11 = Y11 - Y11 * 2 + DrawDatum
                Y22 = Y22 - Y22 * 2 + DrawDatum
                ' Codes 1, 6 and 99 are label records and 7 is drawn in grey further down, so only
                ' the remaining codes draw in dark navy here.
                If colr <> 7 And colr <> 1 And colr <> 6 And colr <> 7 And colr <> 99 Then
                    Using p As New Pen(Color.FromArgb(0, 0, &H44))
                        g.DrawLine(p, X11, Y11, X22, Y22)
                    End Using
                End If

                'END NORMAL LINE DRAWING.
                If ActiveTab = "Ptem1" Then

                    ' The chart origin sits at (400, 770) in design units, with pressure plotted
                    ' upward by subtracting from Y_Datum.
                    X_Datum = 400
                    Y_Datum = 770
                    Toggle = 1 'used to start or end a line

                    ' Rows 3 to LineQtyDbase1 of the active table give a temperature in column 1
                    ' and a pressure in the column for the current ASME class.
                    For n = 3 To CInt(LineQtyDbase1)
                        GraphDesTemp(n) = ActiveDba(1, n, 1)
                        GraphDesPress(n) = ActiveDba(1, n, ASMEClassIndex + 1)
                        ' Each segment runs from one temperature unit right of the previous row's
                        ' point to the current row's point. For example, with temperatures 50 then
                        ' 100 and Xshift 2, it spans x = 502 to 600.
                        Xpos_1 = X_Datum + (GraphDesTemp(n - 1) + 1) * Xshift
                        Xpos_2 = X_Datum + GraphDesTemp(n) * Xshift
                        Ypos_1 = Y_Datum - GraphDesPress(n - 1) * Yshift
                        Ypos_2 = Y_Datum - GraphDesPress(n) * Yshift
                        ' Rows whose pressure equals 1 are skipped and leave Toggle unchanged.
                        ' Both branches otherwise draw, except at n = 3, whose start point would
                        ' use index 2, which this loop never fills.
                        If Toggle = 1 Then
                            If GraphDesPress(n) <> 1 Then
                                If n > 3 Then
                                    g.DrawLine(p2, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                                End If
                                Toggle = 0
                            End If
                        Else
                            If GraphDesPress(n) <> 1 Then
                                g.DrawLine(p2, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                                Toggle = 1
                            End If
                        End If
                    Next n

                    ' A horizontal red line runs from the temperature axis across to the design
                    ' temperature, at the height of the design pressure. The metric or imperial
                    ' values are chosen by Units.
                    If Units = "Metric" Then
                        Xpos_1 = X_Datum
                        Xpos_2 = X_Datum + TempMet * Xshift
                        Ypos_1 = Y_Datum - PressMet * Yshift
                        Ypos_2 = Y_Datum - PressMet * Yshift
                        g.DrawLine(pn8, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    Else
                        Xpos_1 = X_Datum
                        Xpos_2 = X_Datum + TempImp * Xshift
                        Ypos_1 = Y_Datum - PressImp * Yshift
                        Ypos_2 = Y_Datum - PressImp * Yshift
                        g.DrawLine(pn8, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    End If

                    ' A vertical red line rises from the baseline to the design pressure at the
                    ' design temperature, closing the L-shaped marker for the design point.
                    If Units = "Metric" Then
                        Xpos_1 = X_Datum + TempMet * Xshift
                        Xpos_2 = X_Datum + TempMet * Xshift
                        Ypos_1 = Y_Datum - 0
                        Ypos_2 = Y_Datum - PressMet * Yshift
                        g.DrawLine(pn8, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    Else
                        Xpos_1 = X_Datum + TempImp * Xshift
                        Xpos_2 = X_Datum + TempImp * Xshift
                        Ypos_1 = Y_Datum - 0
                        Ypos_2 = Y_Datum - PressImp * Yshift
                        g.DrawLine(pn8, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    End If
                End If
                If colr = 7 Then
                    Using p As New Pen(Color.FromArgb(&HC0, &HC0, &HC0))
                        g.DrawLine(p, X11, Y11, X22, Y22)
                    End Using
                End If
            Next j
            g.Dispose()
            ' The whole image reaches the screen in a single blit, so the form never shows a
            ' half-drawn picture.
            Using fg As Graphics = frmPipedata.CreateGraphics
                fg.DrawImage(b1, 0, 0)
            End Using
        Catch
            ' On any exception the form keeps its previous image, and ErrorCatch receives the
            ' active tab name through ActiveSub.
            ActiveSub = ActiveTab
            ErrorCatch()
        Finally
            ' This disposes g when an exception left either the screen Graphics or the bitmap
            ' Graphics open. The fonts, brushes, formats and pens made at the top are released on
            ' every path.
            If g IsNot Nothing Then g.Dispose()
            fn7.Dispose()
            fn9.Dispose()
            b3.Dispose()
            sf1.Dispose()
            sf2.Dispose()
            sf3.Dispose()
            b4.Dispose()
            pn8.Dispose()
            p2.Dispose()
        End Try

    End Sub
End Module
