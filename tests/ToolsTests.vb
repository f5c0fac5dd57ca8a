Imports DrateNor
Imports Microsoft.Win32

''' <summary>
''' The main window's tools: Settings (units), Find, About, Print and the web buttons, each used
''' through the program's own handlers as the user reaches them.
''' </summary>
Public Class ToolsTests
    Inherits ProgramTest

    ''' <summary>
    ''' Cached reference to the program's My.Forms collection, whose properties return the default
    ''' window instances the toolbar handlers open.
    ''' </summary>
    Private Shared ReadOnly Forms As DrateNor.My.MyProject.MyForms = DrateNor.My.MyProject.Forms
    ''' <summary>
    ''' Registry key where SaveConfigs stores the unit choices; the tests read its "Units" value to
    ''' see what Apply persisted.
    ''' </summary>
    Private Const Configs As String = "HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Configs"

    ''' <summary>Imperial units, NPS 6 class 300# RF on the default tab Flan1.</summary>
    Private Shared Sub OpenFlan1Imperial()
        ' LoadSettings comes first so the unit overrides start from stored values; the configs are
        ' saved and reloaded so the program state is what a start would read.
        Module1.LoadSettings()
        Module1.Units = "Imperial" : Module1.ListUnits = "Inches" : Module1.DegUnits = "Fahrenheit"
        Module1.Fractionize = "No" : Module1.GapIndex = 3
        Module1.SaveConfigs()
        Module1.LoadConfigs()
        ' The selections are saved before OpenTab because the tab is drawn from the stored
        ' settings.
        Module1.MainSize = 17 : Module1.ASMEClass = "300#" : Module1.Face = "RF"
        Module1.SaveSettings()
        OpenTab("Flan1")
    End Sub

    ''' <summary>Opens Settings from the toolbar, picks a unit system and presses Apply.</summary>
    Private Shared Sub ApplyUnits(metric As Boolean)
        ' ToolStripButton9 opens the Settings window; Button4 applies the chosen unit system.
        MainWindow.ToolStripButton9.PerformClick()
        If metric Then Forms.frmConfigs.ISO_Metric.Checked = True Else Forms.frmConfigs.US_Customary_Units.Checked = True
        Forms.frmConfigs.Button4.PerformClick()
    End Sub

    ''' <summary>Shows the main window once, so its Load runs as at start-up, and hides it again.</summary>
    Private Shared Sub StartMainWindow()
        ' Showing the window runs its Load the first time; hiding it keeps the same instance for
        ' the handlers that follow.
        MainWindow.Show()
        MainWindow.Hide()
    End Sub

    <Fact>
    Public Sub Settings_ApplySwitchesTheOpenTabToMetricAndBack()
        OpenFlan1Imperial()
        Assert.Equal("Flange Wt =  45.18 lb", MainWindow.Label2.Text)

        ApplyUnits(metric:=True)
        ' The same flange in kilograms: 45.18 lb × 0.4536 ≈ 20.49 kg, so the open tab is
        ' recomputed on Apply and not only relabelled.
        Assert.Equal("Flange Wt =  20.49 kg", MainWindow.Label2.Text)
        ' Apply also writes the unit system to the Configs key, which
        ' Settings_MetricIsKeptForTheNextStart relies on.
        Assert.Equal("Metric", Registry.GetValue(Configs, "Units", ""))

        ApplyUnits(metric:=False)
        Assert.Equal("Flange Wt =  45.18 lb", MainWindow.Label2.Text)
        Assert.Equal("Imperial", Registry.GetValue(Configs, "Units", ""))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Settings_ApplyKeepsTheSwageSizesWhileThePipeSizeUnitsStay()
        OpenFlan1Imperial()
        Module1.Sch = "XS" : Module1.PipeNominalBore2 = "3" : Module1.PipeReducedSize = "1+1/2"
        Module1.SaveSettings()
        OpenTab("Fswa1")
        Assert.StartsWith("3""NPS x 1+1/2""NPS", MainWindow.Label1.Text)

        ' Applying the same unit system again must leave the stored swage sizes and their NPS
        ' labels as they were.
        ApplyUnits(metric:=False) ' nothing changed
        Assert.StartsWith("3""NPS x 1+1/2""NPS", MainWindow.Label1.Text)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Settings_MetricIsKeptForTheNextStart()
        OpenFlan1Imperial()
        ApplyUnits(metric:=True)

        ' A new start reads the stored configuration and the stored tab, as the main window's Load does.
        Module1.Units = "" : Module1.ActiveTab = ""
        Module1.LoadConfigs()
        Module1.LoadActiveTab()
        Module1.LoadSettings()
        Module1.Clicker()
        ' Flan1 comes back from the stored tab, and the kilogram weight shows the metric setting
        ' was read back.
        Assert.Equal("Flan1", Module1.ActiveTab)
        Assert.Equal("Flange Wt =  20.49 kg", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub Settings_PipeSpacingListShowsTheStoredGapFromTheGapFile()
        OpenFlan1Imperial() ' GapIndex 3 stored
        StartMainWindow()
        MainWindow.ToolStripButton9.PerformClick()
        ' The same stored GapIndex 3 shows "2" in the imperial list and "50" after the switch to
        ' metric, so the list follows the unit system.
        Assert.Equal("2", Forms.frmConfigs.ComboBox1.Text)
        Forms.frmConfigs.Button3.PerformClick()

        ApplyUnits(metric:=True)
        MainWindow.ToolStripButton9.PerformClick()
        Assert.Equal("50", Forms.frmConfigs.ComboBox1.Text)
        Forms.frmConfigs.Button3.PerformClick()
    End Sub

    <Fact>
    Public Sub Find_ListsMatchingTabsAndAPickOpensIt_EmptyListsNothing()
        OpenFlan1Imperial()
        ' The active tab is set to a different tab so the pick from the list can be seen to change
        ' it.
        Module1.ActiveTab = "Flan7"
        MainWindow.ToolStripButton15.PerformClick()
        Dim search = Forms.frmSearch
        Assert.True(search.Visible)

        search.TextBox1.Text = "pipet"
        ' "pipet" matches twelve tab names, and the tenth entry, at index 9, is the one picked
        ' below.
        Assert.Equal(12, search.ListBox1.Items.Count)
        Assert.Equal("Flanged Pipet", search.ListBox1.Items(9))

        search.ListBox1.SelectedIndex = 9
        ' ListBox has no PerformClick, so the protected Control.OnClick is called by reflection to
        ' raise Click as a mouse click would.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(search.ListBox1, {EventArgs.Empty})
        Assert.Equal("Wbpi10", Module1.ActiveTab)
        Assert.Equal("6"" x 3""NPS Flanged Pipet 300#", MainWindow.Label1.Text)

        search.TextBox1.Text = ""
        ' An empty search lists nothing rather than every tab.
        Assert.Empty(search.ListBox1.Items)
        search.TextBox1.Text = "[pipe" ' an unclosed [ is taken literally
        Assert.Empty(search.ListBox1.Items)
        Assert.Equal("Wbpi10", Module1.ActiveTab)
        MainWindow.ToolStripButton15.PerformClick()
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Find_AfterTheUserClosesTheSearchWindowTheNextClickOpensItAgain()
        MainWindow.ToolStripButton15.PerformClick()
        ' The window is closed directly, not through the toolbar, and the next click must still
        ' open it again.
        Forms.frmSearch.Close()
        MainWindow.ToolStripButton15.PerformClick()
        Assert.True(Forms.frmSearch.Visible)
        ' A click while the search window is open closes it and clears SearchFormOpen.
        MainWindow.ToolStripButton15.PerformClick()
        Assert.False(Module1.SearchFormOpen)
    End Sub

    <Fact>
    Public Sub About_ShowsTheVersionText()
        MainWindow.AboutToolStripMenuItem.PerformClick()
        Assert.True(Forms.frmAbout.Visible)
        Assert.StartsWith("Version 15.0", Forms.frmAbout.TextBox5.Text)
        Forms.frmAbout.Close()
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub WebButtons_WithNoNetworkSayNotOnline()
        OpenFlan1Imperial()
        StartMainWindow()
        ' IsOnline is forced to False so both web buttons take the not-online path and show their
        ' messages.
        Module1.IsOnline = False
        MainWindow.ToolStripButton18.PerformClick()
        MainWindow.ToolStripButton19.PerformClick()
        Assert.Contains("Not online: Support not available", Messages)
        Assert.Contains("Not online: Internet not available", Messages)
    End Sub

    <Fact>
    Public Sub Print_SendsAPageWithTheWindowToThePrinter()
        OpenFlan1Imperial()
        MainWindow.Show()
        Dim folder = PdfPrinterFolder()
        ' The printer names each file by its job, so a file of an earlier run may be written over: new means written now.
        Dim started = Date.Now.AddSeconds(-1)
        ' The width is kept so the test can show that printing leaves the window's size as it was.
        Dim width = MainWindow.Width

        ' PerformClick blocks while the modal print dialog runs its own message loop, in which the
        ' timer still ticks; Finally stops the timer even if printing throws.
        PrintDialogWatcher.Enabled = True
        Try
            MainWindow.ToolStripButton17.PerformClick()
        Finally
            PrintDialogWatcher.Enabled = False
        End Try

        Dim printed As String() = {}
        ' The PDF is written after the click returns, so the folder is polled for up to 60 seconds
        ' for a file written since the start.
        WaitFor(Function()
                    printed = If(Directory.Exists(folder), Directory.GetFiles(folder, "*.pdf").Where(Function(pdf) File.GetLastWriteTime(pdf) >= started).ToArray(), New String() {})
                    Return printed.Length > 0
                End Function, 60)
        Assert.NotEmpty(printed)
        ' Each new PDF must be larger than 10000 bytes; the file name is the message when the
        ' check fails.
        Assert.All(printed, Sub(pdf) Assert.True(New FileInfo(pdf).Length > 10000, pdf))
        Assert.Equal(width, MainWindow.Width)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>Presses OK in the print dialog as soon as it shows.</summary>
    Private Shared WithEvents PrintDialogWatcher As New Timer With {.Interval = 100}

    ''' <summary>
    ''' Each tick scans the open forms for a window titled "Print" and clicks an OK button found
    ''' anywhere among its nested controls; a dialog not shown yet is found on a later tick.
    ''' </summary>
    Private Shared Sub PrintDialogWatcher_Tick(sender As Object, e As EventArgs) Handles PrintDialogWatcher.Tick
        For Each form In Application.OpenForms.Cast(Of Form)().ToList()
            If form.Text = "Print" Then
                Dim ok = Descendants(form).OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "OK")
                If ok IsNot Nothing Then ok.PerformClick()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Depth-first and recursive: each control is yielded before its own children, so buttons
    ''' inside panels or group boxes are reached too.
    ''' </summary>
    Private Shared Iterator Function Descendants(parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each grandChild In Descendants(child)
                Yield grandChild
            Next
        Next
    End Function

    ''' <summary>Where the CUPS PDF printer puts its files: its Out setting, ${HOME} being the user's home.</summary>
    Private Shared Function PdfPrinterFolder() As String
        ' The first trimmed line starting with "Out " holds the output folder; Substring(4)
        ' removes that prefix.
        Dim out = File.ReadAllLines("/etc/cups/cups-pdf.conf").Select(Function(l) l.Trim()).First(Function(l) l.StartsWith("Out "))
        ' Field index 5 of the user's /etc/passwd line is the home directory that replaces
        ' ${HOME}.
        Dim home = File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(f) f(0) = Environment.UserName)(5)
        Return out.Substring(4).Trim().Replace("${HOME}", home).Replace("${USER}", Environment.UserName)
    End Function

    ''' <summary>
    ''' Polls every 100 ms and calls DoEvents so the UI thread keeps handling messages; on timeout
    ''' it returns quietly and the caller's assertion reports the failure.
    ''' </summary>
    Private Shared Sub WaitFor(condition As Func(Of Boolean), seconds As Integer)
        Dim until = Date.Now.AddSeconds(seconds)
        Do Until condition() OrElse Date.Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        Loop
    End Sub
End Class
