Partial Module Module1

    ''' <summary>
    ''' The menu item that opens the active tab's section. GetTitle sets it and AddChecks ticks it.
    ''' </summary>
    Public ActiveMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Fills the tab list of the active tab's section: TabArray(1..TitleArrayQty) holds the codes
    ''' (first four letters of ActiveTab and the tab number), TitleArray the titles in the same order,
    ''' and Combo1_Tab1..26 show them (unused ones hidden). Title is the active tab's title (read by
    ''' the Label1 headers), ActivitySpecLong the section's standard (Label7) and ActivityTitle the
    ''' menu item text and the title (window caption, error message headers).
    ''' Spans, Pipe Flexibility and Nuts list both tabs, but each of them is shown on its own.
    ''' Also resets the selector tooltips and loads the tab icons (LoadIcons, one PNG per listed tab).
    ''' </summary>
    Public Sub GetTitle()
        ' Any exception skips the rest of the sub and goes to ErrorCatch, so the picker, selector
        ' tooltips and icons can keep state from the previous section.
        Try
            Dim Titles As String = ""
            Dim T As String
            Dim k As Integer
            ' A tab's headers sub sets only the labels it uses, so the previous tab's texts go first.
            ClearHeaderText()
            ' Several cases assign no standard ("Flco", "Flhb", the strainers, "Psiz"), and a
            ' prefix with no case assigns neither. Resetting both here keeps those sections from
            ' showing the previous section's values.
            ActiveMenuItem = Nothing
            ActivitySpecLong = ""
            ' Only the first four characters pick the section, so "Ftsc3" and "Ftsc25" both land
            ' in "Ftsc". An unmatched prefix leaves Titles empty, giving TitleArrayQty 0, Title ""
            ' and an all-hidden picker.
            Select Case Mid(ActiveTab, 1, 4)
                Case "Flan" : ActiveMenuItem = frmPipedata.FlangeTab1 : ActivitySpecLong = "ASME B16.5"
                    Titles = "Weld Neck Flange|Slip-On Flange|Blind Flange|Threaded Flange|Socket Weld Flange|Lap Joint Flange|Long Weld Neck Flange"
                Case "Flaa" : ActiveMenuItem = frmPipedata.FlangeTab2 : ActivitySpecLong = "ASME B16.47 Series A"
                    Titles = "Weld Neck Flange|Blind Flange"
                Case "Flap" : ActiveMenuItem = frmPipedata.FlangeTab3 : ActivitySpecLong = "ASME B16.47 Series B"
                    Titles = "Weld Neck Flange|Blind Flange"
                Case "Orif" : ActiveMenuItem = frmPipedata.FlangeTab4 : ActivitySpecLong = "ASME B16.36"
                    Titles = "Weld Neck Orifice Flange|Slip-On Orifice Flange|Threaded Orifice Flange"
                Case "Fl6b" : ActiveMenuItem = frmPipedata.FlangeTab5 : ActivitySpecLong = "API 6A"
                    Titles = "Type 6B Weld Neck Flange|Type 6B Blind Flange"
                Case "Flbx" : ActiveMenuItem = frmPipedata.FlangeTab6 : ActivitySpecLong = "API 6A"
                    Titles = "Type 6BX Weld Neck Flange|Type 6BX Blind Flange"
                Case "Flre" : ActiveMenuItem = frmPipedata.FlangeTab7 : ActivitySpecLong = "ASME B16.5"
                    Titles = "Threaded Reducing Flange (Tapped Blind)|Threaded Reducing Flange (Drilled Blind)"
                ' Sets a menu item but no standard, so ActivitySpecLong stays empty from the reset
                ' above.
                Case "Flco" : ActiveMenuItem = frmPipedata.FlangeTab8
                    Titles = "Weld Neck Compact Flange|Socket Weld Compact Flange|Slip-On Compact Flange"
                Case "Fldi" : ActiveMenuItem = frmPipedata.FlangeTab9 : ActivitySpecLong = "EN 1092-1"
                    Titles = "Plate Flange|Blind Flange|Weld Neck Flange|Hubbed Slip-On Flange|Hubbed Threaded Flange"
                Case "Flhb" : ActiveMenuItem = frmPipedata.FlangeTab10
                    Titles = "Hub and Clamp Connector"
                Case "Flbs" : ActiveMenuItem = frmPipedata.FlangeTab11 : ActivitySpecLong = "BS 10"
                    Titles = "BS 10 Flange"
                Case "Ftbw" : ActiveMenuItem = frmPipedata.FittingTab1 : ActivitySpecLong = "ASME B16.9"
                    Titles = "45 Degree Elbow|90 Degree Long Radius Elbow|180 Degree Long Radius Return|90 Degree Short Radius Elbow|180 Degree Short Radius Return|Straight Tee|Reducing Tee|Cap|Concentric Reducer|Eccentric Reducer|Lap Joint Stub End"
                Case "Ftsc" : ActiveMenuItem = frmPipedata.FittingTab2 : ActivitySpecLong = "ASME B16.11"
                    ' The "|" before the line break keeps "Flush Bushing" and "Reducing Coupling"
                    ' apart. The list has 25 titles, which fits the 26 picker items, and tab 25 is
                    ' "Thread Engagement", the text Ftsc25_Headers writes into column 7.
                    Titles = "90 Degree Elbow|Tee|Cross|45 Degree Elbow|90 Degree Street Elbow|Coupling|Half Coupling|Cap|Square Head Plug|Hex Head Plug|Round Head Plug|Hex Head Bushing|Flush Bushing|" &
                        "Reducing Coupling|Hex Reducing Nipple|Reducing Tee|Union|Hex Nipple|Threaded Outlet|Threaded Elbow Outlet|Threaded Lateral Outlet|Threaded Nipple Outlet|Bull Plug|Threaded Boss|Thread Engagement"
                Case "Ftsw" : ActiveMenuItem = frmPipedata.FittingTab3 : ActivitySpecLong = "ASME B16.11"
                    Titles = "90 Degree Elbow|45 Degree Elbow|Tee|Cross|Coupling|Half Coupling|Cap|Reducer Insert|Union|Reducing Coupling|Reducing Tee|Swage Nipple|Boss|Socket Dimensions"
                Case "Fswa" : ActiveMenuItem = frmPipedata.SwageAndPipeNipplesToolStripMenuItem : ActivitySpecLong = "MSS SP-95"
                    Titles = "Concentric Swage Nipple|Eccentric Swage Nipple|Pipe Nipple"
                Case "Gflt" : ActiveMenuItem = frmPipedata.GasketTab1 : ActivitySpecLong = "ASME B16.21"
                    Titles = "Flat Gasket for B16.5 Flanges|Flat Gasket for B16.47 Series A Flanges|Flat Gasket for B16.47 Series B Flanges"
                Case "Gspr" : ActiveMenuItem = frmPipedata.GasketTab2 : ActivitySpecLong = "ASME B16.20"
                    Titles = "Spiral-Wound Gasket for B16.5 Flanges|Spiral-Wound Gasket for B16.47 Series A Flanges|Spiral-Wound Gasket for B16.47 Series B Flanges"
                Case "Grtj" : ActiveMenuItem = frmPipedata.GasketTab3 : ActivitySpecLong = "ASME B16.20"
                    Titles = "R Ring Joint Gasket|RX Ring Joint Gasket|BX Ring Joint Gasket"
                Case "Vlfl" : ActiveMenuItem = frmPipedata.ValveTab1 : ActivitySpecLong = "ASME B16.10"
                    Titles = "Gate Valve|Globe Valve|Reduced Bore Ball Valve|Control Valve|Check Valve|Plug Valve|Wafer Butterfly Valve|Lug Butterfly Valve"
                Case "Vlbw" : ActiveMenuItem = frmPipedata.ValveTab2 : ActivitySpecLong = "ASME B16.10"
                    Titles = "Gate Valve|Globe Valve|Reduced Bore Ball Valve|Check Valve"
                Case "Vlsc" : ActiveMenuItem = frmPipedata.ValveTab3 : ActivitySpecLong = "API 602"
                    Titles = "Gate Valve|Globe Valve|Ball Valve|Check Valve|Needle Valve"
                Case "Vlsw" : ActiveMenuItem = frmPipedata.ValveTab4 : ActivitySpecLong = "API 602"
                    Titles = "Gate Valve|Globe Valve|Ball Valve|Check Valve|Needle Valve"
                Case "Blnu" : ActiveMenuItem = frmPipedata.mnuLineBlanks : ActivitySpecLong = "ASME B16.48"
                    Titles = "Spectacle Blind|Paddle Blank and Spacer|Spectacle Blind (Type 2)|Paddle Blank and Spacer (Type 2)"
                Case "Pipe" : ActiveMenuItem = frmPipedata.PipeTab1 : ActivitySpecLong = "ASME B36.10M/19M"
                    Titles = "Pipe by Schedule"
                Case "Piwt" : ActiveMenuItem = frmPipedata.PipeTab2 : ActivitySpecLong = "ASME B36.10M"
                    Titles = "Pipe by Wall Thickness"
                ' Shares its menu item with "Wbpi", so AddChecks ticks the same entry for either
                ' section.
                Case "Wbol" : ActiveMenuItem = frmPipedata.mnuWeldedBranches : ActivitySpecLong = "MSS SP-97"
                    Titles = "Weldolet|Elbolet|Latrolet|Thredolet|Threaded Elbolet|Threaded Latrolet|Sockolet|Socketweld Elbolet|Socketweld Latrolet|Weldoflange|Elboflange|Latroflange|Nipoflange"
                Case "Wbpi" : ActiveMenuItem = frmPipedata.mnuWeldedBranches : ActivitySpecLong = "MSS SP-97"
                    Titles = "Buttweld Pipet|Buttweld Elbow Pipet|Buttweld Lateral Pipet|Threaded Pipet|Threaded Elbow Pipet|Threaded Lateral Pipet|Socketweld Pipet|Socketweld Elbow Pipet|Socketweld Lateral Pipet|Flanged Pipet|Flanged Elbow Pipet|Flanged Lateral Pipet"
                Case "Nuts" : ActiveMenuItem = frmPipedata.ISONutsToolStripMenuItem : ActivitySpecLong = "ISO 4032 / ASME B18.2.2"
                    Titles = "ISO Hex Nut|UNC Heavy Hex Nut"
                    ' Only the exact code "Nuts2" switches to the UNC item. Any other Nuts tab,
                    ' including one with a higher number, keeps the ISO item. Spans and Pipe
                    ' Flexibility below follow the same rule.
                    If ActiveTab = "Nuts2" Then ActiveMenuItem = frmPipedata.UNCNutsToolStripMenuItem
                Case "Srra" : ActiveMenuItem = frmPipedata.StrainersTab1
                    Titles = "Y Type Strainer 1|Y Type Strainer 2|Y Type Strainer 3|Y Type Strainer 4"
                Case "Srrb" : ActiveMenuItem = frmPipedata.StrainersTab2
                    Titles = "Basket Type Strainer 1|Basket Type Strainer 2|Basket Type Strainer 3"
                Case "Srrc" : ActiveMenuItem = frmPipedata.StrainersTab3
                    Titles = "Witch Hat Type Strainer"
                Case "Srrd" : ActiveMenuItem = frmPipedata.StrainersTab4
                    Titles = "Top Hat Type Strainer"
                Case "Srre" : ActiveMenuItem = frmPipedata.StrainersTab5
                    Titles = "Bath Tub Type Strainer"
                Case "Comp" : ActiveMenuItem = frmPipedata.mnuASMEComposite : ActivitySpecLong = "ASME B16.5/B16.9"
                    Titles = "ASME Composite"
                Case "Gpas" : ActiveMenuItem = frmPipedata.mnuSpacing : ActivitySpecLong = "ASME B36.10M/19M"
                    Titles = "Pipe Spacing|Pipe Spacing with Insulation|Flanged Pipe Spacing|Flanged Pipe Spacing with Insulation"
                Case "Span" : ActiveMenuItem = frmPipedata.RackSpansToolStripMenuItem
                    Titles = "Rack Spans|Process Area Spans"
                    If ActiveTab = "Span2" Then ActiveMenuItem = frmPipedata.ProcessAreaSpansToolStripMenuItem
                Case "Fxly" : ActiveMenuItem = frmPipedata.DistanceToFirstGuideToolStripMenuItem
                    Titles = "Distance to First Guide|Pipe Loop"
                    If ActiveTab = "Fxly2" Then ActiveMenuItem = frmPipedata.PipeLoopToolStripMenuItem
                Case "Ptem" : ActiveMenuItem = frmPipedata.mnuFlangeSafePressure : ActivitySpecLong = "ASME B16.5"
                    Titles = "Pressure-Temperature Ratings"
                Case "Pwal" : ActiveMenuItem = frmPipedata.mnuWallThicknesCalculator : ActivitySpecLong = "ASME B31.3"
                    Titles = "Wall Thickness Calculator"
                Case "Psiz" : ActiveMenuItem = frmPipedata.mnuPipeSize
                    Titles = "Pipe Size Ready Reckoner"
            End Select

            Title = ""
            TitleArrayQty = 0
            ' Split keeps empty pieces, such as one from a doubled or trailing "|". Skipping them
            ' keeps the numbering without gaps, so codes line up with picker positions.
            For Each T In Split(Titles, "|")
                If T <> "" Then
                    TitleArrayQty = TitleArrayQty + 1
                    ' Codes are rebuilt from the active prefix and position. With ActiveTab
                    ' "Ftbw3", the third title gives "Ftbw3", which matches, and Title becomes
                    ' "180 Degree Long Radius Return". Entries past the new count are not cleared
                    ' and can keep an earlier section's codes.
                    TabArray(TitleArrayQty) = Mid(ActiveTab, 1, 4) & TitleArrayQty
                    TitleArray(TitleArrayQty) = T
                    ' A match sets Title. If ActiveTab's number is past the count, Title stays "",
                    ' and the loop still fills every title.
                    If TabArray(TitleArrayQty) = ActiveTab Then Title = T
                End If
            Next

            ActivityTitle = Title
            If Not ActiveMenuItem Is Nothing Then
                ' The menu text is prefixed only when it differs: a menu text "X" and title "Y"
                ' give "X - Y", while equal texts give the title once. Without a menu item the
                ' title is used as it is.
                If ActiveMenuItem.Text <> Title Then ActivityTitle = ActiveMenuItem.Text & " - " & Title
            End If

            ' Each tab sub names the selectors it uses in their tooltips; DesigBtns hides a selector
            ' whose tooltip still equals its own name, so the others are reset to their names here.
            frmPipedata.Btn1.ToolTipText = "Btn1"
            frmPipedata.Btn2.ToolTipText = "Btn2"
            frmPipedata.Btn3.ToolTipText = "Btn3"
            frmPipedata.Btn4.ToolTipText = "Btn4"
            frmPipedata.Btn5.ToolTipText = "Btn5"
            frmPipedata.Btn6.ToolTipText = "Btn6"

            ' The picker shows the active tab's title and lists the section's tabs; items past
            ' TitleArrayQty are emptied and hidden.
            frmPipedata.Combo1.Text = Title
            For k = 1 To 26
                ' DropDownItems is zero-based, so picker item k sits at k - 1. The picker needs at
                ' least 26 items, or the indexing throws into the Catch. Clearing the text first
                ' leaves items past TitleArrayQty blank as well as hidden.
                frmPipedata.Combo1.DropDownItems(k - 1).Text = ""
                If k <= TitleArrayQty Then frmPipedata.Combo1.DropDownItems(k - 1).Text = TitleArray(k)
                frmPipedata.Combo1.DropDownItems(k - 1).Visible = k <= TitleArrayQty
            Next

            ' Called last, once TabArray and TitleArrayQty hold the new section's list.
            LoadIcons()
        Catch
            ' ErrorCatch receives the active tab's name through ActiveSub, which is set just
            ' before the call.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Ticks the active tab in the picker and the menu item of its section, and clears the others.
    ''' </summary>
    Public Sub AddChecks()
        ' Reads TabArray, TitleArrayQty and ActiveMenuItem, so it gives the right ticks only after
        ' GetTitle has run for the current ActiveTab.
        Try
            Dim k As Integer
            Dim Item, SubItem As Object
            For k = 1 To 26
                ' AndAlso stops before TabArray is read for items past TitleArrayQty, whose
                ' entries can still hold codes from an earlier, longer section. The cast throws
                ' into the Catch if an item is not a ToolStripMenuItem.
                CType(frmPipedata.Combo1.DropDownItems(k - 1), ToolStripMenuItem).Checked = k <= TitleArrayQty AndAlso TabArray(k) = ActiveTab
            Next
            ' Item and SubItem are Object, so Checked and DropDownItems are resolved at run time.
            ' Only the menu's first two levels are visited, and an item nested deeper is never
            ' ticked or cleared.
            For Each Item In frmPipedata.OptionsToolStripMenuItem.DropDownItems
                ' Separators and other non-menu entries are skipped by the TypeOf checks, because
                ' they have no Checked property.
                If TypeOf Item Is ToolStripMenuItem Then
                    ' When ActiveMenuItem is Nothing no item matches, so every item is unticked.
                    Item.Checked = Item Is ActiveMenuItem
                    For Each SubItem In Item.DropDownItems
                        If TypeOf SubItem Is ToolStripMenuItem Then SubItem.Checked = SubItem Is ActiveMenuItem
                    Next
                End If
            Next
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Does for Btn1 what PaintBtn2..PaintBtn6 do for theirs: status label widths follow the
    ''' buttons, every item with text is shown, and the item of the current value is ticked (ClearBtn1
    ''' has hidden and unticked them all). The item number is the inverse of Btn1Selected.
    ''' </summary>
    Public Sub PaintBtn1()
        ' Runs after ClearBtn1 and after the tab sub has named Btn1 in its tooltip, because the
        ' tooltip text picks which counter becomes the ticked item.
        Try
            Dim n As Integer
            Dim Item As Object
            ' Widths are copied on every paint so each status label stays as wide as its selector.
            frmPipedata.StatusStrip_Btn1_Label.Width = frmPipedata.Btn1.Width
            frmPipedata.StatusStrip_Btn2_Label.Width = frmPipedata.Btn2.Width
            frmPipedata.StatusStrip_Btn3_Label.Width = frmPipedata.Btn3.Width
            frmPipedata.StatusStrip_Btn4_Label.Width = frmPipedata.Btn4.Width
            frmPipedata.StatusStrip_Btn5_Label.Width = frmPipedata.Btn5.Width
            frmPipedata.StatusStrip_Btn6_Label.Width = frmPipedata.Btn6.Width

            ' Only shows items and never hides one. An item with empty text keeps whatever
            ' visibility it already had.
            For Each Item In frmPipedata.Btn1.DropDownItems
                If Item.Text <> "" Then Item.Visible = True
            Next

            ' "Nominal Bore" is ticked by its own fillers.
            Select Case frmPipedata.Btn1.ToolTipText
                ' n is the one-based position counted from the smallest size: MainSize 5 with
                ' MinMainSize 3 gives n = 3, which ticks item index 2.
                Case "Size", "Pipe 1 Size" : n = MainSize - MinMainSize + 1
                Case "API Size" : n = MainSizeAPI - MinMainSizeAPI + 1
                Case "R Ring Size" : n = MainSizeGrtj1 - MinMainSizeGrtj1 + 1
                Case "RX Ring Size" : n = MainSizeGrtj2 - MinMainsizeGrtj2 + 1
                Case "BX Ring Size" : n = MainSizeGrtj3 - MinMainsizeGrtj3 + 1
                Case "BS Flange Size" : n = MainSizeBS - MinMainSizeBS + 1
                Case "ISO Nut Size" : n = ISO_NutSize - MinISO_NutSize + 1
                Case "UNC Nut Size" : n = UNC_NutSize - MinUNC_NutSize + 1
                ' Val takes the leading number, and storing it in the Integer n rounds it, so
                ' "2.1" gives 2.
                Case "ASME Material Group" : n = Val(MatGroup)
                Case "Fluid"
                    ' Any other fluid leaves n at 0, so nothing is ticked.
                    If Fluid = "Water" Then n = 1
                    If Fluid = "Medium Oil" Then n = 2
                ' The leading "" puts "150#" at index 1, matching item 1. "600#" gives 4, and a
                ' class not in the array gives -1, which ticks nothing.
                Case "ASME Class" : n = Array.IndexOf(New String() {"", "150#", "300#", "400#", "600#", "900#", "1500#", "2500#"}, ASMEClass)
            End Select
            ' n starts at 0, so an unmatched tooltip ticks nothing. A value in range but beyond
            ' Btn1's item count throws into the Catch.
            If n >= 1 And n <= 44 Then CType(frmPipedata.Btn1.DropDownItems(n - 1), ToolStripMenuItem).Checked = True
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
