' Builds a picture of the current sketch from the lc rows of lineMem, scaled and centred to fit
' frmPipedata, and copies it to the form with a single DrawImage. Each row holds two end points in
' columns 2 to 5 and a drawing code in column 6, which chooses whether the row becomes a label, a
' coloured line or nothing. Labels are drawn first and lines second, so lines are painted over the
' white boxes behind the labels. The rating curve uses the module-level Xshift, Yshift,
' ASMEClassIndex and the design pressure and temperature values.
Option Strict Off
Option Explicit On
Imports System.Math
Imports Microsoft
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Partial Module Module1

    ''' <summary>
    ''' Renders the current sketch into the off-screen bitmap b1 and then paints it onto frmPipedata
    ''' in one call. The first pass draws the labels (colr 1, 99 and 6). The second draws the lines,
    ''' and on the "Ptem1" tab also the rating curve. Any error sets ActiveSub to the tab name
    ''' before ErrorCatch runs.
    ''' </summary>
    Sub DoDrawingGrtj2()
        Dim Counter, I As Object
        Dim J As Integer
        Try
            Call WhiteBlock()
            Dim picGraph As Graphics
            picGraph = frmPipedata.CreateGraphics()
            ' b1 is module-level and is replaced on every call, so the previous bitmap is disposed
            ' first.
            If b1 IsNot Nothing Then b1.Dispose()
            ' Passing the form's Graphics gives the bitmap the screen's resolution. That Graphics
            ' is then disposed and replaced by one that draws into the bitmap.
            b1 = New Drawing.Bitmap(frmPipedata.Width, frmPipedata.Height, picGraph)
            picGraph.Dispose()
            picGraph = Graphics.FromImage(b1)
            Dim LabelFont As New Font("Verdana", 16, FontStyle.Bold)
            Dim BigLabelFont As New Font("Verdana", 28, FontStyle.Bold)
            Dim LabelBrush As New SolidBrush(Color.FromArgb(6, 33, 52))
            Dim format As New StringFormat(StringFormatFlags.NoClip)
            Dim format2 As New StringFormat(StringFormatFlags.NoClip)
            Dim format3 As New StringFormat(StringFormatFlags.NoClip)
            Dim whiteBrush As New SolidBrush(Color.White)
            Dim GraphLine1 As New Pen(Color.FromArgb(255, 255, 0, 0), 0)
            Dim GraphLine2 As New Pen(Color.FromArgb(41, 140, 222), 0)
            ' 0.6466 is about 690/1067, the proportion of the layout. The constraining side sets
            ' Factor. For 1067x800 the ratio 0.75 gives Factor = 1067/1067 = 1. For 1400x690 the
            ' ratio 0.49 gives Factor = 690/690 = 1. At exactly 0.6466 neither branch runs, and
            ' Factor keeps its earlier value.
            GoldenRatio = 0.6466
            picGraph.RotateTransform(0)
            FormWidth1 = frmPipedata.Width
            FormHeight1 = frmPipedata.Height
            frmRatio = FormHeight1 / FormWidth1
            If frmRatio > GoldenRatio Then
                Factor = (frmPipedata.Width) / 1067
            End If
            If frmRatio < GoldenRatio Then
                Factor = (frmPipedata.Height) / 690
            End If
            ScaleFactor = 0.6 * Factor
            FormWidth1 = frmPipedata.Width
            FormHeight1 = frmPipedata.Height
            frmRatio = FormHeight1 / FormWidth1
            ' With the default prepend order, points are scaled by ScaleFactor first and then
            ' shifted. On a 1067x690 form with Factor 1 the shift is (0, 105).
            picGraph.TranslateTransform((FormWidth1 / 2) - (533 * Factor), (10 + (FormHeight1 / 2) - (250 * Factor)))
            picGraph.ScaleTransform(ScaleFactor, ScaleFactor)
            ' format centres the text horizontally under the anchor point, format2 places it above
            ' and to the left of the point, and format3 starts it at the point.
            format.LineAlignment = StringAlignment.Near
            format.Alignment = StringAlignment.Center
            format2.LineAlignment = StringAlignment.Far
            format2.Alignment = StringAlignment.Far
            format3.LineAlignment = StringAlignment.Near
            format3.Alignment = StringAlignment.Near
            For Counter = 1 To lc
                colr = Val(lineMem(Counter, 6))
                X11 = Val(lineMem(Counter, 2))
                Y11 = Val(lineMem(Counter, 3))
                X22 = Val(lineMem(Counter, 4))
                Y22 = Val(lineMem(Counter, 5))
                ' This gives DrawDatum - Y, which flips the sketch's upward Y into screen
                ' coordinates. For example, Y = 100 with DrawDatum 500 becomes 400.
                Y11 = Y11 - ((Y11 * 2)) + DrawDatum
                Y22 = Y22 - ((Y22 * 2)) + DrawDatum
                If colr = 1 Then
                    Using p As New Pen(Color.Red)
                        ' The row's horizontal extent, taken as a positive value, is the column
                        ' index into ActiveDba. A row from x=10 to x=4 reads column 6.
                        LabelColumn = X22 - X11
                        LabelColumn = Math.Abs(LabelColumn)
                        If LabelColumn < 0 Then GoTo Jump1
                        TempString = ActiveDba(1, MainSizeGrtj2, LabelColumn)
                        ' SPA and N/A values bypass the formatting helpers and are drawn with no
                        ' inch sign.
                        If TempString <> "SPA" AndAlso TempString <> "N/A" Then
                            FormatDim() 'format
                            ImperialiseWereNecessary() 'convert if Imperial
                            FractionizeIfNeccessary() 'fractionize if Imperial
                            TempString = TempString & Inchsign
                        End If
                        ' The white box is 160 wide and centred on X11. It blanks whatever is
                        ' under the centred label.
                        picGraph.FillRectangle(whiteBrush, (X11) - 80, (Y11) - 10, 160, 30)
                        If ActiveTab = "Span1" Or Mid(ActiveTab, 1, 4) = "Fxly" Then
                            picGraph.FillRectangle(whiteBrush, (X11) - 60, (Y11) - 10, 120, 30)
                        End If
                        picGraph.DrawString(TempString, LabelFont, LabelBrush, (X11), ((Y11) - 8), format)
                    End Using
                End If
                If colr = 99 Then
                    Using p As New Pen(Color.Red)
                        LabelColumn = X22 - X11
                        ' Code 99 labels read row 2 of ActiveDba, where code 1 labels read row 1.
                        TempString = ActiveDba(2, MainSizeGrtj2, LabelColumn) & Inchsign
                        FormatDim() 'format
                        FractionizeIfNeccessary() 'fractionize if Imperial
                        TempString = TempString & Inchsign
                        picGraph.FillRectangle(whiteBrush, (X11) - 80, (Y11) - 10, 160, 30)
                        picGraph.DrawString(TempString, LabelFont, LabelBrush, (X11), ((Y11) - 8), format)
                    End Using
                End If
                ' On Flan tabs the code 6 text is left-aligned from X11. Its backing box allows 18
                ' units per character, so "150" gets a box 54 wide that starts 10 left of the
                ' point.
                If colr = 6 And Mid(ActiveTab, 1, 4) = "Flan" Then
                    Using p As New Pen(Color.Red)
                        LabelColumn = X22 - X11
                        A = Trim(ActiveDba(1, MainSizeGrtj2, LabelColumn))
                        TextLen = Len(A)
                        TextLen = TextLen * 18
                        picGraph.FillRectangle(whiteBrush, (X11) - 10, (Y11) - 10, TextLen, 30)
                        ' A trailing asterisk becomes a degree sign, so "45*" is drawn as "45°".
                        If A <> "" AndAlso Mid(A, Len(A), 1) = "*" Then
                            A = Trim(Mid(A, 1, Len(A) - 1) + Chr(176))
                        End If
                        ' Column 100 marks a large heading drawn with format2. The GoTo skips the
                        ' normal-size draw, and leaving the Using block this way still disposes p.
                        If LabelColumn = 100 Then
                            picGraph.DrawString(A, BigLabelFont, LabelBrush, (X11), ((Y11) - 8), format2)
                            GoTo Jump10
                        End If
                        picGraph.DrawString(A, LabelFont, LabelBrush, (X11), ((Y11) - 8), format3)
                    End Using
                End If
Jump10:
                ' On other tabs the text is centred. The box is 1.3 times the estimated width and
                ' is centred too: "12" gives 36, and a box 46.8 wide starting 23.4 left of X11.
                If colr = 6 And Mid(ActiveTab, 1, 4) <> "Flan" Then
                    Using p As New Pen(Color.Red)
                        LabelColumn = X22 - X11
                        A = Trim(ActiveDba(1, MainSizeGrtj2, LabelColumn))
                        TextLen = Len(A)
                        TextLen = TextLen * 18
                        picGraph.FillRectangle(whiteBrush, X11 - TextLen * 0.65, Y11 - 10, TextLen * 1.3, 30)
                        If A <> "" AndAlso Mid(A, Len(A), 1) = "*" Then
                            A = Trim(Mid(A, 1, Len(A) - 1) + Chr(176))
                        End If
                        ' A trailing C or F unit gets a degree sign inserted before it, so "20C"
                        ' becomes "20°C". An asterisk already converted leaves "°" last, so these
                        ' checks do not fire on it.
                        If A <> "" AndAlso Mid(A, Len(A), 1) = "C" Then
                            A = Trim(Mid(A, 1, Len(A) - 1) + Chr(176)) & "C"
                        End If
                        If A <> "" AndAlso Mid(A, Len(A), 1) = "F" Then
                            A = Trim(Mid(A, 1, Len(A) - 1) + Chr(176)) & "F"
                        End If
                        If LabelColumn = 100 Then
                            picGraph.DrawString(A, BigLabelFont, LabelBrush, (X11), ((Y11) - 8), format2)
                            GoTo Jump15
                        End If
                        picGraph.DrawString(A, LabelFont, LabelBrush, (X11), ((Y11) - 8), format)
                    End Using
                End If
Jump15:
            Next Counter
            For I = 1 To lc
                colr = Val(lineMem(I, 6))
                X11 = Val(lineMem(I, 2))
                Y11 = Val(lineMem(I, 3))
                X22 = Val(lineMem(I, 4))
                Y22 = Val(lineMem(I, 5))
                Y11 = Y11 - ((Y11 * 2)) + DrawDatum
                Y22 = Y22 - ((Y22 * 2)) + DrawDatum
                ' Any code other than 1, 6, 7 and 99 is drawn as a dark navy line. Code 7 is
                ' handled separately below.
                If colr <> 7 And colr <> 1 And colr <> 6 And colr <> 7 And colr <> 99 Then
                    Using p As New Pen(Color.FromArgb(0, 0, 68))
                        picGraph.DrawLine(p, X11, Y11, X22, Y22)
                    End Using
                End If
                ' This block sits inside the row loop, so the curve is redrawn once per row and is
                ' not drawn at all when lc is below 1.
                If ActiveTab = "Ptem1" Then
                    X_Datum = 400
                    Y_Datum = 770
                    Toggle = 1
                    ' J starts at 3 so that J - 1 reads the previous row. Rows whose pressure is 1
                    ' are skipped. Toggle starts at 1, so the first qualifying row only flips it,
                    ' drawing only when J > 3, and the next qualifying row draws and flips it
                    ' back. In the first pair drawing alternates, but after that a segment is
                    ' drawn for every qualifying row, because the J > 3 guard no longer blocks the
                    ' Toggle = 1 branch.
                    For J = 3 To LineQtyDbase1
                        GraphDesTemp(J) = ActiveDba(1, J, 1)
                        GraphDesPress(J) = ActiveDba(1, J, ASMEClassIndex + 1)
                        ' The start temperature is offset by 1. With temperatures 100 and 200 and
                        ' Xshift 2, the segment spans x = 602 to 800.
                        Xpos_1 = X_Datum + (GraphDesTemp(J - 1) + 1) * Xshift
                        Xpos_2 = X_Datum + (GraphDesTemp(J)) * Xshift
                        ' Screen Y grows downward, so pressure is subtracted from the 770
                        ' baseline. A pressure of 10 with Yshift 3 sits at y = 740.
                        Ypos_1 = Y_Datum - (GraphDesPress(J - 1) * Yshift)
                        Ypos_2 = Y_Datum - (GraphDesPress(J)) * Yshift
                        If Toggle = 1 Then
                            If GraphDesPress(J) <> 1 Then
                                If J > 3 Then
                                    picGraph.DrawLine(GraphLine2, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                                End If
                                Toggle = 0
                            End If
                        Else
                            If GraphDesPress(J) <> 1 Then
                                picGraph.DrawLine(GraphLine2, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                                Toggle = 1
                            End If
                        End If
                    Next J
                    ' This red horizontal line runs from temperature zero to the design
                    ' temperature at the design pressure. The vertical line below drops from that
                    ' point to the baseline, so together they mark the design point against the
                    ' curve.
                    If Units = "Metric" Then
                        Xpos_1 = X_Datum
                        Xpos_2 = X_Datum + TempMet * Xshift
                        Ypos_1 = Y_Datum - PressMet * Yshift
                        Ypos_2 = Y_Datum - PressMet * Yshift
                        picGraph.DrawLine(GraphLine1, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    Else
                        Xpos_1 = X_Datum
                        Xpos_2 = X_Datum + TempImp * Xshift
                        Ypos_1 = Y_Datum - PressImp * Yshift
                        Ypos_2 = Y_Datum - PressImp * Yshift
                        picGraph.DrawLine(GraphLine1, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    End If
                    If Units = "Metric" Then
                        Xpos_1 = X_Datum + TempMet * Xshift
                        Xpos_2 = X_Datum + TempMet * Xshift
                        Ypos_1 = Y_Datum - 0
                        Ypos_2 = Y_Datum - PressMet * Yshift
                        picGraph.DrawLine(GraphLine1, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    Else
                        Xpos_1 = X_Datum + TempImp * Xshift
                        Xpos_2 = X_Datum + TempImp * Xshift
                        Ypos_1 = Y_Datum - 0
                        Ypos_2 = Y_Datum - PressImp * Yshift
                        picGraph.DrawLine(GraphLine1, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    End If
                End If
                ' Code 7 rows are drawn in light grey after the navy lines of the same row.
                If colr = 7 Then
                    Using p As New Pen(Color.FromArgb(192, 192, 192))
                        picGraph.DrawLine(p, X11, Y11, X22, Y22)
                    End Using
                End If
            Next I
            ' The pens, fonts, brushes and formats are freed before the bitmap is shown. Only the
            ' per-row pens are scoped by Using.
            LabelFont.Dispose()
            BigLabelFont.Dispose()
            LabelBrush.Dispose()
            format.Dispose()
            format2.Dispose()
            format3.Dispose()
            whiteBrush.Dispose()
            GraphLine1.Dispose()
            GraphLine2.Dispose()
            picGraph.Dispose()
            picGraph = Nothing
            ' The bitmap is copied to the form's origin in one call, so the form never shows a
            ' half-drawn picture.
            Using formG As Graphics = frmPipedata.CreateGraphics
                formG.DrawImage(b1, 0, 0)
            End Using
' Jump1 is the exit target for the label guard. It sits after the copy to the form, so that jump
' would skip the painting.
Jump1:
        Catch
            ' The active tab name is stored before ErrorCatch runs. The method then returns
            ' without drawing or disposing what was created.
            ActiveSub = ActiveTab
            ErrorCatch()
            Return
        End Try
    End Sub
End Module
