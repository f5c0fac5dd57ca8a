Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Partial Module Module1


    ''' <summary>
    ''' Syncs status label widths, shows Btn5 items that have text and ticks the item for the
    ''' current setting. The tool tip decides which setting drives the ticks, so set
    ''' Btn5.ToolTipText before calling. An exception stops all later steps, so an early failure
    ''' leaves the ticks unset.
    ''' </summary>
    Public Sub PaintBtn5()
        'CODE FOR PAINT BUTTON 5, AUTOMATIC IN-ROW WIDTH DEPENDING ON TEXT LENGTH
        'THIS VERSION OF THE PROCEDURE IS SPECIFIC FOR BUTTON 5 WHICH IS A ROW AND COLUMN INSULATION MATRIX.  
        'THEY ARE FOR INSULATION
        'THICKNESSES ONLY.

        Try

            'Adjusting status strip label width to corresponding button width, making the two equal widths
            'to be checked and changed (1) when a new Pipedata file is chosen and opened, new standard units used,
            'a new button layout with new buttons, hidden buttons, new button text, new button tool tip, new button width

            frmPipedata.StatusStrip_Btn1_Label.Width = frmPipedata.Btn1.Width
            frmPipedata.StatusStrip_Btn2_Label.Width = frmPipedata.Btn2.Width
            frmPipedata.StatusStrip_Btn3_Label.Width = frmPipedata.Btn3.Width
            frmPipedata.StatusStrip_Btn4_Label.Width = frmPipedata.Btn4.Width
            frmPipedata.StatusStrip_Btn5_Label.Width = frmPipedata.Btn5.Width
            frmPipedata.StatusStrip_Btn6_Label.Width = frmPipedata.Btn6.Width

            'MAKE SURE ALL BUTTONS ARE VISIBLE

            'NOTE THAT BUTTONS HAVE TEXT AND VISIBILITY SET IN OTHER PROCEDURES
            'PAINT MUST CHECK FOR TEXT, WHICH IF ANY VISIBLE IS SET IN OTHER PROCEDURES

            'IF STANDARD LAYOUT THEN THIS MEANS THE BUTTONS MUST BE VISIBLE WHEN A NEW PD FILE IS OPENED
            If frmPipedata.Btn5_1.Text <> "" Then
                ' Items with empty text are never hidden here, only shown, so an item hidden
                ' elsewhere stays hidden until it gets text.
                frmPipedata.Btn5_1.Visible = True
            End If
            If frmPipedata.Btn5_2.Text <> "" Then
                frmPipedata.Btn5_2.Visible = True
            End If
            If frmPipedata.Btn5_3.Text <> "" Then
                frmPipedata.Btn5_3.Visible = True
            End If
            If frmPipedata.Btn5_4.Text <> "" Then
                frmPipedata.Btn5_4.Visible = True
            End If
            If frmPipedata.Btn5_5.Text <> "" Then
                frmPipedata.Btn5_5.Visible = True
            End If
            If frmPipedata.Btn5_6.Text <> "" Then
                frmPipedata.Btn5_6.Visible = True
            End If
            If frmPipedata.Btn5_7.Text <> "" Then
                frmPipedata.Btn5_7.Visible = True
            End If
            If frmPipedata.Btn5_8.Text <> "" Then
                frmPipedata.Btn5_8.Visible = True
            End If
            If frmPipedata.Btn5_9.Text <> "" Then
                frmPipedata.Btn5_9.Visible = True
            End If

            'INSULATION THICKNESS>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
            'PAINT THE DEFAULT CHECKED OR NOT CHECKED MENU SELECTIONS FOR THE PIPE FORM
            If frmPipedata.Btn5.ToolTipText = "Insulation Thickness" Then
                ' InsThkIndex is 1-based: 1 ticks Btn5_1 and 9 ticks Btn5_9. A value of 0 or above
                ' 9 ticks nothing. This code only sets Checked and never clears it, so an item
                ' ticked earlier stays ticked through this call.
                If InsThkIndex = 1 Then
                    frmPipedata.Btn5_1.Checked = True
                End If
                If InsThkIndex = 2 Then
                    frmPipedata.Btn5_2.Checked = True
                End If
                If InsThkIndex = 3 Then
                    frmPipedata.Btn5_3.Checked = True
                End If
                If InsThkIndex = 4 Then
                    frmPipedata.Btn5_4.Checked = True
                End If
                If InsThkIndex = 5 Then
                    frmPipedata.Btn5_5.Checked = True
                End If
                If InsThkIndex = 6 Then
                    frmPipedata.Btn5_6.Checked = True
                End If
                If InsThkIndex = 7 Then
                    frmPipedata.Btn5_7.Checked = True
                End If
                If InsThkIndex = 8 Then
                    frmPipedata.Btn5_8.Checked = True
                End If
                If InsThkIndex = 9 Then
                    frmPipedata.Btn5_9.Checked = True
                End If
            End If

            'PIPE 2 ASME CLASS
            If frmPipedata.Btn5.ToolTipText = "Pipe 2 ASME Class" Then
                ' The class strings must match exactly, including the "#" suffix and no spaces.
                ' For example "150 #" ticks nothing.
                If ASMEClass2 = "150#" Then
                    frmPipedata.Btn5_1.Checked = True
                End If
                If ASMEClass2 = "300#" Then
                    frmPipedata.Btn5_2.Checked = True
                End If
                If ASMEClass2 = "400#" Then
                    frmPipedata.Btn5_3.Checked = True
                End If
                If ASMEClass2 = "600#" Then
                    frmPipedata.Btn5_4.Checked = True
                End If
                If ASMEClass2 = "900#" Then
                    frmPipedata.Btn5_5.Checked = True
                End If
                If ASMEClass2 = "1500#" Then
                    frmPipedata.Btn5_6.Checked = True
                End If
                If ASMEClass2 = "2500#" Then
                    frmPipedata.Btn5_7.Checked = True
                End If
                If frmPipedata.Btn5_8.Text <> "" AndAlso ASMEClass2 = frmPipedata.Btn5_8.Text Then
                    frmPipedata.Btn5_8.Checked = True
                End If
                If frmPipedata.Btn5_9.Text <> "" AndAlso ASMEClass2 = frmPipedata.Btn5_9.Text Then
                    frmPipedata.Btn5_9.Checked = True
                End If
            End If

        Catch

            ' ActiveSub is set before ErrorCatch is called, so it holds the active tab name for
            ' that call.
            ActiveSub = ActiveTab
            ErrorCatch()


        End Try

    End Sub

    ''' <summary>
    ''' Same steps as PaintBtn5, but for Btn6. Ticks are driven by InsThk2Index and only when the
    ''' tool tip is exactly "Pipe 2 Insulation Thickness".
    ''' </summary>
    Public Sub PaintBtn6()
        'CODE FOR PAINT BUTTON 6, AUTOMATIC IN-ROW WIDTH DEPENDING ON TEXT LENGTH

        'THIS VERSION OF THE PROCEDURE IS SPECIFIC FOR NEW BUTTON 6 WHICH IS A ROW BUTTON WITH 3-9 VALUES DEPENDING ON WHICH TOOL TIP.  
        'THEY ARE FOR INSULATION
        'THICKNESSES ONLY.

        Try

            'Adjusting status strip label width to corresponding button width, making the two equal widths
            'to be checked and changed (1) when a new Pipedata file is chosen and opened, new standard units used,
            'a new button layout with new buttons, hidden buttons, new button text, new button tool tip, new button width


            frmPipedata.StatusStrip_Btn1_Label.Width = frmPipedata.Btn1.Width
            frmPipedata.StatusStrip_Btn2_Label.Width = frmPipedata.Btn2.Width
            frmPipedata.StatusStrip_Btn3_Label.Width = frmPipedata.Btn3.Width
            frmPipedata.StatusStrip_Btn4_Label.Width = frmPipedata.Btn4.Width
            frmPipedata.StatusStrip_Btn5_Label.Width = frmPipedata.Btn5.Width
            frmPipedata.StatusStrip_Btn6_Label.Width = frmPipedata.Btn6.Width


            'MAKE SURE ALL BUTTONS ARE VISIBLE

            'NOTE THAT BUTTONS HAVE TEXT AND VISIBILITY SET IN OTHER PROCEDURES
            'PAINT MUST CHECK FOR TEXT, WHICH IF ANY VISIBLE IS SET IN OTHER PROCEDURES

            'IF STANDARD LAYOUT THEN THIS MEANS THE BUTTONS MUST BE VISIBLE WHEN A NEW PD FILE IS OPENED
            If frmPipedata.Btn6_1.Text <> "" Then
                frmPipedata.Btn6_1.Visible = True
            End If
            If frmPipedata.Btn6_2.Text <> "" Then
                frmPipedata.Btn6_2.Visible = True
            End If
            If frmPipedata.Btn6_3.Text <> "" Then
                frmPipedata.Btn6_3.Visible = True
            End If
            If frmPipedata.Btn6_4.Text <> "" Then
                frmPipedata.Btn6_4.Visible = True
            End If
            If frmPipedata.Btn6_5.Text <> "" Then
                frmPipedata.Btn6_5.Visible = True
            End If
            If frmPipedata.Btn6_6.Text <> "" Then
                frmPipedata.Btn6_6.Visible = True
            End If
            If frmPipedata.Btn6_7.Text <> "" Then
                frmPipedata.Btn6_7.Visible = True
            End If
            If frmPipedata.Btn6_8.Text <> "" Then
                frmPipedata.Btn6_8.Visible = True
            End If
            If frmPipedata.Btn6_9.Text <> "" Then
                frmPipedata.Btn6_9.Visible = True
            End If


            'SECOND INSULATION THICKNESS DATA
            'PAINT THE DEFAULT CHECKED OR NOT CHECKED MENU SELECTIONS FOR THE PIPE FORM
            If frmPipedata.Btn6.ToolTipText = "Pipe 2 Insulation Thickness" Then
                ' 1-based like InsThkIndex. Values outside 1 to 9 tick no item.
                If InsThk2Index = 1 Then
                    frmPipedata.Btn6_1.Checked = True
                End If
                If InsThk2Index = 2 Then
                    frmPipedata.Btn6_2.Checked = True
                End If
                If InsThk2Index = 3 Then
                    frmPipedata.Btn6_3.Checked = True
                End If
                If InsThk2Index = 4 Then
                    frmPipedata.Btn6_4.Checked = True
                End If
                If InsThk2Index = 5 Then
                    frmPipedata.Btn6_5.Checked = True
                End If
                If InsThk2Index = 6 Then
                    frmPipedata.Btn6_6.Checked = True
                End If
                If InsThk2Index = 7 Then
                    frmPipedata.Btn6_7.Checked = True
                End If
                If InsThk2Index = 8 Then
                    frmPipedata.Btn6_8.Checked = True
                End If
                If InsThk2Index = 9 Then
                    frmPipedata.Btn6_9.Checked = True
                End If
            End If

        Catch

            ActiveSub = ActiveTab
            ErrorCatch()


        End Try
    End Sub

    Public Sub PaintBtn7()
        'CODE FOR PAINT BUTTON 7, AUTOMATIC IN-ROW WIDTH DEPENDING ON TEXT LENGTH

        'THIS VERSION OF THE PROCEDURE IS SPECIFIC FOR NEW BUTTON 7 WHICH IS A ROW BUTTON WITH 3-9 VALUES DEPENDING ON WHICH TOOL TIP.  
        'THEY ARE NOT FOR INSULATION
        'THICKNESSES

    End Sub


    Public Sub DesigBtn1ForFluid()

        '(PAINT subroutine only)
        'DEFINES BUTTON1 FOR PIPE SIZING FLUID  TOOL TIP TEXT

        Try
            ' The status label width is not set here. It matches the new 110 width only after a
            ' PaintBtn5 or PaintBtn6 call copies Btn1.Width.
            frmPipedata.Btn1.Width = 110

            'DEFINE THE FLUIDS
            '------------------------------------------------------------
            frmPipedata.Btn1_1.Text = "Water"
            ' Only two fluid items get text. Btn1_3 and later keep any text left from an earlier
            ' layout, such as structural sizes, and the paint step would show them.
            frmPipedata.Btn1_2.Text = "Medium Oil"
            'DEFINE ACTIVE BUTTON AND STATUS TEXT
            '------------------------------------------------------------
            frmPipedata.Btn1.Text = Fluid

            'FIELD_1 UPPER LEFT CORNER STATUS DESIGNATION
            frmPipedata.StatusStrip_Btn1_Label.Text = "Fluid"

        Catch

            ActiveSub = ActiveTab
            ErrorCatch()


        End Try

    End Sub

    Public Sub DesigBtn1ForStructuralPipeSize()

        'DEFINING BUTTON1 TEXT FOR STRUCTURAL PIPE SIZE

        Try
            Dim Z
            ' c is a module-wide Object counter. It must be reset to 1 here so that row 4 lands on
            ' Btn1_1.
            c = 1
            ' Rows 4 to LineQtyDbase1 of ActiveDba fill the items in order. With LineQtyDbase1 =
            ' 10, rows 4 to 10 fill Btn1_1 to Btn1_7. Only 20 items exist, so rows past 23 are
            ' skipped. If LineQtyDbase1 is below 4 the loop does not run and the old item text
            ' stays.
            For Z = 4 To LineQtyDbase1 Step 1
                ' ActiveDba(1, row, 1) holds the size text for a row, and Inchsign is appended to
                ' it. With Option Strict Off, Z and the loop limit are late-bound Objects.
                If c = 1 Then frmPipedata.Btn1_1.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 2 Then frmPipedata.Btn1_2.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 3 Then frmPipedata.Btn1_3.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 4 Then frmPipedata.Btn1_4.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 5 Then frmPipedata.Btn1_5.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 6 Then frmPipedata.Btn1_6.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 7 Then frmPipedata.Btn1_7.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 8 Then frmPipedata.Btn1_8.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 9 Then frmPipedata.Btn1_9.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 10 Then frmPipedata.Btn1_10.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 11 Then frmPipedata.Btn1_11.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 12 Then frmPipedata.Btn1_12.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 13 Then frmPipedata.Btn1_13.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 14 Then frmPipedata.Btn1_14.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 15 Then frmPipedata.Btn1_15.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 16 Then frmPipedata.Btn1_16.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 17 Then frmPipedata.Btn1_17.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 18 Then frmPipedata.Btn1_18.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 19 Then frmPipedata.Btn1_19.Text = ActiveDba(1, Z, 1) & Inchsign
                If c = 20 Then frmPipedata.Btn1_20.Text = ActiveDba(1, Z, 1) & Inchsign
                c = c + 1
            Next Z

            ' MainSize uses the same row numbering as Z, not the item number. MainSize = 4 shows
            ' the first item's text. A MainSize outside the array bounds throws and goes to the
            ' Catch.
            frmPipedata.Btn1.Text = ActiveDba(1, MainSize, 1) & Inchsign

        Catch

            ActiveSub = ActiveTab
            ErrorCatch()

        End Try

    End Sub
End Module
