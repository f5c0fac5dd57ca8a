Imports Microsoft.Win32
Imports DrateNor

''' <summary>
''' The main window's frame: tab titles and picker, page buttons, history, selector Btn1/Btn6,
''' window bounds. Each test goes through Clicker (or the window's own handlers and Load).
''' </summary>
Public Class FrameTests
    Inherits ProgramTest

    ''' <summary>
    ''' The registry key holding the TabList, Tabs and SizeAndLocation values that the tests read
    ''' and seed directly.
    ''' </summary>
    Private Const Root As String = "HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0"

    ''' <summary>
    ''' The configuration is written and reloaded, then the selections are set, saved and loaded
    ''' back, so Module1 and the registry agree before any tab opens.
    ''' </summary>
    Private Shared Sub Selection()
        Module1.LoadSettings()
        Module1.Units = "Imperial"
        Module1.ListUnits = "Inches"
        Module1.DegUnits = "Fahrenheit"
        Module1.Fractionize = "No"
        Module1.GapIndex = 1
        Module1.SaveConfigs()
        Module1.LoadConfigs()
        Module1.MainSize = 17
        Module1.ASMEClass = "300#"
        Module1.Face = "RF"
        Module1.Sch = "STD"
        Module1.SaveSettings()
        Module1.LoadSettings()
    End Sub

    <Fact>
    Public Sub HistoryStepsBackAndForward()
        Selection()
        ' The history list and its index are loaded before the tabs open, so the history starts
        ' from the cleaned registry.
        Module1.LoadTabList()
        Module1.LoadTabListIndex()
        OpenTab("Flan1")
        OpenTab("Flan3")
        OpenTab("Orif1")
        ' The history is stored in opening order, numbered from 1: Tablist2 holds the second tab
        ' opened.
        Assert.Equal("Flan3", Registry.GetValue(Root & "\TabList", "Tablist2", ""))
        ' ToolStripMenuItem2 steps back and ToolStripMenuItem1 steps forward. After two back steps
        ' the first entry is reached, so back is disabled.
        MainWindow.ToolStripMenuItem2.PerformClick()
        Assert.Equal("Flan3", Module1.ActiveTab)
        MainWindow.ToolStripMenuItem2.PerformClick()
        Assert.Equal("Flan1", Module1.ActiveTab)
        Assert.False(MainWindow.ToolStripMenuItem2.Enabled)
        MainWindow.ToolStripMenuItem1.PerformClick()
        Assert.Equal("Flan3", Module1.ActiveTab)
        ' Stepping forward redraws as well as changing ActiveTab.
        Assert.Contains("Blind Flange", MainWindow.Label1.Text)
        Assert.Empty(Messages)
    End Sub
    <Fact>
    Public Sub TabTitleInCaptionHeaderAndPickerList()
        Selection()
        OpenTab("Flan1")
        OpenTab("Flan3")
        ' The caption ends with the section name and the tab title.
        Assert.EndsWith("ASME B16.5 Flanges - Blind Flange", MainWindow.Text)
        Assert.Equal("6""NPS Blind Flange 300# RF", MainWindow.Label1.Text)
        Assert.Equal("ASME B16.5", MainWindow.Label7.Text)
        Assert.Equal("Blind Flange", MainWindow.Combo1.Text)
        ' Combo1_TabN items carry the section's tab titles, and the item past the last one (Tab8
        ' here) is hidden.
        Assert.Equal("Weld Neck Flange", MainWindow.Combo1_Tab1.Text)
        Assert.Equal("Long Weld Neck Flange", MainWindow.Combo1_Tab7.Text)
        Assert.True(MainWindow.Combo1_Tab7.Available)
        Assert.False(MainWindow.Combo1_Tab8.Available)
        Assert.NotNull(MainWindow.Combo1_Tab7.Image)
        ' Btn3 is shown for this tab and Btn4 is hidden.
        Assert.True(MainWindow.Btn3.Available)
        Assert.False(MainWindow.Btn4.Available)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub PickerOpensThePickedTab()
        Selection()
        OpenTab("Orif1")
        ' Which picker items are visible follows the section: Orif1's section hides Tab4.
        Assert.False(MainWindow.Combo1_Tab4.Available)
        OpenTab("Flan1")
        MainWindow.Combo1_Tab6.PerformClick()
        Assert.Equal("Flan6", Module1.ActiveTab)
        Assert.Contains("Lap Joint Flange", MainWindow.Label1.Text)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub PageButtonsStepThroughTheSection()
        Selection()
        OpenTab("Flan1")
        ' From the results, ToolStripButton3 goes to the next tab, 4 to the last, 2 to the
        ' previous and 1 to the first (Flan1, Flan2, Flan7, Flan6, Flan1).
        MainWindow.ToolStripButton3.PerformClick()
        Assert.Equal("Flan2", Module1.ActiveTab)
        Assert.Contains("Slip-On Flange", MainWindow.Label1.Text)
        MainWindow.ToolStripButton4.PerformClick()
        Assert.Equal("Flan7", Module1.ActiveTab)
        MainWindow.ToolStripButton2.PerformClick()
        Assert.Equal("Flan6", Module1.ActiveTab)
        MainWindow.ToolStripButton1.PerformClick()
        Assert.Equal("Flan1", Module1.ActiveTab)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub ChecksMarkTheTabAndItsSectionOnly()
        Selection()
        OpenTab("Flan3")
        Assert.True(MainWindow.Combo1_Tab3.Checked)
        ' FlangeTab1 is the section's menu item, and it is checked alongside the picker item.
        Assert.True(MainWindow.FlangeTab1.Checked)
        OpenTab("Orif2")
        Assert.True(MainWindow.Combo1_Tab2.Checked)
        Assert.False(MainWindow.Combo1_Tab3.Checked)
        Assert.True(MainWindow.FlangeTab4.Checked)
        Assert.False(MainWindow.FlangeTab1.Checked)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SizeSelectorListsTicksAndRedraws()
        Selection()
        OpenTab("Flan1")
        ' With MainSize 17 the item Btn1_12 reads 6" and is ticked. Clicking Btn1_10 sets MainSize
        ' 15 (4"), so here item n stands for size n + 5.
        Assert.True(MainWindow.Btn1_12.Available)
        Assert.Equal("6""", MainWindow.Btn1_12.Text)
        Assert.True(MainWindow.Btn1_12.Checked)
        MainWindow.Btn1_10.PerformClick()
        Assert.Equal(15, Module1.MainSize)
        Assert.StartsWith("4""NPS Weld Neck Flange", MainWindow.Label1.Text)
        Assert.True(MainWindow.Btn1_10.Checked)
        Assert.False(MainWindow.Btn1_12.Checked)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SelectorBarFollowsThePickerWidth()
        Selection()
        ' The window is shown so that layout gives real bounds, and hidden again in Finally.
        MainWindow.Show()
        Try
            OpenTab("Flan1")
            OpenTab("Gflt1")
            ' For Gflt1 the picker is 400 wide. Btn1 starts at least one ToolStripButton3 width
            ' past it, and its status label is within 3 px of Btn1.
            Assert.Equal(400, MainWindow.Combo1.Width)
            Assert.True(MainWindow.Btn1.Bounds.Left >= MainWindow.Combo1.Bounds.Right + MainWindow.ToolStripButton3.Width)
            Assert.InRange(MainWindow.StatusStrip_Btn1_Label.Bounds.Left, MainWindow.Btn1.Bounds.Left - 3, MainWindow.Btn1.Bounds.Left + 3)
            OpenTab("Span1") ' a section of one tab hides the picker and its header
            OpenTab("Flan1")
            ' Back on Flan1 the picker returns to 220, and Btn1 moves left with it.
            Assert.Equal(220, MainWindow.Combo1.Width)
            Assert.True(MainWindow.Btn1.Bounds.Left < MainWindow.Combo1.Bounds.Left + 400)
            Assert.True(MainWindow.Btn1.Bounds.Left >= MainWindow.Combo1.Bounds.Right)
            Assert.InRange(MainWindow.StatusStrip_Btn1_Label.Bounds.Left, MainWindow.Btn1.Bounds.Left - 3, MainWindow.Btn1.Bounds.Left + 3)
        Finally
            MainWindow.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub Btn6ItemPicksItsValue()
        Selection()
        OpenTab("Gpas4")
        Assert.Equal("Pipe 2 Insulation Thickness", MainWindow.Btn6.ToolTipText)
        ' On Gpas4, Btn6 picks pipe 2's insulation. Item 4 sets InsThk2Index to 4 and stores it
        ' under Tabs.
        MainWindow.Btn6_4.PerformClick()
        Assert.Equal(4, Module1.InsThk2Index)
        Assert.Equal("4", CStr(Registry.GetValue(Root & "\Tabs", "InsThk2Index", "")))
    End Sub

    <Fact>
    Public Sub StartRestoresSavedBoundsAndHistory()
        Selection()
        ' The registry is seeded before Show, so the window's Load reads the bounds, the history
        ' and the active tab.
        Registry.SetValue(Root & "\SizeAndLocation", "Top", 120)
        Registry.SetValue(Root & "\SizeAndLocation", "Left", 100)
        Registry.SetValue(Root & "\SizeAndLocation", "Width", 900)
        Registry.SetValue(Root & "\SizeAndLocation", "Height", 700)
        Registry.SetValue(Root & "\TabList", "Tablist1", "Flan1")
        Registry.SetValue(Root & "\TabList", "Tablist2", "Flan3")
        Registry.SetValue(Root & "\TabList", "TablistIndex", 2)
        Registry.SetValue(Root & "\Tabs", "ActiveTab", "Flan3")
        Try
            MainWindow.Show()
            ' Rectangle takes left, top, width, height: 100, 120, 900, 700 from the values above.
            Assert.Equal(New System.Drawing.Rectangle(100, 120, 900, 700), MainWindow.Bounds)
            Assert.Equal("Flan3", Module1.ActiveTab)
            ' TablistIndex 2 points at the last of two entries, so forward is disabled and back is
            ' enabled.
            Assert.False(MainWindow.ToolStripMenuItem1.Enabled)
            Assert.True(MainWindow.ToolStripMenuItem2.Enabled)
            MainWindow.ToolStripMenuItem2.PerformClick()
            Assert.Equal("Flan1", Module1.ActiveTab)
            Assert.Empty(Messages)
        Finally
            MainWindow.Hide()
        End Try
    End Sub
End Class
