' Looks up a rated pressure for the selected ASME class at the design temperature, working in
' Fahrenheit. It loads that class's temperature and pressure tables, then interpolates linearly
' between neighbouring entries and writes the result back into DesignPressure. The design
' temperature is restored before the routine returns.
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.PowerPacks

Partial Module Module1

    Public Sub PtemCalculate()
        Try

            Dim i, b, d, e, f, g As Integer
            ' DesTemp is saved here so the Fahrenheit conversion below only lasts for the table
            ' lookup and is undone at the end.
            TempString = DesTemp
            If TempSign = "C" Then
                DesTemp = DesTemp * 1.8 + 32
            Else : DesTemp = DesTemp
            End If
            If Units = "Metric" Then
                ' Metric input is divided by 0.0689475728, so 10 becomes about 145.04.
                DesignPressureForCalc = DesignPressure / 0.0689475728
            Else
                DesignPressureForCalc = DesignPressure
            End If
            If ASMEClass = "150#" Then
                DesigTempPress1_150()
                ' The scan runs from the top pair of entries down to the first pair, which have
                ' indexes 10 and 11 and then 0 and 1. It stops at the first lower entry below
                ' DesTemp. For example, with temperatures 100 and 200, pressures 285 and 260, and
                ' DesTemp 150, A is 0.5 and the pressure is 285 − 25 × 0.5 = 272.5.
                For i = 11 To 1 Step -1
                    ' If DesTemp is not above Ptem_Temp(0), nothing matches and DesignPressure
                    ' keeps its input value. Above Ptem_Temp(11), A exceeds 1 and the line
                    ' extrapolates.
                    If DesTemp > Ptem_Temp(i - 1) Then
                        A = (DesTemp - Ptem_Temp(i - 1)) / (Ptem_Temp(i) - Ptem_Temp(i - 1))
                        DesignPressure = Ptem_Press(i - 1) - ((Ptem_Press(i - 1) - Ptem_Press(i)) * A)
                        Exit For
                    End If
                Next
                e = 150
            End If
            If ASMEClass = "300#" Then
                DesigTempPress1_300()
                For b = 11 To 1 Step -1
                    If DesTemp > Ptem_Temp(b - 1) Then
                        A = (DesTemp - Ptem_Temp(b - 1)) / (Ptem_Temp(b) - Ptem_Temp(b - 1))
                        DesignPressure = Ptem_Press(b - 1) - ((Ptem_Press(b - 1) - Ptem_Press(b)) * A)
                        Exit For
                    End If
                Next
                e = 300
            End If
            If ASMEClass = "600#" Then
                DesigTempPress1_600()
                For d = 11 To 1 Step -1
                    If DesTemp > Ptem_Temp(d - 1) Then
                        A = (DesTemp - Ptem_Temp(d - 1)) / (Ptem_Temp(d) - Ptem_Temp(d - 1))
                        DesignPressure = Ptem_Press(d - 1) - ((Ptem_Press(d - 1) - Ptem_Press(d)) * A)
                        Exit For
                    End If
                Next
                e = 600
            End If
            If ASMEClass = "900#" Then
                DesigTempPress1_900()
                For f = 11 To 1 Step -1
                    If DesTemp > Ptem_Temp(f - 1) Then
                        A = (DesTemp - Ptem_Temp(f - 1)) / (Ptem_Temp(f) - Ptem_Temp(f - 1))
                        DesignPressure = Ptem_Press(f - 1) - ((Ptem_Press(f - 1) - Ptem_Press(f)) * A)
                        Exit For
                    End If
                Next
                e = 900
            End If
            If ASMEClass = "1500#" Then
                DesigTempPress1_1500()
                For g = 11 To 1 Step -1
                    If DesTemp > Ptem_Temp(g - 1) Then
                        A = (DesTemp - Ptem_Temp(g - 1)) / (Ptem_Temp(g) - Ptem_Temp(g - 1))
                        DesignPressure = Ptem_Press(g - 1) - ((Ptem_Press(g - 1) - Ptem_Press(g)) * A)
                        Exit For
                    End If
                Next
                e = 1500
            End If
            ' Only the normal path restores the temperature, because an exception jumps past this
            ' line.
            DesTemp = TempString
        Catch ex As Exception
            ' The error handler is given the active tab as the failing location.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


End Module
