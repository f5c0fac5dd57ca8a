' Renders the pipe-data drawing into an off-screen bitmap held in b1, then copies that bitmap onto
' frmPipedata in one call. Geometry comes from the shared lineMem table of lc rows. Columns 2–5 of
' each row hold start and end coordinates, and column 6 holds a kind code. Label text is looked up
' through ActiveDba, using MainSizeGrtj1 and a column number derived from the row's X span. A
' first pass paints label boxes and text, and a second pass draws plain lines, plus a rating curve
' and operating point when ActiveTab is "Ptem1". Any exception sets ActiveSub to the active tab
' and calls ErrorCatch.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Imports System.IO.File
Imports System.Data.OleDb
Partial Module Module1

    Public Sub DoDrawingGrtj1()
        Try
            WhiteBlock()
            Dim frmG As Graphics
            ' The form's Graphics is used only so the new bitmap matches the form's size and
            ' resolution; the previous b1 is disposed before it is replaced.
            frmG = frmPipedata.CreateGraphics
            If b1 IsNot Nothing Then b1.Dispose()
            b1 = New Bitmap(frmPipedata.Width, frmPipedata.Height, frmG)
            frmG.Dispose()
            ' From here on, every drawing call targets the bitmap rather than the screen, so the
            ' form changes only at the final DrawImage.
            frmG = Graphics.FromImage(b1)
            Dim MyFont As New Font("Verdana", 16, FontStyle.Bold)
            Dim MyFont1 As Font = New Font("Verdana", 28, FontStyle.Bold)
            Dim myBrush As SolidBrush = New SolidBrush(Color.FromArgb(6, 33, 52))
            Dim myFormat As New StringFormat(StringFormatFlags.NoClip)
            Dim myFormat1 As New StringFormat(StringFormatFlags.NoClip)
            Dim myFormat_Left As New StringFormat(StringFormatFlags.NoClip)
            Dim myBrush1 As SolidBrush = New SolidBrush(Color.White)
            Dim OperatingPointPen As Pen = New Pen(Color.FromArgb(255, 255, 0, 0), 0)
            Dim RatingCurvePen As Pen = New Pen(Color.FromArgb(41, 140, 222), 0)
            ' 0.6466 is close to 690/1067, the height-to-width proportion that the two Factor
            ' formulas below divide by.
            GoldenRatio = 0.6466
            frmG.RotateTransform(0)
            FormWidth1 = frmPipedata.Width
            FormHeight1 = frmPipedata.Height
            frmRatio = FormHeight1 / FormWidth1
            ' Factor fits the 1067-by-690 layout to whichever form dimension limits it. For
            ' example, a 1200x900 form has a ratio of 0.75, so Factor = 1200/1067 ≈ 1.125 and
            ' ScaleFactor ≈ 0.675. At a ratio of exactly 0.6466, neither branch runs and Factor
            ' keeps its previous value.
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
            ' The translation is set before the scale, so its offsets are in form pixels, while
            ' all coordinates drawn later are multiplied by ScaleFactor.
            frmG.TranslateTransform(FormWidth1 / 2 - 533 * Factor, 10 + (FormHeight1 / 2 - 250 * Factor))
            frmG.ScaleTransform(ScaleFactor, ScaleFactor)
            myFormat.LineAlignment = StringAlignment.Near
            myFormat.Alignment = StringAlignment.Center
            myFormat1.LineAlignment = StringAlignment.Far
            myFormat1.Alignment = StringAlignment.Far
            myFormat_Left.LineAlignment = StringAlignment.Near
            myFormat_Left.Alignment = StringAlignment.Near
            ' In the first pass, only codes 1, 99 and 6 produce output, all of it white boxes and
            ' text.
            For zx = 1 To lc
                colr = Val(lineMem(zx, 6))
                X11 = Val(lineMem(zx, 2))
                Y11 = Val(lineMem(zx, 3))
                X22 = Val(lineMem(zx, 4))
                Y22 = Val(lineMem(zx, 5))
                ' Y - 2Y is -Y, so the value is mirrored about DrawDatum and grows upward. With Y
                ' = 100 and DrawDatum = 700, the result is 600.
                Y11 = Y11 - (Y11 * 2) + DrawDatum
                Y22 = Y22 - (Y22 * 2) + DrawDatum
                If colr = 1 Then
                    Using PenW As New Pen(Color.Red)
                        ' The row's horizontal span doubles as the ActiveDba column. For example,
                        ' a row from X 200 to X 245 reads column 45.
                        LabelColumn = X22 - X11
                        LabelColumn = Math.Abs(LabelColumn)
                        If LabelColumn < 0 Then
                            Exit Sub
                        End If
                        ' "SPA" and "N/A" are shown as they stand. Any other value is formatted
                        ' through the helpers, which work on TempString, and then gets Inchsign
                        ' appended.
                        TempString = ActiveDba(1, MainSizeGrtj1, LabelColumn)
                        If TempString <> "SPA" AndAlso TempString <> "N/A" Then
                            FormatDim()
                            ImperialiseWereNecessary()
                            FractionizeIfNeccessary()
                            TempString = TempString + Inchsign
                        End If
                        ' A 160x30 white box is centered on X11, and myFormat centers the text
                        ' horizontally on the same X.
                        frmG.FillRectangle(myBrush1, X11 - 80, Y11 - 10, 160, 30)
                        If ActiveTab = "Span1" Or Mid(ActiveTab, 1, 4) = "Fxly" Then
                            frmG.FillRectangle(myBrush1, X11 - 60, Y11 - 10, 120, 30)
                        End If
                        frmG.DrawString(TempString, MyFont, myBrush, X11, Y11 - 8, myFormat)
                    End Using
                End If
                If colr = 99 Then
                    Using PenW As New Pen(Color.Red)
                        LabelColumn = X22 - X11
                        ' Code 99 reads from the ActiveDba table with first index 2 and uses the
                        ' raw signed span. It skips ImperialiseWereNecessary.
                        TempString = ActiveDba(2, MainSizeGrtj1, LabelColumn)
                        FormatDim()
                        FractionizeIfNeccessary()
                        TempString = TempString + Inchsign
                        frmG.FillRectangle(myBrush1, X11 - 80, Y11 - 10, 160, 30)
                        frmG.DrawString(TempString, MyFont, myBrush, X11, Y11 - 8, myFormat)
                    End Using
                End If

                ' On Flan tabs, the box starts 10 units left of X11 and allows 18 units per
                ' character; the text is left-aligned from X11.
                If colr = 6 And Mid(ActiveTab, 1, 4) = "Flan" Then
                    Using PenW As New Pen(Color.Red)
                        LabelColumn = X22 - X11
                        A = Trim(ActiveDba(1, MainSizeGrtj1, LabelColumn))
                        TextLen = Len(A)
                        TextLen = TextLen * 18
                        frmG.FillRectangle(myBrush1, X11 - 10, Y11 - 10, TextLen, 30)
                        If A <> "" Then
                            ' A trailing asterisk becomes a degree sign, so "45*" turns into
                            ' "45°".
                            If Mid(A, Len(A), 1) = "*" Then
                                A = Trim(Mid(A, 1, Len(A) - 1) + Chr(176))
                            End If
                        End If
                        ' Column 100 selects the 28-point font, aligned right and bottom against
                        ' the point (X11, Y11 - 8).
                        If LabelColumn = 100 Then
                            frmG.DrawString(A, MyFont1, myBrush, X11, Y11 - 8, myFormat1)
                        Else
                            frmG.DrawString(A, MyFont, myBrush, X11, Y11 - 8, myFormat_Left)
                        End If
                    End Using
                End If
                If colr = 6 And Mid(ActiveTab, 1, 4) <> "Flan" Then
                    Using PenW As New Pen(Color.Red)
                        LabelColumn = X22 - X11
                        A = Trim(ActiveDba(1, MainSizeGrtj1, LabelColumn))
                        TextLen = Len(A)
                        TextLen = TextLen * 18
                        ' The box is centered on X11 and is 1.3 times the 18-per-character
                        ' estimate. A 5-character value gives 90, so the box is 117 wide and
                        ' starts at X11 - 58.5.
                        frmG.FillRectangle(myBrush1, X11 - (TextLen * 0.65), Y11 - 10, (TextLen * 1.3), 30)
                        If A <> "" Then
                            If Mid(A, Len(A), 1) = "*" Then
                                A = Trim(Mid(A, 1, Len(A) - 1) + Chr(176))
                            End If
                        End If
                        ' A trailing C or F keeps its letter after a new degree sign, so "20C"
                        ' becomes "20°C".
                        If A <> "" Then
                            If Mid(A, Len(A), 1) = "C" Then
                                A = Trim(Mid(A, 1, Len(A) - 1) + Chr(176)) + "C"
                            End If
                        End If
                        If A <> "" Then
                            If Mid(A, Len(A), 1) = "F" Then
                                A = Trim(Mid(A, 1, Len(A) - 1) + Chr(176)) + "F"
                            End If
                        End If
                        If LabelColumn = 100 Then
                            frmG.DrawString(A, MyFont1, myBrush, X11, Y11 - 8, myFormat1)
                        Else
                            frmG.DrawString(A, MyFont, myBrush, X11, Y11 - 8, myFormat)
                        End If
                    End Using
                End If
            Next
            ' Lines are drawn in a second pass, after every label, so they render on top of the
            ' white label boxes.
            For zx = 1 To lc
                colr = Val(lineMem(zx, 6))
                X11 = Val(lineMem(zx, 2))
                Y11 = Val(lineMem(zx, 3))
                X22 = Val(lineMem(zx, 4))
                Y22 = Val(lineMem(zx, 5))
                Y11 = Y11 - (Y11 * 2) + DrawDatum
                Y22 = Y22 - (Y22 * 2) + DrawDatum

                ' Any code other than the label codes and 7 is drawn as a dark navy line.
                If colr <> 7 And colr <> 1 And colr <> 6 And colr <> 7 And colr <> 99 Then
                    Using PenD As New Pen(Color.FromArgb(0, 0, 68))
                        frmG.DrawLine(PenD, X11, Y11, X22, Y22)
                    End Using
                End If
                ' This test sits inside the row loop, so the chart is drawn once for each lineMem
                ' row.
                If ActiveTab = "Ptem1" Then

                    ' The chart origin is given in layout units. Temperature moves right by Xshift
                    ' per unit, and pressure moves up because it is subtracted from Y_Datum.
                    X_Datum = 400
                    Y_Datum = 770
                    Toggle = 1

                    ' Entries start at 3 because each segment joins entry i-1 to entry i. Column 1
                    ' of ActiveDba gives temperature, and column ASMEClassIndex + 1 gives
                    ' pressure.
                    For i As Integer = 3 To (LineQtyDbase1)

                        GraphDesTemp(i) = ActiveDba(1, i, 1)
                        GraphDesPress(i) = ActiveDba(1, i, ASMEClassIndex + 1)


                        ' Each segment starts one temperature unit past the previous entry's
                        ' temperature.
                        Xpos_1 = X_Datum + (GraphDesTemp(i - 1) + 1) * Xshift
                        Xpos_2 = X_Datum + GraphDesTemp(i) * Xshift
                        Ypos_1 = Y_Datum - GraphDesPress(i - 1) * Yshift
                        Ypos_2 = Y_Datum - GraphDesPress(i) * Yshift


                        ' A segment is drawn for every entry after 3 whose pressure is not 1.
                        ' Toggle alternates between the branches but does not change that outcome,
                        ' and an entry with pressure 1 draws nothing.
                        If Toggle = 1 Then
                            If GraphDesPress(i) <> 1 Then
                                If i > 3 Then
                                    frmG.DrawLine(RatingCurvePen, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                                End If

                                Toggle = 0
                            End If
                        Else
                            If GraphDesPress(i) <> 1 Then
                                frmG.DrawLine(RatingCurvePen, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                                Toggle = 1
                            End If

                        End If
                    Next i
                    ' A horizontal red line runs from the chart's left edge to the operating
                    ' temperature, at the height of the operating pressure. Metric or imperial
                    ' values are chosen by Units.
                    If Units = "Metric" Then
                        Xpos_1 = X_Datum
                        Xpos_2 = X_Datum + TempMet * Xshift
                        Ypos_1 = Y_Datum - PressMet * Yshift
                        Ypos_2 = Y_Datum - PressMet * Yshift

                        frmG.DrawLine(OperatingPointPen, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    Else
                        Xpos_1 = X_Datum
                        Xpos_2 = X_Datum + TempImp * Xshift
                        Ypos_1 = Y_Datum - PressImp * Yshift
                        Ypos_2 = Y_Datum - PressImp * Yshift

                        frmG.DrawLine(OperatingPointPen, Xpos_1, Ypos_1, Xpos_2, Ypos_2)

                    End If

                    ' A vertical red line rises from the baseline to the operating pressure, so
                    ' the two lines meet at the operating point.
                    If Units = "Metric" Then
                        Xpos_1 = X_Datum + TempMet * Xshift
                        Xpos_2 = X_Datum + TempMet * Xshift
                        Ypos_1 = Y_Datum - 0
                        Ypos_2 = Y_Datum - PressMet * Yshift


                        frmG.DrawLine(OperatingPointPen, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    Else

                        Xpos_1 = X_Datum + TempImp * Xshift
                        Xpos_2 = X_Datum + TempImp * Xshift
                        Ypos_1 = Y_Datum - 0
                        Ypos_2 = Y_Datum - PressImp * Yshift


                        frmG.DrawLine(OperatingPointPen, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    End If



                End If
                ' Code 7 rows are drawn in light grey.
                If colr = 7 Then
                    Using PenD As New Pen(Color.FromArgb(192, 192, 192))
                        frmG.DrawLine(PenD, X11, Y11, X22, Y22)
                    End Using
                End If
            Next
            ' These objects were created outside Using blocks, so they are released explicitly
            ' here. frmG is released before the bitmap is shown.
            MyFont.Dispose()
            MyFont1.Dispose()
            myBrush.Dispose()
            myBrush1.Dispose()
            myFormat.Dispose()
            myFormat1.Dispose()
            myFormat_Left.Dispose()
            OperatingPointPen.Dispose()
            RatingCurvePen.Dispose()
            frmG.Dispose()
            ' The finished bitmap is copied to the form at (0, 0) with no transform.
            Using formG As Graphics = frmPipedata.CreateGraphics
                formG.DrawImage(b1, 0, 0)
            End Using
        Catch
            ' An exception ends all remaining drawing at once, and ErrorCatch is told which tab
            ' was being drawn.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
End Module
