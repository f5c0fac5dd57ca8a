' Fills the drop-down choice buttons on frmPipedata with the value list for whatever property a
' button stands for at the moment: insulation thickness, pipe schedule, pressure rating, valve
' class, BS table, PN class, API rating or ASME class. Each routine writes the caption of each of
' its sub-buttons (Btn<n>_<k>). It then sets the main button's caption from a module-level current
' value such as Sch, Rating or DinClass, or from a menu array and its index, and names the slot in
' the status strip. Only the insulation routine also fills shared arrays, InsThkMenuItem and
' InsThkForCalc, which hold whatever its last call wrote. Any exception inside a routine is
' caught, ActiveSub is set to ActiveTab, and ErrorCatch is called instead of letting the error
' propagate.
Option Explicit On
Option Infer Off

Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Imports System.Net.Mail

Partial Module Module1

    ''' <summary>
    ''' Keeps three parallel lists keyed by positions 1 to 9: the menu text, the sub-button caption
    ''' and the number used in calculations. Position k means the same thickness in all three, so
    ''' the lists must be changed together.
    ''' </summary>
    Public Sub DesigBtn3ForInsulation()
        Try
            ' Any Units value other than "Metric" takes the inch branch, so an unexpected or empty
            ' Units string is treated as imperial.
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
                frmPipedata.Btn3_1.Text = "0"
                frmPipedata.Btn3_2.Text = "25"
                frmPipedata.Btn3_3.Text = "40"
                frmPipedata.Btn3_4.Text = "50"
                frmPipedata.Btn3_5.Text = "65"
                frmPipedata.Btn3_6.Text = "75"
                frmPipedata.Btn3_7.Text = "100"
                frmPipedata.Btn3_8.Text = "150"
                frmPipedata.Btn3_9.Text = "200"
                ' In the metric branch the calculation values equal the displayed numbers.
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
                frmPipedata.Btn3_1.Text = "0" & Inchsign
                frmPipedata.Btn3_2.Text = "1" & Inchsign
                frmPipedata.Btn3_3.Text = "1.5" & Inchsign
                frmPipedata.Btn3_4.Text = "2" & Inchsign
                frmPipedata.Btn3_5.Text = "2.5" & Inchsign
                frmPipedata.Btn3_6.Text = "3" & Inchsign
                frmPipedata.Btn3_7.Text = "4" & Inchsign
                frmPipedata.Btn3_8.Text = "6" & Inchsign
                frmPipedata.Btn3_9.Text = "8" & Inchsign
                ' Calculation values here are the inch figures times 25.4, rounded to whole
                ' numbers. For example, 1.5 inches gives 38.1, stored as 38, and 2.5 inches gives
                ' 63.5, stored as 64. This keeps InsThkForCalc on one scale whichever unit system
                ' is shown.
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
            ' The caption is read from the list just written at the current InsThkIndex. Switching
            ' units relabels the main button straight away while the chosen position stays the
            ' same.
            frmPipedata.Btn3.Text = InsThkMenuItem(InsThkIndex) & Inchsign
            frmPipedata.StatusStrip_Btn3_Label.Text = "Insul Thk 1"
        Catch
            ' ActiveSub records the active tab before ErrorCatch runs, so the shared handler can
            ' tell where the failure came from. Every routine in this module uses the same
            ' pattern.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the 18-entry schedule list in the same order used for Btn2 and Btn4. The captions are
    ''' display text only, and Sch is shown on the main button exactly as stored.
    ''' </summary>
    Public Sub DesigBtn3ForSchedule()
        Try
            frmPipedata.Btn3_1.Text = "5s"
            frmPipedata.Btn3_2.Text = "5"
            frmPipedata.Btn3_3.Text = "10s"
            frmPipedata.Btn3_4.Text = "10"
            frmPipedata.Btn3_5.Text = "20"
            frmPipedata.Btn3_6.Text = "30"
            frmPipedata.Btn3_7.Text = "40s"
            frmPipedata.Btn3_8.Text = "STD"
            frmPipedata.Btn3_9.Text = "40"
            frmPipedata.Btn3_10.Text = "60"
            frmPipedata.Btn3_11.Text = "80s"
            frmPipedata.Btn3_12.Text = "XS"
            frmPipedata.Btn3_13.Text = "80"
            frmPipedata.Btn3_14.Text = "100"
            frmPipedata.Btn3_15.Text = "120"
            frmPipedata.Btn3_16.Text = "140"
            frmPipedata.Btn3_17.Text = "160"
            frmPipedata.Btn3_18.Text = "XXS"
            frmPipedata.Btn3.Text = Sch
            frmPipedata.StatusStrip_Btn3_Label.Text = "Schedule"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same four ratings as DesigBtn2ForRating and reads the same shared Rating value, so
    ''' either button shows the same current selection.
    ''' </summary>
    Public Sub DesigBtn3ForRating()
        Try
            frmPipedata.Btn3_1.Text = "2000#"
            frmPipedata.Btn3_2.Text = "3000#"
            frmPipedata.Btn3_3.Text = "6000#"
            frmPipedata.Btn3_4.Text = "9000#"
            frmPipedata.Btn3.Text = Rating
            frmPipedata.StatusStrip_Btn3_Label.Text = "Rating"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Same schedule list and order as DesigBtn3ForSchedule. Here it fills the Btn2 set and names
    ''' the Btn2 status slot.
    ''' </summary>
    Public Sub DesigBtn2ForSchedule()
        Try
            frmPipedata.Btn2_1.Text = "5s"
            frmPipedata.Btn2_2.Text = "5"
            frmPipedata.Btn2_3.Text = "10s"
            frmPipedata.Btn2_4.Text = "10"
            frmPipedata.Btn2_5.Text = "20"
            frmPipedata.Btn2_6.Text = "30"
            frmPipedata.Btn2_7.Text = "40s"
            frmPipedata.Btn2_8.Text = "STD"
            frmPipedata.Btn2_9.Text = "40"
            frmPipedata.Btn2_10.Text = "60"
            frmPipedata.Btn2_11.Text = "80s"
            frmPipedata.Btn2_12.Text = "XS"
            frmPipedata.Btn2_13.Text = "80"
            frmPipedata.Btn2_14.Text = "100"
            frmPipedata.Btn2_15.Text = "120"
            frmPipedata.Btn2_16.Text = "140"
            frmPipedata.Btn2_17.Text = "160"
            frmPipedata.Btn2_18.Text = "XXS"
            frmPipedata.Btn2.Text = Sch
            frmPipedata.StatusStrip_Btn2_Label.Text = "Schedule"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Only the first two sub-buttons are written here. Btn2 sub-buttons beyond the second keep
    ''' whatever caption they held before.
    ''' </summary>
    Public Sub DesigBtn2ForValveClass()
        Try
            frmPipedata.Btn2_1.Text = "800#"
            frmPipedata.Btn2_2.Text = "1500#"
            frmPipedata.Btn2.Text = ValveClass
            frmPipedata.StatusStrip_Btn2_Label.Text = "Valve Class"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Ten table letters map in order to Btn2_1 to Btn2_10.
    ''' </summary>
    Public Sub DesigBtn2ForBSTable()
        Try
            frmPipedata.Btn2_1.Text = "Table A"
            frmPipedata.Btn2_2.Text = "Table D"
            frmPipedata.Btn2_3.Text = "Table E"
            frmPipedata.Btn2_4.Text = "Table F"
            frmPipedata.Btn2_5.Text = "Table H"
            frmPipedata.Btn2_6.Text = "Table J"
            frmPipedata.Btn2_7.Text = "Table K"
            frmPipedata.Btn2_8.Text = "Table R"
            frmPipedata.Btn2_9.Text = "Table S"
            frmPipedata.Btn2_10.Text = "Table T"
            ' The "Table " prefix is added here, so the caption matches a sub-button only when
            ' Table holds the bare letter. For example, "D" gives "Table D", the text of Btn2_2.
            frmPipedata.Btn2.Text = "Table " & Table
            frmPipedata.StatusStrip_Btn2_Label.Text = "Table"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Twelve PN classes fill Btn2_1 to Btn2_12 in ascending order.
    ''' </summary>
    Public Sub DesigBtn2ForPN()
        Try
            frmPipedata.Btn2_1.Text = "PN 2.5"
            frmPipedata.Btn2_2.Text = "PN 6"
            frmPipedata.Btn2_3.Text = "PN 10"
            frmPipedata.Btn2_4.Text = "PN 16"
            frmPipedata.Btn2_5.Text = "PN 25"
            frmPipedata.Btn2_6.Text = "PN 40"
            frmPipedata.Btn2_7.Text = "PN 63"
            frmPipedata.Btn2_8.Text = "PN 100"
            frmPipedata.Btn2_9.Text = "PN 160"
            frmPipedata.Btn2_10.Text = "PN 250"
            frmPipedata.Btn2_11.Text = "PN 320"
            frmPipedata.Btn2_12.Text = "PN 400"

            ' Like the table caption, the "PN " prefix is added here. A DinClass of "16" shows as
            ' "PN 16", matching Btn2_4.
            frmPipedata.Btn2.Text = "PN " & DinClass
            frmPipedata.StatusStrip_Btn2_Label.Text = "PN"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Each unit system is tested explicitly. If Units is neither string, the sub-buttons keep
    ''' their previous captions, but the main caption is still set.
    ''' </summary>
    Public Sub DesigBtn2ForAPIRating()
        Try
            If Units = "Imperial" Then
                frmPipedata.Btn2_1.Text = "2000 PSI"
                frmPipedata.Btn2_2.Text = "3000 PSI"
                frmPipedata.Btn2_3.Text = "5000 PSI"
                frmPipedata.Btn2_4.Text = "10000 PSI"
                frmPipedata.Btn2_5.Text = "15000 PSI"
                frmPipedata.Btn2_6.Text = "20000 PSI"
            End If
            ' The metric captions pair by position with the PSI ones as the same pressures. For
            ' example, 2000 psi × 0.006895 ≈ 13.8 MPa, and 10000 psi gives 69.0 MPa.
            If Units = "Metric" Then
                frmPipedata.Btn2_1.Text = "13.8 MPa"
                frmPipedata.Btn2_2.Text = "20.7 MPa"
                frmPipedata.Btn2_3.Text = "34.5 MPa"
                frmPipedata.Btn2_4.Text = "69.0 MPa"
                frmPipedata.Btn2_5.Text = "103.5 MPa"
                frmPipedata.Btn2_6.Text = "138.0 MPa"
            End If
            ' The main caption comes from APIRatingMenuItem, which this routine does not fill. It
            ' therefore shows whatever that array holds at APIRatingIndex, which may not match the
            ' unit text just written.
            frmPipedata.Btn2.Text = APIRatingMenuItem(APIRatingIndex)
            frmPipedata.StatusStrip_Btn2_Label.Text = "API Rating"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub DesigBtn2ForRating()
        Try
            frmPipedata.Btn2_1.Text = "2000#"
            frmPipedata.Btn2_2.Text = "3000#"
            frmPipedata.Btn2_3.Text = "6000#"
            frmPipedata.Btn2_4.Text = "9000#"
            frmPipedata.Btn2.Text = Rating
            frmPipedata.StatusStrip_Btn2_Label.Text = "Rating"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Third copy of the schedule list, this time for the Btn4 set and its status slot.
    ''' </summary>
    Public Sub DesigBtn4ForSchedule()
        Try
            frmPipedata.Btn4_1.Text = "5s"
            frmPipedata.Btn4_2.Text = "5"
            frmPipedata.Btn4_3.Text = "10s"
            frmPipedata.Btn4_4.Text = "10"
            frmPipedata.Btn4_5.Text = "20"
            frmPipedata.Btn4_6.Text = "30"
            frmPipedata.Btn4_7.Text = "40s"
            frmPipedata.Btn4_8.Text = "STD"
            frmPipedata.Btn4_9.Text = "40"
            frmPipedata.Btn4_10.Text = "60"
            frmPipedata.Btn4_11.Text = "80s"
            frmPipedata.Btn4_12.Text = "XS"
            frmPipedata.Btn4_13.Text = "80"
            frmPipedata.Btn4_14.Text = "100"
            frmPipedata.Btn4_15.Text = "120"
            frmPipedata.Btn4_16.Text = "140"
            frmPipedata.Btn4_17.Text = "160"
            frmPipedata.Btn4_18.Text = "XXS"
            frmPipedata.Btn4.Text = Sch
            frmPipedata.StatusStrip_Btn4_Label.Text = "Schedule"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Seven pressure classes fill Btn1_1 to Btn1_7, and ASMEClass is shown unchanged on the main
    ''' button.
    ''' </summary>
    Public Sub DesigBtn1ForASMEClass()
        Try
            frmPipedata.Btn1_1.Text = "150#"
            frmPipedata.Btn1_2.Text = "300#"
            frmPipedata.Btn1_3.Text = "400#"
            frmPipedata.Btn1_4.Text = "600#"
            frmPipedata.Btn1_5.Text = "900#"
            frmPipedata.Btn1_6.Text = "1500#"
            frmPipedata.Btn1_7.Text = "2500#"
            frmPipedata.Btn1.Text = ASMEClass
            frmPipedata.StatusStrip_Btn1_Label.Text = "Class"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
