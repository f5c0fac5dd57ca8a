''' <summary>
''' Pipe, welded branches, nuts and strainers: each section shows the values its tables hold.
''' </summary>
Public Class PipeTests
    Inherits ProgramTest

    ''' <summary>Starts from the default settings in the given unit system, sizes listed as NPS.</summary>
    Private Shared Sub Start(units As String)
        ' The configuration is reloaded before the settings, as in the other test classes.
        Module1.Units = units
        Module1.ListUnits = "Inches"
        Module1.DegUnits = "Fahrenheit"
        Module1.Fractionize = "No"
        Module1.GapIndex = 1
        Module1.SaveConfigs()
        Module1.LoadConfigs()
        Module1.LoadSettings()
    End Sub

    <Fact>
    Public Sub Pipe1_ShowsWeightOfChosenSizeAndSchedule()
        Start("Metric")
        Module1.Sch = "STD"
        Module1.MainSize = 17
        ' No SaveSettings here, and the asserts show the drawing takes the values set on Module1.
        OpenTab("Pipe1")
        ' Joining the messages puts any message box text into the failure output.
        Assert.Equal("", String.Join("|", Messages))
        Assert.Equal("6""NPS  Sch-STD " & Module1.Title, MainWindow.Label1.Text)
        Assert.Equal("Weight =  28.26 kg/m", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub Piwt1_UnitSwitchConvertsWallThickness()
        Start("Imperial")
        ' The wall thickness is held as a string, in inches while the units are Imperial.
        Module1.PipeNominalBore = "6"
        Module1.PipeWallThk = "0.280"
        Module1.SaveSettings()
        OpenTab("Piwt1")
        Assert.Equal("6""NPS Pipe x 0.280"" Wall Thickness", MainWindow.Label1.Text)
        Assert.Equal("Weight =  18.99 lb/ft", MainWindow.Label2.Text)

        ' The settings form's default instance is used, so the unit switch goes through its own
        ' Button4 handler.
        Dim settings = DrateNor.My.MyProject.Forms.frmConfigs
        settings.Show()
        settings.ISO_Metric.Checked = True
        settings.Button4.PerformClick()

        Assert.Equal("", String.Join("|", Messages))
        ' 0.280" × 25.4 = 7.112 mm, stored as 7.11. The header then drops the inch mark, and the
        ' weight matches Pipe1's 6" STD in kg/m.
        Assert.Equal("7.11", Module1.PipeWallThk)
        Assert.Equal("6""NPS Pipe x 7.11 Wall Thickness", MainWindow.Label1.Text)
        Assert.Equal("Weight =  28.26 kg/m", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub Wbol1_ShowsWeldoletOfChosenBranchAndSchedule()
        Start("Metric")
        Module1.MainSize = 17
        Module1.SmallSize = 11
        Module1.Sch = "XS"
        Module1.SaveSettings()
        ' The saved selections are loaded back before the tab opens.
        Module1.LoadSettings()
        OpenTab("Wbol1")
        Assert.Empty(Messages)
        Assert.StartsWith("6"" x 2""NPS", MainWindow.Label1.Text)
        Assert.EndsWith("Sch-XS", MainWindow.Label1.Text)
        ' This weight format has no space before the unit, unlike the fittings.
        Assert.Equal("Weight = 1kg", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub Wbol10_WeldoflangeAt600_ShowsItsWeight()
        Start("Imperial")
        ' Here 19 is 10" and 8 is 1", as the header shows.
        Module1.MainSize = 19
        Module1.SmallSize = 8
        Module1.ASMEClass = "600#"
        Module1.Sch = "XS"
        Module1.SaveSettings()
        Module1.LoadSettings()
        OpenTab("Wbol10")
        Assert.Empty(Messages)
        Assert.Equal("10"" x 1""NPS Weldoflange 600# Sch-XS", MainWindow.Label1.Text)
        Assert.Equal("Weight = 6.61lb", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub UncNuts_ShowWeightOfOneNutInPounds()
        Start("Imperial")
        Module1.UNC_NutSize = 5
        Module1.SaveSettings()
        Module1.LoadSettings()
        ' The menu item opens Nuts2 itself, and size 5 shows as 3/4".
        MainWindow.UNCNutsToolStripMenuItem.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal("Nuts2", Module1.ActiveTab)
        Assert.Equal("3/4"" " & Module1.Title, MainWindow.Label1.Text)
        Assert.Equal("Weight = 0.17lb", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub Srra3_LoadsItsTableFromTheStrainerFolder()
        Start("Metric")
        Module1.MainSize = 11
        Module1.SaveSettings()
        Module1.LoadSettings()
        ' The test setup copies DataBase with its subfolders, so a table kept in a subfolder is
        ' present.
        OpenTab("Srra3")
        Assert.Empty(Messages)
        Assert.StartsWith("2""NPS", MainWindow.Label1.Text)
        Assert.Equal("Weight = 4.5kg", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub BathTubStrainer_ShowsNoLongOptionLeftFromTopHat()
        Start("Metric")
        Module1.MainSize = 17
        Module1.ASMEClass = "150#"
        Module1.SaveSettings()
        Module1.LoadSettings()
        ' StrainersTab4 fills Label3 with a long option.
        MainWindow.StrainersTab4.PerformClick()
        Assert.Equal("Weight Long Option = 5.6 kg", MainWindow.Label3.Text)
        ' Opening StrainersTab5 must clear Label3, not leave the previous text behind.
        MainWindow.StrainersTab5.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal("Weight = 4.9 kg", MainWindow.Label2.Text)
        Assert.Equal("", MainWindow.Label3.Text)
    End Sub
End Class
