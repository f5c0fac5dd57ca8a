' Brings the fourth button's drop-down choices on frmPipedata into line with the program's current
' pipe data. PaintBtn4 first sizes six status-strip labels to the widths of buttons Btn1 to Btn6,
' then shows each of the 44 sub-items Btn4_1 to Btn4_44 that has text. It then reads Btn4's
' ToolTipText to tell which setting the button is offering, and ticks the sub-item whose position
' matches the stored value for that setting. Any exception goes to ErrorCatch after ActiveSub is
' set from ActiveTab.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks
Partial Module Module1
    ''' <summary>
    ''' Takes no arguments and returns nothing. All input comes from frmPipedata's controls and from
    ''' shared values such as ASMEClass2, FullorEmpty, Face, InsThk2Index, Sch, SmallSize and
    ''' LowerLimit, and all output is written back onto the form's controls. It only ever sets
    ''' Visible and Checked to True, so a sub-item hidden or ticked before the call keeps that state
    ''' unless this call turns it on. A single tick therefore depends on the other items having been
    ''' cleared before the call.
    ''' </summary>
    Public Sub PaintBtn4()
        ' The whole body runs inside one Try, so a failure part way through keeps the changes
        ' already made and skips the rest. For example, the widths may already be set when the
        ' ticks are skipped.
        Try
            ' Each status-strip label takes the width of the button with the same number, so
            ' labels 1 to 6 match their buttons. This runs on every call, so a later change in a
            ' button's width is copied over the next time PaintBtn4 runs.
            frmPipedata.StatusStrip_Btn1_Label.Width = frmPipedata.Btn1.Width
            frmPipedata.StatusStrip_Btn2_Label.Width = frmPipedata.Btn2.Width
            frmPipedata.StatusStrip_Btn3_Label.Width = frmPipedata.Btn3.Width
            frmPipedata.StatusStrip_Btn4_Label.Width = frmPipedata.Btn4.Width
            frmPipedata.StatusStrip_Btn5_Label.Width = frmPipedata.Btn5.Width
            frmPipedata.StatusStrip_Btn6_Label.Width = frmPipedata.Btn6.Width

            ' A sub-item is shown when its Text is not empty. An empty Text leaves Visible as it
            ' was rather than setting it to False, so these 44 lines can reveal items but never
            ' hide them.
            If frmPipedata.Btn4_1.Text <> "" Then frmPipedata.Btn4_1.Visible = True
            If frmPipedata.Btn4_2.Text <> "" Then frmPipedata.Btn4_2.Visible = True
            If frmPipedata.Btn4_3.Text <> "" Then frmPipedata.Btn4_3.Visible = True
            If frmPipedata.Btn4_4.Text <> "" Then frmPipedata.Btn4_4.Visible = True
            If frmPipedata.Btn4_5.Text <> "" Then frmPipedata.Btn4_5.Visible = True
            If frmPipedata.Btn4_6.Text <> "" Then frmPipedata.Btn4_6.Visible = True
            If frmPipedata.Btn4_7.Text <> "" Then frmPipedata.Btn4_7.Visible = True
            If frmPipedata.Btn4_8.Text <> "" Then frmPipedata.Btn4_8.Visible = True
            If frmPipedata.Btn4_9.Text <> "" Then frmPipedata.Btn4_9.Visible = True
            If frmPipedata.Btn4_10.Text <> "" Then frmPipedata.Btn4_10.Visible = True
            If frmPipedata.Btn4_11.Text <> "" Then frmPipedata.Btn4_11.Visible = True
            If frmPipedata.Btn4_12.Text <> "" Then frmPipedata.Btn4_12.Visible = True
            If frmPipedata.Btn4_13.Text <> "" Then frmPipedata.Btn4_13.Visible = True
            If frmPipedata.Btn4_14.Text <> "" Then frmPipedata.Btn4_14.Visible = True
            If frmPipedata.Btn4_15.Text <> "" Then frmPipedata.Btn4_15.Visible = True
            If frmPipedata.Btn4_16.Text <> "" Then frmPipedata.Btn4_16.Visible = True
            If frmPipedata.Btn4_17.Text <> "" Then frmPipedata.Btn4_17.Visible = True
            If frmPipedata.Btn4_18.Text <> "" Then frmPipedata.Btn4_18.Visible = True
            If frmPipedata.Btn4_19.Text <> "" Then frmPipedata.Btn4_19.Visible = True
            If frmPipedata.Btn4_20.Text <> "" Then frmPipedata.Btn4_20.Visible = True
            If frmPipedata.Btn4_21.Text <> "" Then frmPipedata.Btn4_21.Visible = True
            If frmPipedata.Btn4_22.Text <> "" Then frmPipedata.Btn4_22.Visible = True
            If frmPipedata.Btn4_23.Text <> "" Then frmPipedata.Btn4_23.Visible = True
            If frmPipedata.Btn4_24.Text <> "" Then frmPipedata.Btn4_24.Visible = True
            If frmPipedata.Btn4_25.Text <> "" Then frmPipedata.Btn4_25.Visible = True
            If frmPipedata.Btn4_26.Text <> "" Then frmPipedata.Btn4_26.Visible = True
            If frmPipedata.Btn4_27.Text <> "" Then frmPipedata.Btn4_27.Visible = True
            If frmPipedata.Btn4_28.Text <> "" Then frmPipedata.Btn4_28.Visible = True
            If frmPipedata.Btn4_29.Text <> "" Then frmPipedata.Btn4_29.Visible = True
            If frmPipedata.Btn4_30.Text <> "" Then frmPipedata.Btn4_30.Visible = True
            If frmPipedata.Btn4_31.Text <> "" Then frmPipedata.Btn4_31.Visible = True
            If frmPipedata.Btn4_32.Text <> "" Then frmPipedata.Btn4_32.Visible = True
            If frmPipedata.Btn4_33.Text <> "" Then frmPipedata.Btn4_33.Visible = True
            If frmPipedata.Btn4_34.Text <> "" Then frmPipedata.Btn4_34.Visible = True
            If frmPipedata.Btn4_35.Text <> "" Then frmPipedata.Btn4_35.Visible = True
            If frmPipedata.Btn4_36.Text <> "" Then frmPipedata.Btn4_36.Visible = True
            If frmPipedata.Btn4_37.Text <> "" Then frmPipedata.Btn4_37.Visible = True
            If frmPipedata.Btn4_38.Text <> "" Then frmPipedata.Btn4_38.Visible = True
            If frmPipedata.Btn4_39.Text <> "" Then frmPipedata.Btn4_39.Visible = True
            If frmPipedata.Btn4_40.Text <> "" Then frmPipedata.Btn4_40.Visible = True
            If frmPipedata.Btn4_41.Text <> "" Then frmPipedata.Btn4_41.Visible = True
            If frmPipedata.Btn4_42.Text <> "" Then frmPipedata.Btn4_42.Visible = True
            If frmPipedata.Btn4_43.Text <> "" Then frmPipedata.Btn4_43.Visible = True
            If frmPipedata.Btn4_44.Text <> "" Then frmPipedata.Btn4_44.Visible = True

            '//////////////////////////////////////////////////////////////////////////////////
            'PIPE 2
            '//////////////////////////////////////////////////////////////////////////////////
            If frmPipedata.Btn4.ToolTipText = "Pipe 2 ASME Class" Then 'Start button 4 pipe 2
                ' This block runs only when Btn4's tooltip reads exactly "Pipe 2 ASME Class"; the
                ' tooltip string acts as the key that picks which block below applies. The seven
                ' class strings all differ, so at most one item is ticked. For example, ASMEClass2
                ' = "600#" ticks Btn4_4, while a value outside the seven, or one written
                ' differently such as "600", ticks none.
                If ASMEClass2 = "150#" Then frmPipedata.Btn4_1.Checked = True 'ASME Class
                If ASMEClass2 = "300#" Then frmPipedata.Btn4_2.Checked = True 'ASME Class
                If ASMEClass2 = "400#" Then frmPipedata.Btn4_3.Checked = True 'ASME Class
                If ASMEClass2 = "600#" Then frmPipedata.Btn4_4.Checked = True 'ASME Class
                If ASMEClass2 = "900#" Then frmPipedata.Btn4_5.Checked = True 'ASME Class
                If ASMEClass2 = "1500#" Then frmPipedata.Btn4_6.Checked = True 'ASME Class
                If ASMEClass2 = "2500#" Then frmPipedata.Btn4_7.Checked = True 'ASME Class

            End If 'Start button 4 pipe 2

            ' Uses the same pattern for the full or empty setting: "Full" ticks the first item,
            ' "Empty" ticks the second, and any other FullorEmpty value ticks nothing. The blocks
            ' are separate If statements, not ElseIf, but only one can match because ToolTipText
            ' holds a single string.
            If frmPipedata.Btn4.ToolTipText = "Full or Empty" Then 'Start button 4
                If FullorEmpty = "Full" Then frmPipedata.Btn4_1.Checked = True
                If FullorEmpty = "Empty" Then frmPipedata.Btn4_2.Checked = True
            End If 'Start button 4

            ' Face follows the same two-way mapping: "RF" goes to Btn4_1 and "RTJ" goes to Btn4_2.
            ' Any other Face value leaves both items as they were.
            If frmPipedata.Btn4.ToolTipText = "Face Type" Then 'Start button 4
                If Face = "RF" Then frmPipedata.Btn4_1.Checked = True
                If Face = "RTJ" Then frmPipedata.Btn4_2.Checked = True
            End If 'Start button 4

            ' The insulation index is used directly as the item position, so values 1 to 9 tick
            ' Btn4_1 to Btn4_9. For example, InsThk2Index = 3 ticks Btn4_3, while 0 or any value
            ' above 9 ticks nothing.
            If frmPipedata.Btn4.ToolTipText = "Pipe 2 Insulation Thickness" Then 'Start button 4 pipe 2
                If InsThk2Index = 1 Then frmPipedata.Btn4_1.Checked = True
                If InsThk2Index = 2 Then frmPipedata.Btn4_2.Checked = True
                If InsThk2Index = 3 Then frmPipedata.Btn4_3.Checked = True
                If InsThk2Index = 4 Then frmPipedata.Btn4_4.Checked = True
                If InsThk2Index = 5 Then frmPipedata.Btn4_5.Checked = True
                If InsThk2Index = 6 Then frmPipedata.Btn4_6.Checked = True
                If InsThk2Index = 7 Then frmPipedata.Btn4_7.Checked = True
                If InsThk2Index = 8 Then frmPipedata.Btn4_8.Checked = True
                If InsThk2Index = 9 Then frmPipedata.Btn4_9.Checked = True
            End If 'Start button 4 Pipe 2

            ' Schedule strings map to 18 positions in the order listed here, which puts each
            ' lettered variant next to its numeric neighbour. For example, "40s", "STD" and "40"
            ' sit at positions 7, 8 and 9. Matching is on the whole string, so "40" and "40s" pick
            ' different items.
            If frmPipedata.Btn4.ToolTipText = "Schedule" Then    'Start button 4
                If Sch = "5s" Then frmPipedata.Btn4_1.Checked = True 'SCHEDULE
                If Sch = "5" Then frmPipedata.Btn4_2.Checked = True 'SCHEDULE
                If Sch = "10s" Then frmPipedata.Btn4_3.Checked = True 'SCHEDULE
                If Sch = "10" Then frmPipedata.Btn4_4.Checked = True 'SCHEDULE
                If Sch = "20" Then frmPipedata.Btn4_5.Checked = True 'SCHEDULE
                If Sch = "30" Then frmPipedata.Btn4_6.Checked = True 'SCHEDULE
                If Sch = "40s" Then frmPipedata.Btn4_7.Checked = True 'SCHEDULE
                If Sch = "STD" Then frmPipedata.Btn4_8.Checked = True 'SCHEDULE
                If Sch = "40" Then frmPipedata.Btn4_9.Checked = True 'SCHEDULE
                If Sch = "60" Then frmPipedata.Btn4_10.Checked = True 'SCHEDULE
                If Sch = "80s" Then frmPipedata.Btn4_11.Checked = True 'SCHEDULE
                If Sch = "XS" Then frmPipedata.Btn4_12.Checked = True 'SCHEDULE
                If Sch = "80" Then frmPipedata.Btn4_13.Checked = True 'SCHEDULE
                If Sch = "100" Then frmPipedata.Btn4_14.Checked = True 'SCHEDULE
                If Sch = "120" Then frmPipedata.Btn4_15.Checked = True 'SCHEDULE
                If Sch = "140" Then frmPipedata.Btn4_16.Checked = True 'SCHEDULE
                If Sch = "160" Then frmPipedata.Btn4_17.Checked = True 'SCHEDULE
                If Sch = "XXS" Then frmPipedata.Btn4_18.Checked = True 'SCHEDULE
            End If 'Start button 4
            If frmPipedata.Btn4.ToolTipText = "Pipe 2 Size" Then    'Start button 4
                ' The size item is found by its offset from LowerLimit, plus one to make the
                ' position start at 1. With LowerLimit = 3 and SmallSize = 7, the position is 7 -
                ' 3 + 1 = 5, which ticks Btn4_5. A SmallSize below LowerLimit gives a position of
                ' zero or less, and a position above 44 has no item, so either case ticks nothing.
                If SmallSize - LowerLimit + 1 = 1 Then frmPipedata.Btn4_1.Checked = True
                If SmallSize - LowerLimit + 1 = 2 Then frmPipedata.Btn4_2.Checked = True
                If SmallSize - LowerLimit + 1 = 3 Then frmPipedata.Btn4_3.Checked = True
                If SmallSize - LowerLimit + 1 = 4 Then frmPipedata.Btn4_4.Checked = True
                If SmallSize - LowerLimit + 1 = 5 Then frmPipedata.Btn4_5.Checked = True
                If SmallSize - LowerLimit + 1 = 6 Then frmPipedata.Btn4_6.Checked = True
                If SmallSize - LowerLimit + 1 = 7 Then frmPipedata.Btn4_7.Checked = True
                If SmallSize - LowerLimit + 1 = 8 Then frmPipedata.Btn4_8.Checked = True
                If SmallSize - LowerLimit + 1 = 9 Then frmPipedata.Btn4_9.Checked = True
                If SmallSize - LowerLimit + 1 = 10 Then frmPipedata.Btn4_10.Checked = True
                If SmallSize - LowerLimit + 1 = 11 Then frmPipedata.Btn4_11.Checked = True
                If SmallSize - LowerLimit + 1 = 12 Then frmPipedata.Btn4_12.Checked = True
                If SmallSize - LowerLimit + 1 = 13 Then frmPipedata.Btn4_13.Checked = True
                If SmallSize - LowerLimit + 1 = 14 Then frmPipedata.Btn4_14.Checked = True
                If SmallSize - LowerLimit + 1 = 15 Then frmPipedata.Btn4_15.Checked = True
                If SmallSize - LowerLimit + 1 = 16 Then frmPipedata.Btn4_16.Checked = True
                If SmallSize - LowerLimit + 1 = 17 Then frmPipedata.Btn4_17.Checked = True
                If SmallSize - LowerLimit + 1 = 18 Then frmPipedata.Btn4_18.Checked = True
                If SmallSize - LowerLimit + 1 = 19 Then frmPipedata.Btn4_19.Checked = True
                If SmallSize - LowerLimit + 1 = 20 Then frmPipedata.Btn4_20.Checked = True
                If SmallSize - LowerLimit + 1 = 21 Then frmPipedata.Btn4_21.Checked = True
                If SmallSize - LowerLimit + 1 = 22 Then frmPipedata.Btn4_22.Checked = True
                If SmallSize - LowerLimit + 1 = 23 Then frmPipedata.Btn4_23.Checked = True
                If SmallSize - LowerLimit + 1 = 24 Then frmPipedata.Btn4_24.Checked = True
                If SmallSize - LowerLimit + 1 = 25 Then frmPipedata.Btn4_25.Checked = True
                If SmallSize - LowerLimit + 1 = 26 Then frmPipedata.Btn4_26.Checked = True
                If SmallSize - LowerLimit + 1 = 27 Then frmPipedata.Btn4_27.Checked = True
                If SmallSize - LowerLimit + 1 = 28 Then frmPipedata.Btn4_28.Checked = True
                If SmallSize - LowerLimit + 1 = 29 Then frmPipedata.Btn4_29.Checked = True
                If SmallSize - LowerLimit + 1 = 30 Then frmPipedata.Btn4_30.Checked = True
                If SmallSize - LowerLimit + 1 = 31 Then frmPipedata.Btn4_31.Checked = True
                If SmallSize - LowerLimit + 1 = 32 Then frmPipedata.Btn4_32.Checked = True
                If SmallSize - LowerLimit + 1 = 33 Then frmPipedata.Btn4_33.Checked = True
                If SmallSize - LowerLimit + 1 = 34 Then frmPipedata.Btn4_34.Checked = True
                If SmallSize - LowerLimit + 1 = 35 Then frmPipedata.Btn4_35.Checked = True
                If SmallSize - LowerLimit + 1 = 36 Then frmPipedata.Btn4_36.Checked = True
                If SmallSize - LowerLimit + 1 = 37 Then frmPipedata.Btn4_37.Checked = True
                If SmallSize - LowerLimit + 1 = 38 Then frmPipedata.Btn4_38.Checked = True
                If SmallSize - LowerLimit + 1 = 39 Then frmPipedata.Btn4_39.Checked = True
                If SmallSize - LowerLimit + 1 = 40 Then frmPipedata.Btn4_40.Checked = True
                If SmallSize - LowerLimit + 1 = 41 Then frmPipedata.Btn4_41.Checked = True
                If SmallSize - LowerLimit + 1 = 42 Then frmPipedata.Btn4_42.Checked = True
                If SmallSize - LowerLimit + 1 = 43 Then frmPipedata.Btn4_43.Checked = True
                If SmallSize - LowerLimit + 1 = 44 Then frmPipedata.Btn4_44.Checked = True
            End If 'Start button 4

        Catch ex As Exception
            ' ActiveSub takes ActiveTab's value just before ErrorCatch is called, so ErrorCatch
            ' runs with ActiveSub holding that value. The exception is not rethrown here, so the
            ' caller carries on as if PaintBtn4 had returned normally, unless ErrorCatch itself
            ' throws.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
