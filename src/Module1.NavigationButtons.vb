' Adjusts the tab-navigation controls on frmPipedata to suit the current tab, using the shared
' ActiveTab, TabbCount and TabbQty values. It first shows the five toolbar buttons again and
' resets the combo to its default width. It then picks a combo width and background image from the
' leading characters of ActiveTab. Next it sets the first, back, forward and last images from
' TabbCount's position within TabbQty, and hides the navigation controls when there is only one
' tab. Any exception goes to ErrorCatch, with ActiveSub set to the tab name.
Partial Module Module1

    Public Sub SortNavigationButtons()
        Try

            ' These are shown on every call so that a tab which hid them earlier does not leave
            ' them hidden; only Gpas2 and Gpas4 hide them again below.
            frmPipedata.ToolStripButton9.Visible = True
            frmPipedata.ToolStripButton15.Visible = True
            frmPipedata.ToolStripButton17.Visible = True
            frmPipedata.ToolStripButton18.Visible = True
            frmPipedata.ToolStripButton19.Visible = True

            ' 220 is the default. The prefixes tested below are all distinct, so at most one test
            ' overrides this width.
            frmPipedata.Combo1.Width = 220
            frmPipedata.Combo1.Image = Combo1_Blank_220_BMP

            ' Mid(ActiveTab, 1, 4) takes the first four characters, so "Gflt3" gives "Gflt" and a
            ' width of 400.
            If Mid(ActiveTab, 1, 4) = "Gflt" Then
                frmPipedata.Combo1.Width = 400
                frmPipedata.Combo1.Image = Combo1_Blank_420_BMP

            End If
            If Mid(ActiveTab, 1, 4) = "Gspr" Then
                frmPipedata.Combo1.Width = 400
                frmPipedata.Combo1.Image = Combo1_Blank_420_BMP

            End If
            If Mid(ActiveTab, 1, 4) = "Gpas" Or Mid(ActiveTab, 1, 4) = "Ftsw" Or Mid(ActiveTab, 1, 4) = "Ftsc" Then
                frmPipedata.Combo1.Width = 275
                frmPipedata.Combo1.Image = Combo1_Blank_275_BMP
            End If
            If Mid(ActiveTab, 1, 4) = "Blnu" Then
                frmPipedata.Combo1.Width = 275
                frmPipedata.Combo1.Image = Combo1_Blank_275_BMP
            End If
            If Mid(ActiveTab, 1, 4) = "Vlbw" Then
                frmPipedata.Combo1.Width = 275
                frmPipedata.Combo1.Image = Combo1_Blank_275_BMP
            End If
            If Mid(ActiveTab, 1, 4) = "Flbx" Then
                frmPipedata.Combo1.Width = 275
                frmPipedata.Combo1.Image = Combo1_Blank_275_BMP
            End If
            ' Only three characters are compared here, so any tab name starting "Srr" gets 270.
            If Mid(ActiveTab, 1, 3) = "Srr" Then
                frmPipedata.Combo1.Width = 270
                frmPipedata.Combo1.Image = Combo1_Blank_270_BMP
            End If

            ' These are exact names, not prefixes. "Gpas2" already got width 275 above, while
            ' "Gpas1" keeps its buttons.
            If ActiveTab = "Gpas2" Or ActiveTab = "Gpas4" Then
                frmPipedata.ToolStripButton9.Visible = False
                frmPipedata.ToolStripButton15.Visible = False
                frmPipedata.ToolStripButton17.Visible = False
                frmPipedata.ToolStripButton18.Visible = False
                frmPipedata.ToolStripButton19.Visible = False
            End If

            ' The label stays 127 wider than the combo, so 400 gives 527. This must come after all
            ' the width choices.
            frmPipedata.StatusStrip_Tab_Label.Width = frmPipedata.Combo1.Width + 127

            ' The _b images are used when TabbCount is at an end (1 or TabbQty), and the _a images
            ' are used elsewhere.
            If TabbCount = 1 Then
                frmPipedata.ToolStripButton1.Image = First_b_BMP
                frmPipedata.ToolStripButton2.Image = Back_b_BMP
            Else
                frmPipedata.ToolStripButton1.Image = First_a_BMP
                frmPipedata.ToolStripButton2.Image = Back_a_BMP
            End If
            If TabbCount = TabbQty Then
                frmPipedata.ToolStripButton3.Image = Forward_b_BMP
                frmPipedata.ToolStripButton4.Image = Last_b_BMP
            Else
                frmPipedata.ToolStripButton3.Image = Forward_a_BMP
                frmPipedata.ToolStripButton4.Image = Last_a_BMP
            End If

            ' A single tab hides every navigation control and the label. A later call with more
            ' tabs shows them again.
            If TabbQty = 1 Then
                frmPipedata.ToolStripButton1.Visible = False
                frmPipedata.ToolStripButton2.Visible = False
                frmPipedata.ToolStripButton3.Visible = False
                frmPipedata.ToolStripButton4.Visible = False
                frmPipedata.Combo1.Visible = False
                frmPipedata.StatusStrip_Tab_Label.Visible = False
            Else
                frmPipedata.ToolStripButton1.Visible = True
                frmPipedata.ToolStripButton2.Visible = True
                frmPipedata.ToolStripButton3.Visible = True
                frmPipedata.ToolStripButton4.Visible = True
                frmPipedata.Combo1.Visible = True
                frmPipedata.StatusStrip_Tab_Label.Visible = True
            End If

            ' Mono does not lay a strip out again when an item's width or visibility changes.
            frmPipedata.StatusStrip2.PerformLayout() : frmPipedata.StatusStrip3.PerformLayout()

        Catch ex As Exception
            ' ActiveSub is given the tab name, not the method name, before ErrorCatch runs.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
