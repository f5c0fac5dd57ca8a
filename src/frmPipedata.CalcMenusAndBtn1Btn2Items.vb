' Routes clicks from the form's menus, toolbar buttons and drop-down items into a few shared
' fields and helper calls. Calculator menu items store a four-letter code in ActiveSubSector and
' then call LoadActiveSubSector, SaveActiveTab and Clicker, in that order. Toolbar arrows move
' through the tabs by keeping TabbCount within 1 to TabbQty and reading TabArray, while Combo1
' items pass their caption to Combo1_Selected through the field A. Numbered Btn1 and Btn2 items
' pass their number through ItemSelected, and plain-mode clicks on Btn2 to Btn5 store a field name
' in ActiveData, sometimes reopening frmDataInput_Fxly so the user can edit it.
Imports VB = Microsoft.VisualBasic


Partial Public Class frmPipedata
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Picks the data field for Btn3 from its tooltip, but only when the button has no drop-down
    ''' arrow, that is, when it acts as a plain button rather than as a list of items. The two
    ''' blocks are separate Ifs, and the tooltip can match only one string, so at most one of them
    ''' acts on a given click.
    ''' </summary>
    Private Sub Btn3_Click(sender As Object, e As EventArgs)
        ' Both operands of And are always evaluated; here both are plain property reads, so
        ' nothing depends on that. The "Fxly" prefix limits this branch to tabs of that
        ' sub-sector.
        If ActiveTab.StartsWith("Fxly") And Btn3.ShowDropDownArrow = False Then
            If Btn3.ToolTipText = "Ambient Temperature" Then
                ActiveData = "Ambient Temperature"
                ' Closing before showing means the input form opens as a new default instance that
                ' reads the ActiveData just set, instead of an already open copy keeping its old
                ' field.
                frmDataInput_Fxly.Close()
                frmDataInput_Fxly.Show()
            End If

        End If

        ' This block does not test ActiveTab, so "Design Pressure" is chosen on any tab whose Btn3
        ' carries that tooltip, and the input form is not reopened here.
        If Btn3.ShowDropDownArrow = False Then
            If Btn3.ToolTipText = "Design Pressure" Then
                ActiveData = "Design Pressure"

            End If

        End If

    End Sub

    ''' <summary>
    ''' Btn4 serves as Ambient Temperature or Design Temperature depending on the tab and its
    ''' tooltip.
    ''' </summary>
    Private Sub Btn4_Click(sender As Object, e As EventArgs)
        ' The input form is closed on every click, before any test, so a Btn4 click always
        ' dismisses it. Only the Ambient Temperature branch on an Fxly tab opens it again.
        frmDataInput_Fxly.Close()
        If ActiveTab.StartsWith("Fxly") And Btn4.ShowDropDownArrow = False Then
            If Btn4.ToolTipText = "Ambient Temperature" Then
                ActiveData = "Ambient Temperature"
                frmDataInput_Fxly.Show()
            End If

        End If
        ' On Fxly tabs a "Design Temperature" tooltip updates ActiveData but leaves the input form
        ' closed.
        If ActiveTab.StartsWith("Fxly") And Btn4.ShowDropDownArrow = False Then
            If Btn4.ToolTipText = "Design Temperature" Then
                ActiveData = "Design Temperature"

            End If

        End If
        'pwal uses btn4 for Design temperature (as view5 comp)
        If ActiveTab.StartsWith("Pwal") And Btn4.ShowDropDownArrow = False Then
            ' Same assignment as the Fxly case above, kept separate because the guard checks the
            ' "Pwal" prefix.
            If Btn4.ToolTipText = "Design Temperature" Then
                ActiveData = "Design Temperature"

            End If

        End If


    End Sub

    ''' <summary>
    ''' Btn5 maps four possible tooltips to ActiveData keys. Three of them close and reopen the Fxly
    ''' input form; Corrosion Allowance only records the key.
    ''' </summary>
    Private Sub Btn5_Click(sender As Object, e As EventArgs)
        If Btn5.ShowDropDownArrow = False Then
            If Btn5.ToolTipText = "Distance Between Anchors" Then
                ' The stored key drops the spaces from the tooltip text
                ' ("DistanceBetweenAnchors"), while other branches keep them, so any code that
                ' compares ActiveData must use exactly this spelling.
                ActiveData = "DistanceBetweenAnchors"
                frmDataInput_Fxly.Close()
                frmDataInput_Fxly.Show()
            End If

        End If
        If Btn5.ShowDropDownArrow = False Then
            If Btn5.ToolTipText = "Distance To Anchor" Then
                ' Same pattern as above: tooltip "Distance To Anchor" becomes the key
                ' "DistanceToAnchor", and the form is recreated so it opens on this field.
                ActiveData = "DistanceToAnchor"
                frmDataInput_Fxly.Close()
                frmDataInput_Fxly.Show()
            End If

        End If
        If Btn5.ShowDropDownArrow = False Then
            If Btn5.ToolTipText = "Corrosion Allowance" Then
                ' No form is opened for this field here; only ActiveData changes.
                ActiveData = "Corrosion Allowance"


            End If

        End If
        If Btn5.ShowDropDownArrow = False Then
            If Btn5.ToolTipText = "Design Temperature" Then
                ' The key keeps its spaces, matching the Design Temperature keys set by Btn2 and
                ' Btn4.
                ActiveData = "Design Temperature"
                frmDataInput_Fxly.Close()
                frmDataInput_Fxly.Show()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Switches the form to the "Comp" sub-sector. The code is assigned first so that
    ''' LoadActiveSubSector works on it; the tab is saved next, and Clicker runs last on the stored
    ''' state.
    ''' </summary>
    Private Sub mnuASMEComposite_Click(sender As Object, e As EventArgs) Handles mnuASMEComposite.Click
        ActiveSubSector = "Comp"
        LoadActiveSubSector()
        SaveActiveTab()
        Clicker()

    End Sub


    Private Sub mnuSafeSpans_Click(sender As Object, e As EventArgs) Handles mnuSafeSpans.Click

    End Sub

    Private Sub mnuPipeFlexibility_Click(sender As Object, e As EventArgs) Handles mnuPipeFlexibility.Click

    End Sub

    ''' <summary>
    ''' Closing first makes Show open a fresh configuration form even if one is already open.
    ''' </summary>
    Private Sub ToolStripDropDownButton4_Click(sender As Object, e As EventArgs)
        frmConfigs.Close()
        frmConfigs.Show()
    End Sub

    ''' <summary>
    ''' Same three-step switch as the other calculator menus, using the sub-sector code "Pwal".
    ''' </summary>
    Private Sub mnuWallThicknesCalculator_Click(sender As Object, e As EventArgs) Handles mnuWallThicknesCalculator.Click
        ActiveSubSector = "Pwal"
        LoadActiveSubSector()
        SaveActiveTab()
        Clicker()
    End Sub

    ''' <summary>
    ''' Same three-step switch, using the code "Ptem".
    ''' </summary>
    Private Sub mnuFlangeSafePressure_Click(sender As Object, e As EventArgs) Handles mnuFlangeSafePressure.Click
        ActiveSubSector = "Ptem"
        LoadActiveSubSector()
        SaveActiveTab()
        Clicker()
    End Sub

    ''' <summary>
    ''' Same three-step switch, using the code "Psiz".
    ''' </summary>
    Private Sub mnuPipeSize_Click(sender As Object, e As EventArgs) Handles mnuPipeSize.Click
        ActiveSubSector = "Psiz"
        LoadActiveSubSector()
        SaveActiveTab()
        Clicker()
    End Sub

    Private Sub SteelSectionsToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Every MouseEnter handler for Btn1 to Btn7 makes the same call, so hovering over any of these
    ''' buttons resets all of them through AllBtnsWhite.
    ''' </summary>
    Private Sub Btn2_MouseEnter(sender As Object, e As EventArgs)
        AllBtnsWhite()

    End Sub

    Private Sub Btn1_MouseEnter(sender As Object, e As EventArgs)
        AllBtnsWhite()

    End Sub

    Private Sub Btn3_MouseEnter(sender As Object, e As EventArgs)
        AllBtnsWhite()

    End Sub

    Private Sub Btn4_MouseEnter(sender As Object, e As EventArgs)
        AllBtnsWhite()

    End Sub

    Private Sub Btn5_MouseEnter(sender As Object, e As EventArgs)
        AllBtnsWhite()

    End Sub

    Private Sub Btn6_MouseEnter(sender As Object, e As EventArgs)
        AllBtnsWhite()

    End Sub

    Private Sub Btn7_MouseEnter(sender As Object, e As EventArgs)
        AllBtnsWhite()

    End Sub

    Private Sub USAStructuralSteelSectionsToolStripMenuItem_Click(sender As Object, e As EventArgs)

        ' Same switch sequence as the calculator menus, using the code "Stus", with no unit
        ' notice.
        ActiveSubSector = "Stus"
        LoadActiveSubSector()
        SaveActiveTab()
        Clicker()
    End Sub

    Private Sub EuropeanStructuralSteelSectionsToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ActiveSubSector = "Steu"
        ' MsgBox is modal, so the sub-sector is loaded only after the user dismisses the kg/m
        ' notice.
        MsgBox("Data for European Steel Sections is kg/m system only")
        LoadActiveSubSector()
        SaveActiveTab()
        Clicker()

    End Sub

    Private Sub UKStructuralSteelSectionsToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ActiveSubSector = "Stuk"
        ' Same as the European entry: the notice is shown before "Stuk" is loaded, and loading
        ' waits until it is closed.
        MsgBox("Data for UK Steel Sections is kg/m system only")
        LoadActiveSubSector()
        SaveActiveTab()
        Clicker()
    End Sub

    Private Sub Btn1_Click(sender As Object, e As EventArgs) Handles Btn1.Click


    End Sub

    ''' <summary>
    ''' Each Btn1_n item stores its own number n (1 to 44) in the shared ItemSelected before calling
    ''' Btn1Selected. Btn1Selected takes the choice from that field rather than from a parameter, so
    ''' the value must be set first.
    ''' </summary>
    Private Sub Btn1_1_Click(sender As Object, e As EventArgs) Handles Btn1_1.Click

        ' The number matches the suffix of the item's name; clicking Btn1_7, for example, passes
        ' 7.
        ItemSelected = 1


        Btn1Selected()

    End Sub

    Private Sub Btn1_2_Click(sender As Object, e As EventArgs) Handles Btn1_2.Click
        ItemSelected = 2
        Btn1Selected()
    End Sub

    Private Sub Btn1_2_Paint(sender As Object, e As PaintEventArgs) Handles Btn1_2.Paint

    End Sub

    Private Sub Btn1_3_Click(sender As Object, e As EventArgs) Handles Btn1_3.Click
        ItemSelected = 3
        Btn1Selected()
    End Sub

    Private Sub Btn1_4_Click(sender As Object, e As EventArgs) Handles Btn1_4.Click
        ItemSelected = 4
        Btn1Selected()
    End Sub

    Private Sub Btn1_5_Click(sender As Object, e As EventArgs) Handles Btn1_5.Click
        ItemSelected = 5
        Btn1Selected()
    End Sub

    Private Sub Btn1_6_Click(sender As Object, e As EventArgs) Handles Btn1_6.Click
        ItemSelected = 6
        Btn1Selected()
    End Sub

    Private Sub Btn1_7_Click(sender As Object, e As EventArgs) Handles Btn1_7.Click
        ItemSelected = 7
        Btn1Selected()
    End Sub

    Private Sub Btn1_8_Click(sender As Object, e As EventArgs) Handles Btn1_8.Click
        ItemSelected = 8
        Btn1Selected()
    End Sub

    Private Sub Btn1_9_Click(sender As Object, e As EventArgs) Handles Btn1_9.Click
        ItemSelected = 9
        Btn1Selected()
    End Sub

    Private Sub Btn1_10_Click(sender As Object, e As EventArgs) Handles Btn1_10.Click
        ItemSelected = 10
        Btn1Selected()
    End Sub

    Private Sub Btn1_11_Click(sender As Object, e As EventArgs) Handles Btn1_11.Click
        ItemSelected = 11
        Btn1Selected()
    End Sub

    Private Sub Btn1_12_Click(sender As Object, e As EventArgs) Handles Btn1_12.Click
        ItemSelected = 12
        Btn1Selected()

    End Sub

    Private Sub Btn1_13_Click(sender As Object, e As EventArgs) Handles Btn1_13.Click
        ItemSelected = 13
        Btn1Selected()
    End Sub

    Private Sub Btn1_14_Click(sender As Object, e As EventArgs) Handles Btn1_14.Click
        ItemSelected = 14
        Btn1Selected()
    End Sub

    Private Sub Btn1_15_Click(sender As Object, e As EventArgs) Handles Btn1_15.Click
        ItemSelected = 15
        Btn1Selected()
    End Sub

    Private Sub Btn1_16_Click(sender As Object, e As EventArgs) Handles Btn1_16.Click
        ItemSelected = 16
        Btn1Selected()
    End Sub

    Private Sub Btn1_17_Click(sender As Object, e As EventArgs) Handles Btn1_17.Click
        ItemSelected = 17
        Btn1Selected()
    End Sub

    Private Sub Btn1_18_Click(sender As Object, e As EventArgs) Handles Btn1_18.Click
        ItemSelected = 18
        Btn1Selected()
    End Sub

    Private Sub Btn1_19_Click(sender As Object, e As EventArgs) Handles Btn1_19.Click
        ItemSelected = 19
        Btn1Selected()
    End Sub

    Private Sub Btn1_20_Click(sender As Object, e As EventArgs) Handles Btn1_20.Click
        ItemSelected = 20
        Btn1Selected()
    End Sub

    Private Sub Btn1_21_Click(sender As Object, e As EventArgs) Handles Btn1_21.Click
        ItemSelected = 21
        Btn1Selected()
    End Sub

    Private Sub Btn1_22_Click(sender As Object, e As EventArgs) Handles Btn1_22.Click
        ItemSelected = 22
        Btn1Selected()
    End Sub

    Private Sub Btn1_23_Click(sender As Object, e As EventArgs) Handles Btn1_23.Click
        ItemSelected = 23
        Btn1Selected()
    End Sub

    Private Sub Btn1_24_Click(sender As Object, e As EventArgs) Handles Btn1_24.Click
        ItemSelected = 24
        Btn1Selected()
    End Sub

    Private Sub Btn1_25_Click(sender As Object, e As EventArgs) Handles Btn1_25.Click
        ItemSelected = 25
        Btn1Selected()
    End Sub

    Private Sub Btn1_26_Click(sender As Object, e As EventArgs) Handles Btn1_26.Click
        ItemSelected = 26
        Btn1Selected()
    End Sub

    Private Sub Btn1_27_Click(sender As Object, e As EventArgs) Handles Btn1_27.Click
        ItemSelected = 27
        Btn1Selected()
    End Sub

    Private Sub Btn1_28_Click(sender As Object, e As EventArgs) Handles Btn1_28.Click
        ItemSelected = 28
        Btn1Selected()
    End Sub

    Private Sub Btn1_29_Click(sender As Object, e As EventArgs) Handles Btn1_29.Click
        ItemSelected = 29
        Btn1Selected()

    End Sub

    Private Sub Btn1_30_Click(sender As Object, e As EventArgs) Handles Btn1_30.Click
        ItemSelected = 30
        Btn1Selected()
    End Sub

    Private Sub Btn1_31_Click(sender As Object, e As EventArgs) Handles Btn1_31.Click
        ItemSelected = 31
        Btn1Selected()
    End Sub

    Private Sub Btn1_32_Click(sender As Object, e As EventArgs) Handles Btn1_32.Click
        ItemSelected = 32
        Btn1Selected()
    End Sub

    Private Sub Btn1_33_Click(sender As Object, e As EventArgs) Handles Btn1_33.Click
        ItemSelected = 33
        Btn1Selected()
    End Sub

    Private Sub Btn1_34_Click(sender As Object, e As EventArgs) Handles Btn1_34.Click
        ItemSelected = 34
        Btn1Selected()
    End Sub

    Private Sub Btn1_35_Click(sender As Object, e As EventArgs) Handles Btn1_35.Click
        ItemSelected = 35
        Btn1Selected()
    End Sub

    Private Sub Btn1_36_Click(sender As Object, e As EventArgs) Handles Btn1_36.Click
        ItemSelected = 36
        Btn1Selected()
    End Sub

    Private Sub Btn1_37_Click(sender As Object, e As EventArgs) Handles Btn1_37.Click
        ItemSelected = 37
        Btn1Selected()
    End Sub

    Private Sub Btn1_38_Click(sender As Object, e As EventArgs) Handles Btn1_38.Click
        ItemSelected = 38
        Btn1Selected()
    End Sub

    Private Sub Btn1_39_Click(sender As Object, e As EventArgs) Handles Btn1_39.Click
        ItemSelected = 39
        Btn1Selected()
    End Sub

    Private Sub Btn1_40_Click(sender As Object, e As EventArgs) Handles Btn1_40.Click
        ItemSelected = 40
        Btn1Selected()
    End Sub

    Private Sub Btn1_41_Click(sender As Object, e As EventArgs) Handles Btn1_41.Click
        ItemSelected = 41
        Btn1Selected()
    End Sub

    Private Sub Btn1_42_Click(sender As Object, e As EventArgs) Handles Btn1_42.Click
        ItemSelected = 42
        Btn1Selected()
    End Sub

    Private Sub Btn1_43_Click(sender As Object, e As EventArgs) Handles Btn1_43.Click
        ItemSelected = 43
        Btn1Selected()
    End Sub

    Private Sub Btn1_44_Click(sender As Object, e As EventArgs) Handles Btn1_44.Click
        ItemSelected = 44
        Btn1Selected()
    End Sub

    ''' <summary>
    ''' Steps to the next tab. The guard keeps TabbCount at or below TabbQty; with TabbCount 2 and
    ''' TabbQty 5, TabbCount becomes 3 and ActiveTab becomes TabArray(3). At TabbQty the click does
    ''' nothing.
    ''' </summary>
    Private Sub ToolStripButton3_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        If TabbCount < TabbQty Then
            TabbCount = TabbCount + 1
            ' TabbCount is raised before indexing, so the lookup reads the new position.
            ActiveTab = TabArray(TabbCount)
            SaveActiveTab()
            ' The look of the display is reset and Combo1's text is set to white before Clicker
            ' runs on the new tab.
            WhiteBlock()
            Combo1.ForeColor = Color.White

            Clicker()
        End If

    End Sub

    Private Sub Combo1_Click_1(sender As Object, e As EventArgs) Handles Combo1.Click

    End Sub

    ''' <summary>
    ''' Every Combo1_TabN item follows the same pattern: set Combo1's text to white, copy the item's
    ''' caption into the shared field A, then call Combo1_Selected, which works on A.
    ''' </summary>
    Private Sub Combo1_Tab1_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab1.Click
        Combo1.ForeColor = Color.White
        ' A must hold this caption before Combo1_Selected is called, because it is the only value
        ' passed on.
        A = Combo1_Tab1.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab2_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab2.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab2.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab3_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab3.Click
        Combo1.ForeColor = Color.White

        A = Combo1_Tab3.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab4_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab4.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab4.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab5_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab5.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab5.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab6_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab6.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab6.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab7_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab7.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab7.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab8_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab8.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab8.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab9_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab9.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab9.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab10_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab10.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab10.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab11_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab11.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab11.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab12_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab12.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab12.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab13_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab13.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab13.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab14_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab14.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab14.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab15_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab15.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab15.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab16_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab16.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab16.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab17_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab17.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab17.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab18_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab18.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab18.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab19_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab19.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab19.Text
        Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab20_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab20.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab20.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab21_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab21.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab21.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab22_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab22.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab22.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab23_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab23.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab23.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab24_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab24.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab24.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab25_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab25.Click
        Combo1.ForeColor = Color.White

        A = Combo1_Tab25.Text
        Combo1_Selected()
    End Sub

    Private Sub Combo1_Tab26_Click_1(sender As Object, e As EventArgs) Handles Combo1_Tab26.Click
        Combo1.ForeColor = Color.White
        A = Combo1_Tab26.Text
        Combo1_Selected()
    End Sub

    ''' <summary>
    ''' Jumps to the first tab of the current sub-sector, doing nothing when TabbCount is already 1
    ''' or lower.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If TabbCount > 1 Then
            ' The first tab's name is built from text instead of being read from TabArray: the
            ' first four characters of ActiveTab plus "1", so "Fxly3" becomes "Fxly1". TabbCount
            ' is not changed in this handler.
            ActiveTab = Trim(Mid(ActiveTab, 1, 4)) + "1"
            SaveActiveTab()

            WhiteBlock()
            Combo1.ForeColor = Color.White
            Clicker()
        End If

    End Sub

    ''' <summary>
    ''' Steps back one tab. Because TabbCount must be above 1, the smallest index read from TabArray
    ''' is 1; with TabbCount 3 it becomes 2 and ActiveTab becomes TabArray(2).
    ''' </summary>
    Private Sub ToolStripButton2_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        If TabbCount > 1 Then
            TabbCount = TabbCount - 1
            ActiveTab = TabArray(TabbCount)
            SaveActiveTab()

            WhiteBlock()
            Combo1.ForeColor = Color.White
            Clicker()
        End If

    End Sub

    ''' <summary>
    ''' Jumps to the last tab, acting only when TabbCount is below TabbQty.
    ''' </summary>
    Private Sub ToolStripButton4_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        If TabbCount < TabbQty Then
            ' The name is the four-character prefix joined with TabbQty through &, which turns the
            ' number into text; with ActiveTab "Pwal2" and TabbQty 6 the result is "Pwal6".
            ' TabbCount is not updated here.
            ActiveTab = Trim(Mid(ActiveTab, 1, 4)) & TabbQty
            SaveActiveTab()

            WhiteBlock()
            Combo1.ForeColor = Color.White
            Clicker()
        End If
    End Sub

    Private Sub ToolStripComboBox6_Click_1(sender As Object, e As EventArgs) Handles ToolStripComboBox6.Click

    End Sub

    ''' <summary>
    ''' Runs a maintenance action chosen by the exact text of the selected entry. Each test is a
    ''' separate If on the current Text, so the comparisons are case-sensitive and an entry with
    ''' unlisted text does nothing.
    ''' </summary>
    Private Sub ToolStripComboBox6_SelectedIndexChanged1(sender As Object, e As EventArgs) Handles ToolStripComboBox6.SelectedIndexChanged

        If ToolStripComboBox6.Text = "LoadIcon" Then

            LoadIcon()


        End If

        If ToolStripComboBox6.Text = "Copy to V11" Then
        End If

        If ToolStripComboBox6.Text = "View Database 1" Then
            ViewDataBase1()

        End If

        If ToolStripComboBox6.Text = "View Database 2" Then
            ViewDataBase2()
        End If

        If ToolStripComboBox6.Text = "View Database 3" Then
            ViewDataBase3()
        End If

        If ToolStripComboBox6.Text = "View Database 4" Then
            ViewDataBase4()
        End If

        If ToolStripComboBox6.Text = "Check Current Tab" Then
            ' Unlike most other forms opened in this file, the checker is shown without being
            ' closed first.
            frmChecker.Show()

        End If


        If ToolStripComboBox6.Text = "Load Dxf" Then
            LoadDxf()
        End If

        If ToolStripComboBox6.Text = "Initialize for distribution" Then
            InitializeforDistribution()
        End If

        If ToolStripComboBox6.Text = "Save Default Tabs" Then
            AddDefaultSettings()
        End If

        If ToolStripComboBox6.Text = "ExportSingleSVG" Then
            ' Clearing the text and calling Refresh lets the form repaint with an empty box before
            ' the export starts. Because Text is now "", none of the tests below can match during
            ' this call.
            ToolStripComboBox6.Text = ""
            Refresh()
            ' Both "ExportSingleSVG" and "DxfToB4A" lead to DxfToB4A; only this entry clears the
            ' box and repaints first.
            DxfToB4A()
        End If

        If ToolStripComboBox6.Text = "ExportSVGSForAPPS" Then
            ' Same clear-and-repaint step before the export.
            ToolStripComboBox6.Text = ""
            Refresh()
            ExportSVGSForAPPS()
        End If

        If ToolStripComboBox6.Text = "ExportCSVSForAPPS" Then
            ' Same clear-and-repaint step before the CSV export.
            ToolStripComboBox6.Text = ""
            Refresh()
            ExportCSVSForAPPS()
        End If


        If ToolStripComboBox6.Text = "ExportForSAAS" Then
            ' Same clear-and-repaint step before ExportForSAAS.
            ToolStripComboBox6.Text = ""
            Refresh()

            ExportForSAAS()
        End If

        If ToolStripComboBox6.Text = "DxfToB4A" Then

            ' Here the box keeps its text while DxfToB4A runs.
            DxfToB4A()
        End If

        If ToolStripComboBox6.Text = "UploadUserFilePerl" Then
        End If

    End Sub

    ''' <summary>
    ''' In plain-button mode with the "Design Temperature" tooltip, Btn2 only records the field name
    ''' in ActiveData and opens no input form.
    ''' </summary>
    Private Sub Btn2_Click_1(sender As Object, e As EventArgs) Handles Btn2.Click
        If Btn2.ShowDropDownArrow = False Then
            If Btn2.ToolTipText = "Design Temperature" Then
                ActiveData = "Design Temperature"

            End If

        End If

    End Sub

    ''' <summary>
    ''' Each Btn2_n item stores its number n (1 to 38) in the shared ItemSelected, which
    ''' Btn2Selected then reads, so the assignment must come before the call.
    ''' </summary>
    Private Sub Btn2_1_Click(sender As Object, e As EventArgs) Handles Btn2_1.Click

        ' ItemSelected is the same field used by the Btn1 items, so its value means nothing until
        ' the matching Btn1Selected or Btn2Selected call has run.
        ItemSelected = 1
        Btn2Selected()


    End Sub

    Private Sub Btn2_2_Click(sender As Object, e As EventArgs) Handles Btn2_2.Click
        ItemSelected = 2
        Btn2Selected()
    End Sub

    Private Sub Btn2_3_Click(sender As Object, e As EventArgs) Handles Btn2_3.Click
        ItemSelected = 3
        Btn2Selected()
    End Sub

    Private Sub Btn2_4_Click(sender As Object, e As EventArgs) Handles Btn2_4.Click
        ItemSelected = 4
        Btn2Selected()
    End Sub

    Private Sub Btn2_5_Click(sender As Object, e As EventArgs) Handles Btn2_5.Click
        ItemSelected = 5
        Btn2Selected()
    End Sub

    Private Sub Btn2_6_Click(sender As Object, e As EventArgs) Handles Btn2_6.Click
        ItemSelected = 6
        Btn2Selected()
    End Sub

    Private Sub Btn2_7_Click(sender As Object, e As EventArgs) Handles Btn2_7.Click
        ItemSelected = 7
        Btn2Selected()
    End Sub

    Private Sub Btn2_8_Click(sender As Object, e As EventArgs) Handles Btn2_8.Click
        ItemSelected = 8
        Btn2Selected()
    End Sub

    Private Sub Btn2_9_Click(sender As Object, e As EventArgs) Handles Btn2_9.Click
        ItemSelected = 9
        Btn2Selected()
    End Sub

    Private Sub Btn2_10_Click(sender As Object, e As EventArgs) Handles Btn2_10.Click
        ItemSelected = 10
        Btn2Selected()
    End Sub

    Private Sub Btn2_11_Click(sender As Object, e As EventArgs) Handles Btn2_11.Click
        ItemSelected = 11
        Btn2Selected()
    End Sub

    Private Sub Btn2_12_Click(sender As Object, e As EventArgs) Handles Btn2_12.Click
        ItemSelected = 12
        Btn2Selected()
    End Sub

    Private Sub Btn2_13_Click(sender As Object, e As EventArgs) Handles Btn2_13.Click
        ItemSelected = 13
        Btn2Selected()
    End Sub

    Private Sub Btn2_14_Click(sender As Object, e As EventArgs) Handles Btn2_14.Click
        ItemSelected = 14
        Btn2Selected()
    End Sub

    Private Sub Btn2_15_Click(sender As Object, e As EventArgs) Handles Btn2_15.Click
        ItemSelected = 15
        Btn2Selected()
    End Sub

    Private Sub Btn2_16_Click(sender As Object, e As EventArgs) Handles Btn2_16.Click
        ItemSelected = 16
        Btn2Selected()
    End Sub

    Private Sub Btn2_17_Click(sender As Object, e As EventArgs) Handles Btn2_17.Click
        ItemSelected = 17
        Btn2Selected()
    End Sub

    Private Sub Btn2_18_Click(sender As Object, e As EventArgs) Handles Btn2_18.Click
        ItemSelected = 18
        Btn2Selected()
    End Sub

    Private Sub Btn2_19_Click(sender As Object, e As EventArgs) Handles Btn2_19.Click
        ItemSelected = 19
        Btn2Selected()
    End Sub

    Private Sub Btn2_20_Click(sender As Object, e As EventArgs) Handles Btn2_20.Click
        ItemSelected = 20
        Btn2Selected()
    End Sub

    Private Sub Btn2_21_Click(sender As Object, e As EventArgs) Handles Btn2_21.Click
        ItemSelected = 21
        Btn2Selected()
    End Sub

    Private Sub Btn2_22_Click(sender As Object, e As EventArgs) Handles Btn2_22.Click
        ItemSelected = 22
        Btn2Selected()
    End Sub

    Private Sub Btn2_23_Click(sender As Object, e As EventArgs) Handles Btn2_23.Click
        ItemSelected = 23
        Btn2Selected()
    End Sub

    Private Sub Btn2_24_Click(sender As Object, e As EventArgs) Handles Btn2_24.Click
        ItemSelected = 24
        Btn2Selected()
    End Sub

    Private Sub Btn2_25_Click(sender As Object, e As EventArgs) Handles Btn2_25.Click
        ItemSelected = 25
        Btn2Selected()
    End Sub

    Private Sub Btn2_26_Click(sender As Object, e As EventArgs) Handles Btn2_26.Click
        ItemSelected = 26
        Btn2Selected()
    End Sub

    Private Sub Btn2_27_Click(sender As Object, e As EventArgs) Handles Btn2_27.Click
        ItemSelected = 27
        Btn2Selected()
    End Sub

    Private Sub Btn2_28_Click(sender As Object, e As EventArgs) Handles Btn2_28.Click
        ItemSelected = 28
        Btn2Selected()
    End Sub

    Private Sub Btn2_29_Click(sender As Object, e As EventArgs) Handles Btn2_29.Click
        ItemSelected = 29
        Btn2Selected()

    End Sub

    Private Sub Btn2_30_Click(sender As Object, e As EventArgs) Handles Btn2_30.Click
        ItemSelected = 30
        Btn2Selected()
    End Sub

    Private Sub Btn2_31_Click(sender As Object, e As EventArgs) Handles Btn2_31.Click
        ItemSelected = 31
        Btn2Selected()
    End Sub

    Private Sub Btn2_32_Click(sender As Object, e As EventArgs) Handles Btn2_32.Click
        ItemSelected = 32
        Btn2Selected()
    End Sub

    Private Sub Btn2_33_Click(sender As Object, e As EventArgs) Handles Btn2_33.Click
        ItemSelected = 33
        Btn2Selected()
    End Sub

    Private Sub Btn2_34_Click(sender As Object, e As EventArgs) Handles Btn2_34.Click
        ItemSelected = 34
        Btn2Selected()
    End Sub

    Private Sub Btn2_35_Click(sender As Object, e As EventArgs) Handles Btn2_35.Click
        ItemSelected = 35
        Btn2Selected()
    End Sub

    Private Sub Btn2_36_Click(sender As Object, e As EventArgs) Handles Btn2_36.Click
        ItemSelected = 36
        Btn2Selected()
    End Sub

    Private Sub Btn2_37_Click(sender As Object, e As EventArgs) Handles Btn2_37.Click
        ItemSelected = 37
        Btn2Selected()
    End Sub

    Private Sub Btn2_38_Click(sender As Object, e As EventArgs) Handles Btn2_38.Click
        ItemSelected = 38
        Btn2Selected()
    End Sub

End Class
