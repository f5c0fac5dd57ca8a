Imports DrateNor

''' <summary>
''' Pipe spacing (main menu Spacing, tabs Gpas1..Gpas4): the centre-to-centre distance the sketch
''' shows for the chosen pipes, classes, insulation and gap (Settings), against a hand calculation.
''' STD pipe ODs: NPS 6 = 168.3 mm, NPS 4 = 114.3 mm; flange ODs: 300# NPS 6 = 317.5 mm,
''' 150# NPS 4 = 228.6 mm.
''' </summary>
Public Class SpacingTests
    Inherits ProgramTest

    ''' <summary>Units and gap as Settings stores them, then pipe 1 NPS 6 (300#) and pipe 2 NPS 4 (150#).</summary>
    Private Shared Sub Setup(units As String, gapIndex As Integer)
        Module1.Units = units
        Module1.ListUnits = "Inches"
        Module1.DegUnits = "Fahrenheit"
        Module1.Fractionize = "No"
        Module1.GapIndex = gapIndex
        Module1.SaveConfigs()
        Module1.LoadConfigs() ' as the main window's Load does: configuration, then the gap table
        Module1.LoadGapFile()
        Module1.LoadSettings()
        Module1.MainSize = 17 : Module1.SmallSize = 15
        Module1.ASMEClass = "300#" : Module1.ASMEClass2 = "150#"
        Module1.InsThkIndex = 4 : Module1.InsThk2Index = 3
        Module1.SaveSettings()
    End Sub

    ''' <summary>The text the sketch draws for a value label of the given column (as DoDrawing formats it).</summary>
    Private Shared Function Shown(column As Integer) As String
        Module1.TempString = Module1.ActiveDba(1, Module1.MainSize, column)
        Module1.FormatDim()
        Module1.ImperialiseWereNecessary()
        Module1.FractionizeIfNeccessary()
        Return Module1.TempString & Module1.Inchsign
    End Function

    <Fact>
    Public Sub Gpas1_BarePipes_AreRadiusPlusGapPlusRadiusApart()
        Setup("Metric", 3) ' gap 50 mm
        OpenTab("Flan1")
        MainWindow.mnuSpacing.PerformClick()
        Assert.True(Messages.Count = 0, String.Join("|", Messages))
        Assert.Equal("Gpas1", Module1.ActiveTab)
        Assert.Equal("Gap = 50", MainWindow.Label2.Text)
        Assert.Equal("", MainWindow.Label3.Text) ' the flange tab's bolt line is not left behind
        ' 168.3 / 2 + 50 + 114.3 / 2 = 191.3 mm, shown in whole mm
        Assert.Equal("191", Shown(24))
    End Sub

    <Fact>
    Public Sub Gpas2_InsulatedPipes_AddBothInsulationThicknesses()
        Setup("Metric", 1) ' gap 25 mm
        OpenTab("Gpas2")
        Assert.True(Messages.Count = 0, String.Join("|", Messages))
        Assert.Equal("Gap = 25", MainWindow.Label2.Text)
        ' 84.15 + 50 (insulation 1) + 25 + 57.15 + 40 (insulation 2) = 256.3 mm
        Assert.Equal("256", Shown(26))
    End Sub

    <Fact>
    Public Sub Gpas3_FlangedPipes_LargerFlangeFacingThePipeGoverns()
        Setup("Imperial", 3) ' gap 50 mm = 2"
        OpenTab("Gpas3")
        Assert.True(Messages.Count = 0, String.Join("|", Messages))
        Assert.Equal("Gap = 2""", MainWindow.Label2.Text)
        ' flange 1 facing pipe 2: 158.75 + 50 + 57.15 = 265.9 mm; flange 2 facing pipe 1:
        ' 114.3 + 50 + 84.15 = 248.45 mm; 265.9 mm / 25.4 = 10.47"
        Assert.Equal("10.47""", Shown(26))
    End Sub

    <Fact>
    Public Sub Gpas4_InsulatedFlangedPipes_AddInsulationToTheGoverningLayout()
        Setup("Imperial", 2) ' gap 40 mm = 1.5"
        OpenTab("Gpas4")
        Assert.True(Messages.Count = 0, String.Join("|", Messages))
        Assert.Equal("Gap = 1.5""", MainWindow.Label2.Text)
        ' insulation 2" and 1.5" count as 51 and 38 mm: 158.75 + 51 + 40 + 57.15 + 38 = 344.9 mm
        ' (the other layout gives 114.3 + 38 + 40 + 84.15 + 51 = 327.45); 344.9 / 25.4 = 13.58"
        Assert.Equal("13.58""", Shown(28))
    End Sub

    <Fact>
    Public Sub Gpas3_Pipe2SizeNotMadeInItsClass_SaysNotManufactured()
        Setup("Metric", 1)
        Module1.SmallSize = 14 : Module1.ASMEClass2 = "2500#" ' no 3-1/2" 2500# flange
        Module1.SaveSettings()
        OpenTab("Gpas3")
        Assert.True(Messages.Count = 0, String.Join("|", Messages))
        Assert.Equal("Not manufactured with the selected parameters", MainWindow.Label2.Text)
        Assert.Equal("Try another size or class", MainWindow.Label3.Text)
    End Sub

    <Fact>
    Public Sub PickingPipe1Size_KeepsPipe2Size_AfterAFlangeTab()
        Setup("Imperial", 1)
        OpenTab("Flan1") ' fills the size rows with the flange table's 41 columns
        MainWindow.mnuSpacing.PerformClick()
        MainWindow.Btn1_16.PerformClick() ' pipe 1: the 16th size, NPS 8
        Assert.True(Messages.Count = 0, String.Join("|", Messages))
        Assert.Equal("Pipe Spacing for : 8"" x 4""NPS Pipes", MainWindow.Label1.Text)
        ' 219.1 / 2 + 25 + 114.3 / 2 = 191.7 mm = 7.55"
        Assert.Equal("7.55""", Shown(24))
    End Sub
End Class
