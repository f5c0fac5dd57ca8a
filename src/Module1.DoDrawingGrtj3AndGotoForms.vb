' Draws a pipe-data sheet onto an off-screen bitmap sized to frmPipedata and then copies it to the
' form in a single call, so the drawing does not flash. DoDrawingGrtj3 scales and centres a fixed
' drawing space to the form's current size, then makes two passes over the rows in lineMem. The
' first pass writes text labels looked up in ActiveDba by each row's colour code. The second pass
' draws the connecting lines, a pressure/temperature graph on the "Ptem1" tab, and grey colour-7
' lines. The GotoForm routines run a fixed sequence ending in one of the drawing routines, and
' every routine sends errors to ErrorCatch with ActiveSub set to ActiveTab.
Option Explicit On

Imports System.Drawing.StringFormat
Imports System.Drawing.Drawing2D
Imports System.Drawing


Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic
Imports System


Partial Module Module1

    ''' <summary>
    ''' Shares its work with module-level state: b1, lc, lineMem, DrawDatum, TempString and the
    ''' ActiveDba table are read or written here and by the formatting helpers it calls.
    ''' </summary>
    Public Sub DoDrawingGrtj3()

        'Being a resizable form, re-calculate the 'height to width' ratio.

        Try 'REALLY important to put a Try block in any procedure likely to be run from multiple places, as if there IS an error it effects everywhere!
            WhiteBlock()

            'Create a Graphics object by calling CreateGraphics from a Form.
            Dim g As System.Drawing.Graphics
            g = frmPipedata.CreateGraphics()

            'Create a Bitmap object.
            'This is to stop the drawing flashing!
            If b1 IsNot Nothing Then b1.Dispose()
            ' b1 is a module field that outlives this call, so the previous bitmap is disposed
            ' before it is replaced; the form's Graphics only supplies resolution for the new
            ' bitmap and is released straight after.
            b1 = New System.Drawing.Bitmap(frmPipedata.Width, frmPipedata.Height, g)
            g.Dispose()

            'Create a Graphics object from the Bitmap object.
            g = System.Drawing.Graphics.FromImage(b1)

            Dim F0 As New System.Drawing.Font("Verdana", 16, Drawing.FontStyle.Bold)
            Dim F1 As New System.Drawing.Font("Verdana", 28, Drawing.FontStyle.Bold)
            Dim Brush1 As New System.Drawing.SolidBrush(Color.FromArgb(6, 33, 52))

            Dim sf As New System.Drawing.StringFormat(Drawing.StringFormatFlags.NoClip)
            Dim sf1 As New System.Drawing.StringFormat(Drawing.StringFormatFlags.NoClip)
            Dim sf2 As New System.Drawing.StringFormat(Drawing.StringFormatFlags.NoClip)

            Dim PaintBrush As New System.Drawing.SolidBrush(System.Drawing.Color.White)

            ' A pen width of 0 makes GDI+ draw a one-pixel line whatever the scale transform is,
            ' so these lines stay thin at any form size.
            Dim myPen As New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 255, 0, 0), 0)
            Dim myPen2 As New System.Drawing.Pen(System.Drawing.Color.FromArgb(41, 140, 222), 0)
            'BlueGrey
            GoldenRatio = 0.6466
            g.RotateTransform(0)

            FormWidth1 = frmPipedata.Width
            FormHeight1 = frmPipedata.Height
            frmRatio = FormHeight1 / FormWidth1
            ' The reference space is 1067 by 690 (690/1067 is about 0.6466); the tighter form
            ' dimension sets Factor. For a 1200x700 form the ratio is 0.583, so Factor = 700/690 =
            ' 1.0145 and ScaleFactor = 0.6087. If the ratio equals GoldenRatio exactly, neither
            ' branch runs and Factor keeps its previous value.
            If frmRatio > GoldenRatio Then Factor = frmPipedata.Width / 1067
            If frmRatio < GoldenRatio Then Factor = frmPipedata.Height / 690
            ScaleFactor = 0.6 * Factor

            'Get the new variables (they'll have changed)
            FormWidth1 = frmPipedata.Width
            FormHeight1 = frmPipedata.Height
            frmRatio = FormHeight1 / FormWidth1
            'Translate the entire form to the correct positions.

            g.TranslateTransform(FormWidth1 / 2 - 533 * Factor, 10 + (FormHeight1 / 2 - 250 * Factor))
            'Set the scale factor to 0.6 to produce our 710 x 415 sized 'drawing space'!
            g.ScaleTransform(ScaleFactor, ScaleFactor)

            'Allow for text box alignment
            sf.LineAlignment = StringAlignment.Near
            ' sf centres text horizontally below its point, sf1 puts the text's bottom-right
            ' corner at its point, and sf2 puts its top-left corner there.
            sf.Alignment = StringAlignment.Center

            sf1.LineAlignment = StringAlignment.Far
            sf1.Alignment = StringAlignment.Far

            sf2.LineAlignment = StringAlignment.Near
            sf2.Alignment = StringAlignment.Near

            'Draws the text
            For i As Object = 1 To lc
                colr = Val(lineMem(i, 6))
                X11 = Val(lineMem(i, 2))
                Y11 = Val(lineMem(i, 3))
                X22 = Val(lineMem(i, 4))
                Y22 = Val(lineMem(i, 5))
                ' Y - 2Y is -Y, so this flips the y axis upward about DrawDatum; with DrawDatum
                ' 500, a stored y of 100 is drawn at 400.
                Y11 = Y11 - (Y11 * 2) + DrawDatum
                Y22 = Y22 - (Y22 * 2) + DrawDatum

                ' For colour 1, the line's absolute horizontal length selects the ActiveDba
                ' column, so the stored geometry doubles as an index into row 1 of the table.
                If colr = 1 Then 'If the colours match, colr = c then write the stored Dbase text
                    Using myPen1 = New System.Drawing.Pen(Color.Red)
                        LabelColumn = X22 - X11
                        LabelColumn = Math.Abs(LabelColumn)
                        If LabelColumn < 0 Then Exit Sub
                        TempString = ActiveDba(1, MainSizeGrtj3, LabelColumn)
                        ' "SPA" and "N/A" are printed as they are. Other values go through the
                        ' helpers that rework TempString in place and then get the inch sign.
                        If (TempString = "SPA" Or TempString = "N/A") Then 'Not SPA or N/A
                        Else
                            FormatDim()
                            ImperialiseWereNecessary()
                            FractionizeIfNeccessary()
                            TempString = TempString & Inchsign
                        End If

                        ' The white box blanks out any line under the label before the text is
                        ' drawn on it.
                        g.FillRectangle(PaintBrush, X11 - 80, Y11 - 10, 160, 30)
                        If ActiveTab = "Span1" Or (Mid(ActiveTab, 1, 4) = "Fxly") Then
                            g.FillRectangle(PaintBrush, X11 - 60, Y11 - 10, 120, 30)
                        End If
                        g.DrawString(TempString, F0, Brush1, X11, Y11 - 8, sf)
                    End Using
                End If
                ' Colour 99 reads row 2 of ActiveDba with the signed difference X22 - X11, and
                ' skips the SPA check and imperial conversion.
                If colr = 99 Then 'If the colours match, colr = c then write the stored Dbase text
                    Using myPen1 = New System.Drawing.Pen(Color.Red)
                        LabelColumn = X22 - X11
                        TempString = ActiveDba(2, MainSizeGrtj3, LabelColumn)
                        FormatDim()
                        FractionizeIfNeccessary()
                        TempString = TempString & Inchsign
                        g.FillRectangle(PaintBrush, X11 - 80, Y11 - 10, 160, 30)
                        g.DrawString(TempString, F0, Brush1, X11, Y11 - 8, sf)
                    End Using
                End If
                ' On tabs beginning "Flan", colour-6 text starts at X11 (sf2), and its blanking
                ' box is estimated at 18 units per character.
                If colr = 6 And (Mid(ActiveTab, 1, 4) = "Flan") Then

                    Using myPen1 = New System.Drawing.Pen(Color.Red)
                        LabelColumn = X22 - X11
                        A = Trim(ActiveDba(1, MainSizeGrtj3, LabelColumn))
                        TextLen = Len(A)
                        TextLen = TextLen * 18
                        g.FillRectangle(PaintBrush, X11 - 10, Y11 - 10, TextLen, 30)
                        If A <> "" Then
                            ' A trailing "*" becomes character 176, the degree sign, so "45*" is
                            ' drawn as "45°".
                            If Mid(A, Len(A), 1) = "*" Then
                                A = Trim(Mid(A, 1, Len(A) - 1) & Chr(176))
                            End If
                        End If
                        ' A label column of exactly 100 uses the larger 28-point font, anchored so
                        ' the text ends at the point.
                        If LabelColumn = 100 Then
                            g.DrawString(A, F1, Brush1, X11, Y11 - 8, sf1)
                        Else
                            g.DrawString(A, F0, Brush1, X11, Y11 - 8, sf2)
                        End If
                    End Using
                End If

                If colr = 6 And (Mid(ActiveTab, 1, 4) <> "Flan") Then

                    Using myPen1 = New System.Drawing.Pen(Color.Red)
                        LabelColumn = X22 - X11
                        A = Trim(ActiveDba(1, MainSizeGrtj3, LabelColumn))
                        TextLen = Len(A)
                        TextLen = TextLen * 18
                        ' The box is centred on X11 at 1.3 times the estimate. "120C" has 4
                        ' characters, so TextLen is 72 and the box runs from X11 - 46.8 for 93.6
                        ' units.
                        g.FillRectangle(PaintBrush, X11 - TextLen * 0.65, Y11 - 10, TextLen * 1.3, 30)
                        If A <> "" Then
                            If Mid(A, Len(A), 1) = "*" Then
                                A = Trim(Mid(A, 1, Len(A) - 1) & Chr(176))
                            End If
                        End If
                        ' A trailing C or F gets a degree sign inserted before it, so "120C"
                        ' becomes "120°C". The "*" check runs first; a string ending in "°"
                        ' matches neither later test.
                        If A <> "" Then
                            If Mid(A, Len(A), 1) = "C" Then
                                A = Trim(Mid(A, 1, Len(A) - 1) & Chr(176)) & "C"
                            End If
                        End If
                        If A <> "" Then
                            If Mid(A, Len(A), 1) = "F" Then
                                A = Trim(Mid(A, 1, Len(A) - 1) & Chr(176)) & "F"
                            End If
                        End If
                        If LabelColumn = 100 Then
                            g.DrawString(A, F1, Brush1, X11, Y11 - 8, sf1)
                        Else
                            g.DrawString(A, F0, Brush1, X11, Y11 - 8, sf)
                        End If

                    End Using
                End If
            Next

            'Draws the first all lines other than projectors
            For j As Object = 1 To lc

                colr = Val(lineMem(j, 6))
                X11 = Val(lineMem(j, 2))
                Y11 = Val(lineMem(j, 3))
                X22 = Val(lineMem(j, 4))
                Y22 = Val(lineMem(j, 5))
                Y11 = Y11 - (Y11 * 2) + DrawDatum
                Y22 = Y22 - (Y22 * 2) + DrawDatum

                ' Codes 1, 6 and 99 are labels and 7 is drawn grey below, so every other code is
                ' drawn as a dark navy line.
                If colr <> 7 And colr <> 1 And colr <> 6 And colr <> 7 And colr <> 99 Then 'else draw the 'rest of' the connecting lines (rows - 1).
                    Using myPen1 = New System.Drawing.Pen(Color.FromArgb(0, 0, 68))
                        g.DrawLine(myPen1, X11, Y11, X22, Y22)
                    End Using

                End If

                'Draw the graph lines
                If ActiveTab = "Ptem1" Then

                    ' The graph origin is fixed at (400, 770) in drawing units. Pressure is
                    ' subtracted so that higher pressure is drawn higher up.
                    X_Datum = 400
                    Y_Datum = 770

                    Toggle = 1

                    ' From row 3 on, column 1 of ActiveDba gives a temperature and column
                    ' ASMEClassIndex + 1 gives the pressure for the selected class. Each segment
                    ' joins the previous row's values to the current row's values.
                    For arr1 As Integer = 3 To LineQtyDbase1
                        GraphDesTemp(arr1) = (ActiveDba(1, arr1, 1))
                        GraphDesPress(arr1) = (ActiveDba(1, arr1, ASMEClassIndex + 1))
                        ' The segment starts one degree past the previous temperature. With Xshift
                        ' 2, going from 100 to 150 runs from x 602 to x 700.
                        Xpos_1 = X_Datum + ((GraphDesTemp(arr1 - 1) + 1) * Xshift)
                        Xpos_2 = X_Datum + (GraphDesTemp(arr1) * Xshift)
                        Ypos_1 = Y_Datum - (GraphDesPress(arr1 - 1) * Yshift)
                        Ypos_2 = Y_Datum - (GraphDesPress(arr1) * Yshift)

                        ' Toggle only alternates. In either state, a row whose pressure is not 1
                        ' draws a segment, except the first row (arr1 = 3), whose previous-row
                        ' entries this loop has not filled. Rows whose pressure is 1 draw nothing.
                        If Toggle = 1 Then
                            'If we find a new pressure step greater than 1, draw a line.
                            If GraphDesPress(arr1) <> 1 Then
                                If arr1 > 3 Then
                                    g.DrawLine(myPen2, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                                End If
                                'Toggle flag = 0 to stop looking for new horizontal pressure steps.
                                Toggle = 0
                            Else
                                'Toggle flag = 1, already at maximum pressure, no point in drawing a line now, so just skip to next loop.
                            End If
                        Else
                            If GraphDesPress(arr1) <> 1 Then
                                g.DrawLine(myPen2, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                                Toggle = 1
                            End If
                        End If
                    Next
                    'Draw last vertical line.
                    If Units = "Metric" Then
                        ' A red horizontal line runs from zero temperature at the chosen pressure
                        ' out to the chosen temperature. Units selects the metric or imperial pair
                        ' of values.
                        Xpos_1 = X_Datum
                        Xpos_2 = X_Datum + (TempMet * Xshift)
                        Ypos_1 = Y_Datum - (PressMet * Yshift)
                        Ypos_2 = Y_Datum - (PressMet * Yshift)
                        g.DrawLine(myPen, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    Else
                        Xpos_1 = X_Datum
                        Xpos_2 = X_Datum + (TempImp * Xshift)
                        Ypos_1 = Y_Datum - (PressImp * Yshift)
                        Ypos_2 = Y_Datum - (PressImp * Yshift)
                        g.DrawLine(myPen, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    End If

                    'Draw last vertical line #2
                    If Units = "Metric" Then
                        ' The second red line rises from the baseline to the chosen pressure at
                        ' the chosen temperature, so the two lines meet at the design point.
                        Xpos_1 = X_Datum + (TempMet * Xshift)
                        Xpos_2 = X_Datum + (TempMet * Xshift)
                        Ypos_1 = Y_Datum - (0)
                        Ypos_2 = Y_Datum - (PressMet * Yshift)
                        g.DrawLine(myPen, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    Else
                        Xpos_1 = X_Datum + (TempImp * Xshift)
                        Xpos_2 = X_Datum + (TempImp * Xshift)
                        Ypos_1 = Y_Datum - (0)
                        Ypos_2 = Y_Datum - (PressImp * Yshift)
                        g.DrawLine(myPen, Xpos_1, Ypos_1, Xpos_2, Ypos_2)
                    End If
                End If

                'THEN draw the rest of the lines like jacket projectors seperately
                If colr = 7 Then
                    ' Colour-7 lines are drawn grey within the same row pass, after that row's
                    ' navy line and graph.
                    Using myPen1 = New System.Drawing.Pen(Color.FromArgb(192, 192, 192)) 'Grey
                        g.DrawLine(myPen1, X11, Y11, X22, Y22)
                    End Using
                End If
            Next
            ' These objects were created without Using blocks, so they are released by hand here
            ' before the bitmap is shown.
            F0.Dispose()
            F1.Dispose()
            Brush1.Dispose()
            sf.Dispose()
            sf1.Dispose()
            sf2.Dispose()
            PaintBrush.Dispose()
            myPen.Dispose()
            myPen2.Dispose()
            g.Dispose()
            'This is to prevent the 'flash' from form load to external picture. 
            'Then it gets displayed all at once on the form.
            Using gForm As System.Drawing.Graphics = frmPipedata.CreateGraphics()
                ' b1 is not disposed here. It stays in the module field until the next call
                ' replaces it.
                gForm.DrawImage(b1, 0, 0)
            End Using
        Catch
            ' The active tab name is stored in ActiveSub before ErrorCatch runs, so the handler
            ' can tell which screen failed.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Runs the navigation, loading and line steps first and the drawing routine last; any error in
    ''' the chain goes to ErrorCatch.
    ''' </summary>
    Public Sub GotoFormGrtj1()

        Try
            SortNavigationButtons()
            LoadDrawing()
            Drawlines1()
            DoDrawingGrtj1()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as GotoFormGrtj1, ending with DoDrawingGrtj2.
    ''' </summary>
    Public Sub GotoFormGrtj2()

        Try
            SortNavigationButtons()
            LoadDrawing()
            Drawlines1()
            DoDrawingGrtj2()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence, ending with DoDrawingGrtj3, which has its own error handler, so its errors
    ''' are reported there rather than here.
    ''' </summary>
    Public Sub GotoFormGrtj3()

        Try
            SortNavigationButtons()
            LoadDrawing()
            Drawlines1()
            DoDrawingGrtj3()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
