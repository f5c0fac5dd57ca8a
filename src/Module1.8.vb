Partial Module Module1

    ''' <summary>
    ''' Sets the toolbar for the current ActiveTab and the record position TabbCount out of TabbQty.
    ''' </summary>
    Public Sub SortNavigationButtons()
        Try

            ' Show these every time, because a previous Gpas2 or Gpas4 tab may have left them
            ' hidden.
            frmCyvibex.ToolStripButton9.Visible = True
            frmCyvibex.ToolStripButton15.Visible = True
            frmCyvibex.ToolStripButton17.Visible = True
            frmCyvibex.ToolStripButton18.Visible = True
            frmCyvibex.ToolStripButton19.Visible = True

            ' Default of 220 unless a prefix below matches. Names shorter than a prefix match
            ' nothing and keep 220.
            frmCyvibex.Combo1.Width = 220
            frmCyvibex.Combo1.Image = Combo1_Blank_220_BMP

            If Mid(ActiveTab, 1, 4) = "Gflt" Then
                frmCyvibex.Combo1.Width = 400
                frmCyvibex.Combo1.Image = Combo1_Blank_420_BMP

            End If
            If Mid(ActiveTab, 1, 4) = "Gspr" Then
                frmCyvibex.Combo1.Width = 400
                frmCyvibex.Combo1.Image = Combo1_Blank_420_BMP

            End If
            If Mid(ActiveTab, 1, 4) = "Gpas" Or Mid(ActiveTab, 1, 4) = "Ftsw" Or Mid(ActiveTab, 1, 4) = "Ftsc" Then
                frmCyvibex.Combo1.Width = 275
                frmCyvibex.Combo1.Image = Combo1_Blank_275_BMP
            End If
            If Mid(ActiveTab, 1, 4) = "Blnu" Then
                frmCyvibex.Combo1.Width = 275
                frmCyvibex.Combo1.Image = Combo1_Blank_275_BMP
            End If
            If Mid(ActiveTab, 1, 4) = "Vlbw" Then
                frmCyvibex.Combo1.Width = 275
                frmCyvibex.Combo1.Image = Combo1_Blank_275_BMP
            End If
            If Mid(ActiveTab, 1, 4) = "Flbx" Then
                frmCyvibex.Combo1.Width = 275
                frmCyvibex.Combo1.Image = Combo1_Blank_275_BMP
            End If
            If Mid(ActiveTab, 1, 3) = "Srr" Then
                frmCyvibex.Combo1.Width = 270
                frmCyvibex.Combo1.Image = Combo1_Blank_270_BMP
            End If

            ' Exact names, not prefixes, so other Gpas tabs keep these buttons but still get the
            ' 275 width.
            If ActiveTab = "Gpas2" Or ActiveTab = "Gpas4" Then
                frmCyvibex.ToolStripButton9.Visible = False
                frmCyvibex.ToolStripButton15.Visible = False
                frmCyvibex.ToolStripButton17.Visible = False
                frmCyvibex.ToolStripButton18.Visible = False
                frmCyvibex.ToolStripButton19.Visible = False
            End If

            ' Must follow the width choice; for example, 400 gives a label of 527.
            frmCyvibex.StatusStrip_Tab_Label.Width = frmCyvibex.Combo1.Width + 127

            ' The "_b" images mark the end reached. With a single record, both pairs switch to
            ' "_b".
            If TabbCount = 1 Then
                frmCyvibex.ToolStripButton1.Image = First_b_BMP
                frmCyvibex.ToolStripButton2.Image = Back_b_BMP
            Else
                frmCyvibex.ToolStripButton1.Image = First_a_BMP
                frmCyvibex.ToolStripButton2.Image = Back_a_BMP
            End If
            If TabbCount = TabbQty Then
                frmCyvibex.ToolStripButton3.Image = Forward_b_BMP
                frmCyvibex.ToolStripButton4.Image = Last_b_BMP
            Else
                frmCyvibex.ToolStripButton3.Image = Forward_a_BMP
                frmCyvibex.ToolStripButton4.Image = Last_a_BMP
            End If

            ' With one record, navigation is hidden altogether.
            If TabbQty = 1 Then
                frmCyvibex.ToolStripButton1.Visible = False
                frmCyvibex.ToolStripButton2.Visible = False
                frmCyvibex.ToolStripButton3.Visible = False
                frmCyvibex.ToolStripButton4.Visible = False
                frmCyvibex.Combo1.Visible = False
                frmCyvibex.StatusStrip_Tab_Label.Visible = False
            Else
                frmCyvibex.ToolStripButton1.Visible = True
                frmCyvibex.ToolStripButton2.Visible = True
                frmCyvibex.ToolStripButton3.Visible = True
                frmCyvibex.ToolStripButton4.Visible = True
                frmCyvibex.Combo1.Visible = True
            End If

        Catch ex As Exception
            ' ActiveSub holds the tab name when ErrorCatch is called.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
