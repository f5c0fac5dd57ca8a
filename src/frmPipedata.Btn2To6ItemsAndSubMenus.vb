' Click handlers for the main form's toolbar buttons, their numbered sub-items, the tab navigation
' menus and several utility commands. Each numbered item stores its index in the shared
' ItemSelected field and then calls the selection routine for its button group. The toolbar
' buttons pick a value for the shared ActiveData field from their current tooltip text, and on
' some buttons from the ActiveTab prefix, then close and reopen an input form so it starts with
' that value. Menu handlers move between views by setting ActiveTab or ActiveSubSector, then
' saving the tab and calling Clicker. The rest print the form, toggle the search window, open web
' pages when IsOnline is set, show span parameter text read from a file, and save the window
' bounds before ending the program.
Option Strict Off
Option Explicit On

Partial Public Class frmPipedata
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Numbered sub-items 39 to 44 of button 2. The group routine is called with no argument, so
    ''' the item number travels in ItemSelected, and the assignment has to come before the call in
    ''' every numbered handler.
    ''' </summary>
    Private Sub Btn2_39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn2_39.Click
        ItemSelected = 39
        Btn2Selected()
    End Sub

    Private Sub Btn2_40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn2_40.Click
        ItemSelected = 40
        Btn2Selected()
    End Sub

    Private Sub Btn2_41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn2_41.Click
        ItemSelected = 41
        Btn2Selected()
    End Sub

    Private Sub Btn2_42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn2_42.Click
        ItemSelected = 42
        Btn2Selected()
    End Sub

    Private Sub Btn2_43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn2_43.Click
        ItemSelected = 43
        Btn2Selected()
    End Sub

    Private Sub Btn2_44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn2_44.Click
        ItemSelected = 44
        Btn2Selected()
    End Sub

    ''' <summary>
    ''' Button 3 items run from 1 to 44. The numbers restart in each group, so ItemSelected = 1
    ''' means something different before Btn3Selected than before Btn4Selected; the group is known
    ''' only from which routine is called.
    ''' </summary>
    Private Sub Btn3_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_1.Click
        ItemSelected = 1
        Btn3Selected()
    End Sub

    Private Sub Btn3_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_2.Click
        ItemSelected = 2
        Btn3Selected()
    End Sub

    Private Sub Btn3_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_3.Click
        ItemSelected = 3
        Btn3Selected()
    End Sub

    Private Sub Btn3_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_4.Click
        ItemSelected = 4
        Btn3Selected()
    End Sub

    Private Sub Btn3_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_5.Click
        ItemSelected = 5
        Btn3Selected()
    End Sub

    Private Sub Btn3_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_6.Click
        ItemSelected = 6
        Btn3Selected()
    End Sub

    Private Sub Btn3_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_7.Click
        ItemSelected = 7
        Btn3Selected()
    End Sub

    Private Sub Btn3_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_8.Click
        ItemSelected = 8
        Btn3Selected()
    End Sub

    Private Sub Btn3_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_9.Click
        ItemSelected = 9
        Btn3Selected()
    End Sub

    Private Sub Btn3_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_10.Click
        ItemSelected = 10
        Btn3Selected()
    End Sub

    Private Sub Btn3_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_11.Click
        ItemSelected = 11
        Btn3Selected()
    End Sub

    Private Sub Btn3_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_12.Click
        ItemSelected = 12
        Btn3Selected()
    End Sub

    Private Sub Btn3_13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_13.Click
        ItemSelected = 13
        Btn3Selected()
    End Sub

    Private Sub Btn3_14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_14.Click
        ItemSelected = 14
        Btn3Selected()
    End Sub

    Private Sub Btn3_15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_15.Click
        ItemSelected = 15
        Btn3Selected()
    End Sub

    Private Sub Btn3_16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_16.Click
        ItemSelected = 16
        Btn3Selected()
    End Sub

    Private Sub Btn3_17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_17.Click
        ItemSelected = 17
        Btn3Selected()
    End Sub

    Private Sub Btn3_18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_18.Click
        ItemSelected = 18
        Btn3Selected()
    End Sub

    Private Sub Btn3_19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_19.Click
        ItemSelected = 19
        Btn3Selected()
    End Sub

    Private Sub Btn3_20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_20.Click
        ItemSelected = 20
        Btn3Selected()
    End Sub

    Private Sub Btn3_21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_21.Click
        ItemSelected = 21
        Btn3Selected()
    End Sub

    Private Sub Btn3_22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_22.Click
        ItemSelected = 22
        Btn3Selected()
    End Sub

    Private Sub Btn3_23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_23.Click
        ItemSelected = 23
        Btn3Selected()
    End Sub

    Private Sub Btn3_24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_24.Click
        ItemSelected = 24
        Btn3Selected()
    End Sub

    Private Sub Btn3_25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_25.Click
        ItemSelected = 25
        Btn3Selected()
    End Sub

    Private Sub Btn3_26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_26.Click
        ItemSelected = 26
        Btn3Selected()
    End Sub

    Private Sub Btn3_27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_27.Click
        ItemSelected = 27
        Btn3Selected()
    End Sub

    Private Sub Btn3_28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_28.Click
        ItemSelected = 28
        Btn3Selected()
    End Sub

    Private Sub Btn3_29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_29.Click
        ItemSelected = 29
        Btn3Selected()
    End Sub

    Private Sub Btn3_30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_30.Click
        ItemSelected = 30
        Btn3Selected()
    End Sub

    Private Sub Btn3_31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_31.Click
        ItemSelected = 31
        Btn3Selected()
    End Sub

    Private Sub Btn3_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_32.Click
        ItemSelected = 32
        Btn3Selected()
    End Sub

    Private Sub Btn3_33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_33.Click
        ItemSelected = 33
        Btn3Selected()
    End Sub

    Private Sub Btn3_34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_34.Click
        ItemSelected = 34
        Btn3Selected()
    End Sub

    Private Sub Btn3_35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_35.Click
        ItemSelected = 35
        Btn3Selected()
    End Sub

    Private Sub Btn3_36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_36.Click
        ItemSelected = 36
        Btn3Selected()
    End Sub

    Private Sub Btn3_37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_37.Click
        ItemSelected = 37
        Btn3Selected()
    End Sub

    Private Sub Btn3_38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_38.Click
        ItemSelected = 38
        Btn3Selected()
    End Sub

    Private Sub Btn3_39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_39.Click
        ItemSelected = 39
        Btn3Selected()
    End Sub

    Private Sub Btn3_40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_40.Click
        ItemSelected = 40
        Btn3Selected()
    End Sub

    Private Sub Btn3_41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_41.Click
        ItemSelected = 41
        Btn3Selected()
    End Sub

    Private Sub Btn3_42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_42.Click
        ItemSelected = 42
        Btn3Selected()
    End Sub

    Private Sub Btn3_43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_43.Click
        ItemSelected = 43
        Btn3Selected()
    End Sub

    Private Sub Btn3_44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3_44.Click
        ItemSelected = 44
        Btn3Selected()
    End Sub

    ''' <summary>
    ''' Same pattern for button 4, also numbered 1 to 44. For example, item 7 sets ItemSelected to 7
    ''' and then calls Btn4Selected.
    ''' </summary>
    Private Sub Btn4_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_1.Click
        ItemSelected = 1
        Btn4Selected()
    End Sub

    Private Sub Btn4_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_2.Click
        ItemSelected = 2
        Btn4Selected()
    End Sub

    Private Sub Btn4_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_3.Click
        ItemSelected = 3
        Btn4Selected()
    End Sub

    Private Sub Btn4_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_4.Click
        ItemSelected = 4
        Btn4Selected()
    End Sub

    Private Sub Btn4_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_5.Click
        ItemSelected = 5
        Btn4Selected()
    End Sub

    Private Sub Btn4_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_6.Click
        ItemSelected = 6
        Btn4Selected()
    End Sub

    Private Sub Btn4_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_7.Click
        ItemSelected = 7
        Btn4Selected()
    End Sub

    Private Sub Btn4_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_8.Click
        ItemSelected = 8
        Btn4Selected()
    End Sub

    Private Sub Btn4_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_9.Click
        ItemSelected = 9
        Btn4Selected()
    End Sub

    Private Sub Btn4_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_10.Click
        ItemSelected = 10
        Btn4Selected()
    End Sub

    Private Sub Btn4_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_11.Click
        ItemSelected = 11
        Btn4Selected()
    End Sub

    Private Sub Btn4_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_12.Click
        ItemSelected = 12
        Btn4Selected()
    End Sub

    Private Sub Btn4_13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_13.Click
        ItemSelected = 13
        Btn4Selected()
    End Sub

    Private Sub Btn4_14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_14.Click
        ItemSelected = 14
        Btn4Selected()
    End Sub

    Private Sub Btn4_15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_15.Click
        ItemSelected = 15
        Btn4Selected()
    End Sub

    Private Sub Btn4_16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_16.Click
        ItemSelected = 16
        Btn4Selected()
    End Sub

    Private Sub Btn4_17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_17.Click
        ItemSelected = 17
        Btn4Selected()
    End Sub

    Private Sub Btn4_18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_18.Click
        ItemSelected = 18
        Btn4Selected()
    End Sub

    Private Sub Btn4_19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_19.Click
        ItemSelected = 19
        Btn4Selected()
    End Sub

    Private Sub Btn4_20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_20.Click
        ItemSelected = 20
        Btn4Selected()
    End Sub

    Private Sub Btn4_21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_21.Click
        ItemSelected = 21
        Btn4Selected()
    End Sub

    Private Sub Btn4_22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_22.Click
        ItemSelected = 22
        Btn4Selected()
    End Sub

    Private Sub Btn4_23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_23.Click
        ItemSelected = 23
        Btn4Selected()
    End Sub

    Private Sub Btn4_24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_24.Click
        ItemSelected = 24
        Btn4Selected()
    End Sub

    Private Sub Btn4_25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_25.Click
        ItemSelected = 25
        Btn4Selected()
    End Sub

    Private Sub Btn4_26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_26.Click
        ItemSelected = 26
        Btn4Selected()
    End Sub

    Private Sub Btn4_27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_27.Click
        ItemSelected = 27
        Btn4Selected()
    End Sub

    Private Sub Btn4_28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_28.Click
        ItemSelected = 28
        Btn4Selected()
    End Sub

    Private Sub Btn4_29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_29.Click
        ItemSelected = 29
        Btn4Selected()
    End Sub

    Private Sub Btn4_30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_30.Click
        ItemSelected = 30
        Btn4Selected()
    End Sub

    Private Sub Btn4_31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_31.Click
        ItemSelected = 31
        Btn4Selected()
    End Sub

    Private Sub Btn4_32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_32.Click
        ItemSelected = 32
        Btn4Selected()
    End Sub

    Private Sub Btn4_33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_33.Click
        ItemSelected = 33
        Btn4Selected()
    End Sub

    Private Sub Btn4_34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_34.Click
        ItemSelected = 34
        Btn4Selected()
    End Sub

    Private Sub Btn4_35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_35.Click
        ItemSelected = 35
        Btn4Selected()
    End Sub

    Private Sub Btn4_36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_36.Click
        ItemSelected = 36
        Btn4Selected()
    End Sub

    Private Sub Btn4_37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_37.Click
        ItemSelected = 37
        Btn4Selected()
    End Sub

    Private Sub Btn4_38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_38.Click
        ItemSelected = 38
        Btn4Selected()
    End Sub

    Private Sub Btn4_39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_39.Click
        ItemSelected = 39
        Btn4Selected()
    End Sub

    Private Sub Btn4_40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_40.Click
        ItemSelected = 40
        Btn4Selected()
    End Sub

    Private Sub Btn4_41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_41.Click
        ItemSelected = 41
        Btn4Selected()
    End Sub

    Private Sub Btn4_42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_42.Click
        ItemSelected = 42
        Btn4Selected()
    End Sub

    Private Sub Btn4_43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_43.Click
        ItemSelected = 43
        Btn4Selected()
    End Sub

    Private Sub Btn4_44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4_44.Click
        ItemSelected = 44
        Btn4Selected()

    End Sub

    ''' <summary>
    ''' Button 5 has only nine items, numbered 1 to 9, and each one is routed to Btn5Selected.
    ''' </summary>
    Private Sub Btn5_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn5_1.Click
        ItemSelected = 1
        Btn5Selected()
    End Sub

    Private Sub Btn5_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn5_2.Click
        ItemSelected = 2
        Btn5Selected()
    End Sub

    Private Sub Btn5_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn5_3.Click
        ItemSelected = 3
        Btn5Selected()
    End Sub

    Private Sub Btn5_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn5_4.Click
        ItemSelected = 4
        Btn5Selected()
    End Sub

    Private Sub Btn5_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn5_5.Click
        ItemSelected = 5
        Btn5Selected()
    End Sub

    Private Sub Btn5_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn5_6.Click
        ItemSelected = 6
        Btn5Selected()
    End Sub

    Private Sub Btn5_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn5_7.Click
        ItemSelected = 7
        Btn5Selected()
    End Sub

    Private Sub Btn5_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn5_8.Click
        ItemSelected = 8
        Btn5Selected()
    End Sub

    Private Sub Btn5_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn5_9.Click
        ItemSelected = 9
        Btn5Selected()
    End Sub

    ''' <summary>
    ''' Button 6 also has nine items, numbered 1 to 9, and they are routed to Btn6Selected rather
    ''' than to the button 5 routine.
    ''' </summary>
    Private Sub Btn6_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn6_1.Click
        ItemSelected = 1
        Btn6Selected()
    End Sub

    Private Sub Btn6_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn6_2.Click
        ItemSelected = 2
        Btn6Selected()
    End Sub

    Private Sub Btn6_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn6_3.Click
        ItemSelected = 3
        Btn6Selected()
    End Sub

    Private Sub Btn6_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn6_4.Click
        ItemSelected = 4
        Btn6Selected()
    End Sub

    Private Sub Btn6_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn6_5.Click
        ItemSelected = 5
        Btn6Selected()
    End Sub

    Private Sub Btn6_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn6_6.Click
        ItemSelected = 6
        Btn6Selected()
    End Sub

    Private Sub Btn6_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn6_7.Click
        ItemSelected = 7
        Btn6Selected()
    End Sub

    Private Sub Btn6_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn6_8.Click
        ItemSelected = 8
        Btn6Selected()
    End Sub

    Private Sub Btn6_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn6_9.Click
        ItemSelected = 9
        Btn6Selected()
    End Sub

    ''' <summary>
    ''' Acts only when the button shows no dropdown arrow, and then its tooltip text selects which
    ''' value the input form edits. When the arrow is shown, all four tests fail and the click does
    ''' nothing here.
    ''' </summary>
    Private Sub Btn5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn5.Click

        ' The tooltip 'Distance Between Anchors' maps to ActiveData 'DistanceBetweenAnchors' with
        ' its spaces removed, and 'Distance To Anchor' is handled the same way. The temperature
        ' and corrosion tooltips are copied with their spaces kept, so any code that reads
        ' ActiveData has to match these exact strings.
        If Btn5.ShowDropDownArrow = False And Btn5.ToolTipText = "Distance Between Anchors" Then
            ActiveData = "DistanceBetweenAnchors"
            ' Close comes before Show so that, with Visual Basic default form instances, a fresh
            ' instance is created and its load code runs again after ActiveData changes.
            frmDataInput_Fxly.Close()
            frmDataInput_Fxly.Show()
        End If
        ' The four tests are separate Ifs, but the tooltip holds a single string, so at most one
        ' of them can match on any click.
        If Btn5.ShowDropDownArrow = False And Btn5.ToolTipText = "Distance To Anchor" Then
            ActiveData = "DistanceToAnchor"
            frmDataInput_Fxly.Close()
            frmDataInput_Fxly.Show()
        End If
        If Btn5.ShowDropDownArrow = False And Btn5.ToolTipText = "Design Temperature" Then
            ActiveData = "Design Temperature"
            frmDataInput_Fxly.Close()
            frmDataInput_Fxly.Show()
        End If
        If Btn5.ShowDropDownArrow = False And Btn5.ToolTipText = "Corrosion Allowance" Then
            ActiveData = "Corrosion Allowance"
            frmDataInput_Fxly.Close()
            frmDataInput_Fxly.Show()
        End If

    End Sub

    ''' <summary>
    ''' Only mill tolerance is handled for button 6. Any other tooltip, or a shown dropdown arrow,
    ''' makes the click do nothing.
    ''' </summary>
    Private Sub Btn6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn6.Click
        If Btn6.ShowDropDownArrow = False And Btn6.ToolTipText = "Mill Tolerance" Then
            ActiveData = "Mill Tolerance"
            frmDataInput_Fxly.Close()
            frmDataInput_Fxly.Show()
        End If
    End Sub

    ''' <summary>
    ''' The input form is closed on every click, before any test, so clicking Btn4 always clears an
    ''' open input form. It opens again on Fxly tabs, and on a Pwal tab for the design temperature.
    ''' </summary>
    Private Sub Btn4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4.Click

        frmDataInput_Fxly.Close()

        ' StartsWith lets the test cover every Fxly tab, such as Fxly1 and Fxly2, which are set by
        ' the menu handlers further down.
        If ActiveTab.StartsWith("Fxly") = True And Btn4.ShowDropDownArrow = False And Btn4.ToolTipText = "Ambient Temperature" Then
            ActiveData = "Ambient Temperature"
            frmDataInput_Fxly.Show()
        End If

        If ActiveTab.StartsWith("Fxly") = True And Btn4.ShowDropDownArrow = False And Btn4.ToolTipText = "Design Temperature" Then
            ActiveData = "Design Temperature"
            frmDataInput_Fxly.Show()
        End If

        ' On a Pwal tab, the Design Temperature tooltip opens the same input form with the same
        ' ActiveData as on an Fxly tab. On a tab with any other prefix, this tooltip leaves the
        ' form closed.
        If ActiveTab.StartsWith("Pwal") = True And Btn4.ShowDropDownArrow = False And Btn4.ToolTipText = "Design Temperature" Then
            ActiveData = "Design Temperature"
            frmDataInput_Fxly.Show()

        End If


    End Sub

    ''' <summary>
    ''' Each test is separate, so more than one branch could run on one click. On tab Ptem1, a
    ''' Temperature tooltip opens Form3 and not the Fxly input form. Design Pressure (Pwal1) and Flow
    ''' Rate (Psiz1) open the Fxly input form.
    ''' </summary>
    Private Sub Btn3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3.Click

        If ActiveTab.StartsWith("Fxly") = True And Btn3.ShowDropDownArrow = False And Btn3.ToolTipText = "Ambient Temperature" Then
            ActiveData = "Ambient Temperature"
            frmDataInput_Fxly.Close()
            frmDataInput_Fxly.Show()
        End If
        ' Unlike the other tests, this one ignores ShowDropDownArrow and compares the full tab
        ' name. It therefore runs only on Ptem1, but whether or not the arrow is shown, and Form3
        ' is closed and shown again so that it reopens after ActiveData changes.
        If Btn3.ToolTipText = "Temperature" And ActiveTab = "Ptem1" Then
            ActiveData = "Temperature"
            Form3.Close()
            Form3.Show()
        End If
        ' Design Pressure and Flow Rate are not tied to a tab here. On any tab, that tooltip with
        ' no arrow shown opens the input form.
        If Btn3.ShowDropDownArrow = False And Btn3.ToolTipText = "Design Pressure" Then
            ActiveData = "Design Pressure"
            frmDataInput_Fxly.Close()
            frmDataInput_Fxly.Show()
        End If
        If Btn3.ShowDropDownArrow = False And Btn3.ToolTipText = "Flow Rate" Then
            ActiveData = "Flow Rate"
            frmDataInput_Fxly.Close()
            frmDataInput_Fxly.Show()
        End If

    End Sub

    Private Sub Btn7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Rebuilds the status bar text. Labels 5 and 6 are emptied first so that the NetLic marker is
    ''' not appended a second time when this runs again.
    ''' </summary>
    Private Sub DesigStatusbar1()

        ToolStripStatusLabel5.Text = ""
        ToolStripStatusLabel6.Text = ""

        ' Only the exact string 'NetLicYes' adds the marker, which gives label 6 the text '
        ' NetLic' with a leading space. Any other status leaves both labels empty.
        If NetLicStatus = "NetLicYes" Then
            ToolStripStatusLabel6.Text = ToolStripStatusLabel6.Text & " NetLic"
        End If
        ' Label 2 gets a fixed prefix, then the VersionNumber text, then three trailing spaces.
        ToolStripStatusLabel2.Text = "Cyvibex-Pro Version " & VersionNumber & "   "
    End Sub

    ''' <summary>
    ''' Sub-sector handlers set a four-letter ActiveSubSector code and then call
    ''' LoadActiveSubSector, SaveActiveTab and Clicker in that order. The valve, welded branch and
    ''' swage menus use the same sequence.
    ''' </summary>
    Private Sub FittingTab3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FittingTab3.Click

        ' LoadActiveSubSector takes no argument, so ActiveSubSector is set before it is called.
        ActiveSubSector = "Ftsw"
        LoadActiveSubSector()
        SaveActiveTab()
        Clicker()

    End Sub

    Private Sub ValveTab4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValveTab4.Click

        ActiveSubSector = "Vlsw"
        LoadActiveSubSector()
        SaveActiveTab()
        Clicker()

    End Sub

    Private Sub mnuWeldedBranches_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWeldedBranches.Click

        ActiveSubSector = "Wbol"
        LoadActiveSubSector()
        SaveActiveTab()
        Clicker()

    End Sub


    Private Sub StatusStrip_Btn1_Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusStrip_Btn1_Label.Click

    End Sub

    Private Sub ToolStripStatusLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel5.Click

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)

    End Sub

    Private Sub SupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If IsOnline = True Then
            System.Diagnostics.Process.Start("http://www.vendor.example/Support/")
        Else
            MsgBox("Not online: Support not available")
        End If

    End Sub

    ''' <summary>
    ''' Copies the window's current bounds into the shared size fields, saves them, closes the
    ''' secondary forms and stops the program.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' On Error Resume Next skips any step that fails, so the later steps and the final End
        ' still run.
        On Error Resume Next
        ' SaveSizeAndLocation is called without arguments, so the four bounds are put into their
        ' fields before the call.
        frmPipedataTop = Me.Top
        frmPipedataLeft = Me.Left
        frmPipedataWidth = Me.Width
        frmPipedataHeight = Me.Height

        Call SaveSizeAndLocation()

        frmAbout.Close()
        frmConfigs.Close()
        frmNetLicPath.Close()
        frmDataInput_Fxly.Close()
        frmNetLicPath.Close()
        ' End follows directly and stops the program without running any further form closing
        ' code, so everything that must persist is handled above it.
        frmRegister.Close()

        End
    End Sub

    ''' <summary>
    ''' Steps forward one entry in the tab list and makes that entry the active tab.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click


        ' The list and the index are loaded first, so the step starts from what those calls set
        ' rather than from any earlier value in the fields.
        LoadTabList()
        LoadTabListIndex()

        ' The index is clamped at 10, the last entry. From 9 a click goes to 10, and from 10 it
        ' stays at 10.
        TablistIndex = TablistIndex + 1
        If TablistIndex > 10 Then TablistIndex = 10

        ' The new ActiveTab is taken from TabListTab at the clamped index. Both the index and the
        ' tab are saved before Clicker runs, so the stored state already matches the new
        ' ActiveTab.
        ActiveTab = TabListTab(TablistIndex)
        SaveTabListIndex()
        SaveActiveTab()

        Clicker()

    End Sub

    Private Sub ToolStripButton9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click

        frmConfigs.Close()
        frmConfigs.Show()

    End Sub

    ''' <summary>
    ''' Prints the form to the printer chosen in the dialog, with its bars and Label7 hidden and the
    ''' form narrowed for the printout.
    ''' </summary>
    Private Sub ToolStripButton17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton17.Click
        Dim mDialog As New PrintDialog
        ' UseEXDialog selects the newer Windows print dialog style.
        mDialog.UseEXDialog = True

        ' Capture the dialog box result.
        Dim pdr As DialogResult = mDialog.ShowDialog
        ' Cancelling the dialog skips everything, so the form is left unchanged.
        If (pdr = DialogResult.OK) Then
            PrintForm1.PrinterSettings = mDialog.PrinterSettings
            ' The current width is stored and the form is narrowed to 650 pixels for printing. A
            ' form 900 wide prints at 650 and returns to 900 afterwards.
            xs = Me.Width
            Me.Width = 650
            ' The status strips, menu strip and Label7 are hidden so that they are left out of the
            ' printed image. Each is made visible again after Print returns.
            StatusStrip1.Visible = False
            StatusStrip2.Visible = False
            StatusStrip3.Visible = False
            MenuStrip1.Visible = False
            Label7.Visible = False
            ' PrintToPrinter sends the output straight to the chosen printer rather than to a
            ' preview.
            PrintForm1.PrintAction = Drawing.Printing.PrintAction.PrintToPrinter
            PrintForm1.Print()
            StatusStrip1.Visible = True
            StatusStrip2.Visible = True
            StatusStrip3.Visible = True
            MenuStrip1.Visible = True
            Label7.Visible = True
            Me.Width = xs
        End If

    End Sub

    ''' <summary>
    ''' Toggles the search window using the SearchFormOpen flag. The first click shows the window
    ''' and sets the flag, and the next click closes it and clears the flag.
    ''' </summary>
    Private Sub ToolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton15.Click

        If SearchFormOpen = False Then
            SearchFormOpen = True
            frmSearch.Show()
        Else SearchFormOpen = False
            frmSearch.Close()
        End If

    End Sub


    ''' <summary>
    ''' Steps back one entry and otherwise mirrors the forward handler step for step. The lower
    ''' bound is 1, so from 2 a click goes to 1, and from 1 it stays at 1.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

        LoadTabList()
        LoadTabListIndex()

        TablistIndex = TablistIndex - 1
        If TablistIndex < 1 Then TablistIndex = 1

        ActiveTab = TabListTab(TablistIndex)
        SaveTabListIndex()
        SaveActiveTab()

        Clicker()

    End Sub

    ''' <summary>
    ''' The support page opens in the default browser only when IsOnline is true. Otherwise a
    ''' message box is shown and nothing is started.
    ''' </summary>
    Private Sub ToolStripButton18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton18.Click

        If IsOnline = True Then
            System.Diagnostics.Process.Start("http://www.vendor.example/Support")
        Else
            MsgBox("Not online: Support not available")
        End If

    End Sub

    ''' <summary>
    ''' The version history page follows the same IsOnline rule, with its own message when the
    ''' program is offline.
    ''' </summary>
    Private Sub ToolStripButton19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton19.Click

        If IsOnline = True Then
            System.Diagnostics.Process.Start("https://www.vendor.example/10-Software/01-Cyvibex-Pro/VersionHistory/")
        Else
            MsgBox("Not online: Internet not available")
        End If

    End Sub

    ''' <summary>
    ''' The update page is opened only when IsOnline is true; otherwise a message box is shown
    ''' instead.
    ''' </summary>
    Private Sub mnuCheckForUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckForUpdates.Click
        If IsOnline = True Then
            A = VersionNumber.Replace(".", "")
            System.Diagnostics.Process.Start("http://www.vendor.example/RedirectV12CheckForUpdates2.html")
        Else
            MsgBox("Not online: Check for Updates is not available")
        End If
    End Sub

    ''' <summary>
    ''' Any open parameters window is closed first. Only tabs Span1 and Span2 open a new one, and on
    ''' other tabs the click just closes it. The local frmParameters declared below hides the class
    ''' name inside its block, so the dialog is a new instance. It shows the text read from the file.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        frmParameters.Close()

        ' The two tabs build identical dialogs. They differ only in the title text and in the pair
        ' of parameter files that Units chooses between.
        If ActiveTab = "Span1" Then
            Dim frmParameters As New frmParameters
            frmParameters.Text = "Rack Span Parameters"
            frmParameters.FormBorderStyle = FormBorderStyle.FixedToolWindow
            frmParameters.Size = New Size(300, 180)

            ' If Units is neither Imperial nor Metric, TextFilePath keeps whatever value it held
            ' before, and that file is the one read.
            If Units = "Imperial" Then
                TextFilePath = "DataBase/Gensets/ParametersImperial.txt"
            End If
            If Units = "Metric" Then
                TextFilePath = "DataBase/Gensets/ParametersMetric.txt"
            End If

            Dim fileReader As String = TextFilePath
            Dim fileContents As String = ""
            ' When the file is missing, fileContents stays empty and the dialog still opens with
            ' an empty text box.
            If System.IO.File.Exists(fileReader) Then
                Dim objReader As New System.IO.StreamReader(fileReader)
                ' Peek returns -1 at the end of the stream, so every line is read and each one
                ' gets vbNewLine appended. A two-line file holding a and b becomes a, newline, b,
                ' newline, ending with a line break.
                Do While objReader.Peek() <> -1
                    fileContents = fileContents & objReader.ReadLine() & vbNewLine
                Loop
                objReader.Close()
            End If
            frmParameters.TextBox1.Text = fileContents
            ' ShowDialog is modal, so this handler waits here until the parameters window is
            ' closed.
            frmParameters.ShowDialog()

        End If


        ' This block runs after the Span1 block, but ActiveTab cannot hold both names, so at most
        ' one dialog opens per click.
        If ActiveTab = "Span2" Then

            Dim frmParameters As New frmParameters
            frmParameters.Text = "Process Area Span Parameters"
            frmParameters.FormBorderStyle = FormBorderStyle.FixedToolWindow
            frmParameters.Size = New Size(300, 180)

            If Units = "Imperial" Then
                TextFilePath = "DataBase/Gensets/ParametersProcessAreaSpansI.txt"
            End If
            If Units = "Metric" Then
                TextFilePath = "DataBase/Gensets/ParametersProcessAreaSpansM.txt"
            End If

            Dim fileReader As String = TextFilePath
            Dim fileContents As String = ""
            If System.IO.File.Exists(fileReader) Then
                Dim objReader As New System.IO.StreamReader(fileReader)
                Do While objReader.Peek() <> -1
                    fileContents = fileContents & objReader.ReadLine() & vbNewLine
                Loop
                objReader.Close()
            End If
            frmParameters.TextBox1.Text = fileContents
            frmParameters.ShowDialog()

        End If

    End Sub


    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub

    ''' <summary>
    ''' The swage and pipe nipple item takes the sub-sector path with code Fswa, like the fitting,
    ''' valve and welded branch handlers.
    ''' </summary>
    Private Sub SwageAndPipeNipplesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwageAndPipeNipplesToolStripMenuItem.Click
        ActiveSubSector = "Fswa"
        LoadActiveSubSector()
        SaveActiveTab()
        Clicker()
    End Sub

    ''' <summary>
    ''' The nut, span and Fxly menus set ActiveTab directly rather than a sub-sector, so
    ''' LoadActiveSubSector is not called for them.
    ''' </summary>
    Private Sub UNCNutsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UNCNutsToolStripMenuItem.Click
        ActiveTab = "Nuts2"
        SaveActiveTab()
        Clicker()

    End Sub

    Private Sub ISONutsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ISONutsToolStripMenuItem.Click
        ActiveTab = "Nuts1"
        SaveActiveTab()
        Clicker()
    End Sub


    ''' <summary>
    ''' Span1 and Span2 are the only tabs on which LinkLabel1 opens a parameters dialog.
    ''' </summary>
    Private Sub RackSpansToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RackSpansToolStripMenuItem.Click
        ActiveTab = "Span1"
        SaveActiveTab()
        Clicker()
    End Sub

    Private Sub ProcessAreaSpansToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessAreaSpansToolStripMenuItem.Click
        ActiveTab = "Span2"
        SaveActiveTab()
        Clicker()
    End Sub

    ''' <summary>
    ''' Fxly2 and Fxly1 both start with Fxly, so on these tabs buttons 3 and 4 can open the input
    ''' form for ambient or design temperature.
    ''' </summary>
    Private Sub PipeLoopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PipeLoopToolStripMenuItem.Click
        ActiveTab = "Fxly2"
        SaveActiveTab()
        Clicker()
    End Sub


    Private Sub DistanceToFirstGuideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DistanceToFirstGuideToolStripMenuItem.Click
        ActiveTab = "Fxly1"
        SaveActiveTab()
        Clicker()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

    Private Sub WebBrowser1_DocumentCompleted_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub

    Private Sub StatusStrip_Btn3_Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusStrip_Btn3_Label.Click

    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click

    End Sub

    Private Sub ToolStripStatusLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel3.Click

    End Sub

    Private Sub StatusStrip_Tab_Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusStrip_Tab_Label.Click

    End Sub

    Private Sub ToolStripStatusLabel11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub StatusStrip_Btn7_Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
