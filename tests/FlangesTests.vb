Imports DrateNor

''' <summary>
''' The Flanges menu: each section opens its tab through the program's own code and shows values
''' from the shipped data (header labels, or the table cell a sketch label prints).
''' </summary>
Public Class FlangesTests
    Inherits ProgramTest

    ''' <summary>Saved settings as the user leaves them: units, size list in inches, default selections.</summary>
    Private Shared Sub Selection(units As String)
        ' Selection loads the saved settings first, then writes, saves and reloads the
        ' configuration, so the settings it loaded stay in place.
        Module1.LoadSettings()
        Module1.Units = units
        Module1.ListUnits = "Inches"
        Module1.DegUnits = "Fahrenheit"
        Module1.Fractionize = "No"
        Module1.GapIndex = 1
        Module1.SaveConfigs()
        Module1.LoadConfigs()
    End Sub

    Private Shared Sub Open(tab As String)
        ' Open saves the selections a test made on Module1, then opens the tab through OpenTab.
        Module1.SaveSettings()
        OpenTab(tab)
    End Sub

    <Fact>
    Public Sub AsmeB165WeldNeckShowsStudBoltsOfTheChosenSize()
        Selection("Imperial")
        ' In this table MainSize 17 is 6", as the header shows.
        Module1.MainSize = 17
        Module1.ASMEClass = "300#"
        Module1.Face = "RF"
        Open("Flan1")
        Assert.Empty(Messages)
        Assert.StartsWith("6""NPS", MainWindow.Label1.Text)
        Assert.Contains("300# RF Sch-STD", MainWindow.Label1.Text)
        ' In Imperial units the stud length carries an inch mark.
        Assert.Equal("StudBolt Size : 3/4"" UNC  (or M20)  x 4.75"" Long", MainWindow.Label6.Text)
    End Sub

    <Fact>
    Public Sub SizeNotMadeInTheClassShowsNotManufactured()
        Selection("Imperial")
        Module1.MainSize = 14 ' 3-1/2", not made in 1500#
        Module1.ASMEClass = "1500#"
        Open("Flan1")
        Assert.Empty(Messages)
        ' An unmade size is kept as chosen, not clamped, and the drawing reports it in Label2.
        Assert.Equal(14, Module1.MainSize)
        Assert.Equal("Not manufactured with the selected parameters", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub B1647SeriesAShowsMetricStudLength()
        Selection("Metric")
        ' Here MainSize 28 shows as 28"NPS. Row indexes map to sizes per table.
        Module1.MainSize = 28
        Module1.ASMEClass = "300#"
        Module1.Face = "RF"
        Open("Flaa1")
        Assert.StartsWith("28""NPS", MainWindow.Label1.Text)
        Assert.EndsWith("300# RF", MainWindow.Label1.Text)
        ' In Metric units the stud length, 305, has no unit mark.
        Assert.Equal("StudBolt Size : 1+5/8"" UNC  (or M42)  x 305 Long", MainWindow.Label6.Text)
    End Sub

    <Fact>
    Public Sub B1647SeriesBSketchCountsTheHoles()
        Selection("Imperial")
        ' In this table MainSize 27 shows as 26"NPS.
        Module1.MainSize = 27
        Module1.ASMEClass = "150#"
        Module1.Face = "RF"
        Open("Flap1")
        Assert.StartsWith("26""NPS", MainWindow.Label1.Text)
        Assert.EndsWith("150# RF", MainWindow.Label1.Text)
        ' Column 19 of the size row holds the hole count as text.
        Assert.Equal("36 Holes", Module1.ActiveDba(1, 27, 19))
    End Sub

    <Fact>
    Public Sub OrificeFlangeBoltsAddThePlate()
        Selection("Imperial")
        Module1.MainSize = 11
        Module1.ASMEClass = "600#"
        Module1.Face = "RF"
        Open("Orif1")
        Assert.StartsWith("2""NPS", MainWindow.Label1.Text)
        Assert.EndsWith("600# RF", MainWindow.Label1.Text)
        ' Orifice flanges append the plate thickness note to the bolt length.
        Assert.Equal("StudBolt Size : 5/8"" UNC  (or M16)  x 5"" Long, plus orifice plate thickness", MainWindow.Label6.Text)
    End Sub

    <Fact>
    Public Sub Api6BShowsTheRingOfTheSize()
        Selection("Metric")
        ' API flanges use their own size index and rating index, and in this table 6 shows as
        ' 4+1/16".
        Module1.MainSizeAPI = 6
        Module1.APIRatingIndex = 1
        Open("Fl6b1")
        Assert.StartsWith("4+1/16""NPS", MainWindow.Label1.Text)
        Assert.Equal("RTJ Ring No : R37", MainWindow.Label4.Text)
    End Sub

    <Fact>
    Public Sub OrificeSketchLabelsOnceAfterTheSizeIsClamped()
        Selection("Imperial")
        ' 27 lies past this table's sizes, and the assert shows it clamped to 17.
        Module1.MainSize = 27
        Module1.ASMEClass = "300#"
        Module1.Face = "RF"
        Open("Orif1")
        Assert.Equal(17, Module1.MainSize)
        ' The cells are checked after drawing, and each suffix (" Holes", " Dia" with its inch
        ' mark) appears exactly once.
        Assert.Equal("12 Holes", Module1.ActiveDba(1, 17, 35))
        Assert.Equal("0.88"" Dia", Module1.ActiveDba(1, 17, 36))
    End Sub

    <Fact>
    Public Sub Api6BSketchInchMarkOnceAfterTheRatingIsClamped()
        Selection("Imperial")
        Module1.MainSizeAPI = 6
        ' Rating index 4 is clamped to 3 for this tab. Flbx1, below, does the opposite and raises
        ' a low index.
        Module1.APIRatingIndex = 4
        Open("Fl6b1")
        Assert.Equal(3, Module1.APIRatingIndex)
        ' The value carries a single inch mark.
        Assert.Equal("9.5""", Module1.ActiveDba(1, 6, 44))
    End Sub

    <Fact>
    Public Sub Api6BXMovesALowRatingUpTo10000Psi()
        Selection("Imperial")
        Module1.MainSizeAPI = 6
        Module1.APIRatingIndex = 1
        ' Flbx1 raises index 1 to 4, and the header then reads 10000 PSI.
        Open("Flbx1")
        Assert.Equal(4, Module1.APIRatingIndex)
        Assert.Contains("10000 PSI", MainWindow.Label1.Text)
        Assert.Equal("RTJ Ring No : BX-154", MainWindow.Label4.Text)
    End Sub

    <Fact>
    Public Sub ReducingFlangeReadsTheImperialB165Table()
        Selection("Imperial")
        Module1.MainSize = 17
        ' SmallSize 14 shows as 3+1/2".
        Module1.SmallSize = 14
        Module1.ASMEClass = "300#"
        Open("Flre1")
        Assert.StartsWith("6"" x 3+1/2""NPS", MainWindow.Label1.Text)
        Assert.Contains("300#", MainWindow.Label1.Text)
        ' Column 60 of the main size row is read, even though a small size was chosen.
        Assert.Equal("4", Module1.ActiveDba(1, 17, 60))
    End Sub

    <Fact>
    Public Sub CompactFlangeStudLengthInInches()
        Selection("Imperial")
        Module1.MainSize = 17
        Module1.ASMEClass = "300#"
        Open("Flco1")
        ' The compact flange bolt line includes the quantity.
        Assert.Equal("StudBolts :  Qty 10 - 3/4"" UNC  (or M20)  x 6.1"" Long", MainWindow.Label6.Text)
    End Sub

    <Fact>
    Public Sub En10921WeldNeckShowsBolting()
        Selection("Metric")
        Module1.MainSize = 17
        ' DinClass is a string, and "40" is shown as PN 40.
        Module1.DinClass = "40"
        Open("Fldi3")
        Assert.Contains("PN 40 (Type 11)", MainWindow.Label1.Text)
        Assert.Equal("StudBolt Size : M24 x 125 Long", MainWindow.Label6.Text)
    End Sub

    <Fact>
    Public Sub En10921HoleInInchesOnceAfterTheSizeIsClamped()
        Selection("Imperial")
        ' Size 20 is clamped to 17 for this class.
        Module1.MainSize = 20
        Module1.DinClass = "40"
        Open("Fldi3")
        Assert.Equal(17, Module1.MainSize)
        ' Column 61 is converted to inches with one inch mark.
        Assert.Equal("1.02"" Dia", Module1.ActiveDba(1, 17, 61))
    End Sub

    <Fact>
    Public Sub HubClampShowsItsStudbolts()
        Selection("Imperial")
        Module1.MainSize = 17
        Module1.Sch = "STD"
        Open("Flhb1")
        Assert.StartsWith("6""NPS", MainWindow.Label1.Text)
        Assert.Equal("4 Studbolts Supplied with Connector", MainWindow.Label6.Text)

        Module1.MainSize = 2 ' a header row: the smallest size, 4, is taken instead
        Open("Flhb1")
        ' The same header-row rule is shown here: the size falls back to 4, and that size is
        ' reported as not manufactured.
        Assert.Equal(4, Module1.MainSize)
        Assert.Equal("Not manufactured with the selected parameters", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub Bs10UsesItsOwnSizeAndLeavesTheSharedSize()
        Selection("Metric")
        Module1.MainSize = 17
        ' BS 10 uses MainSizeBS and Table. MainSize 17 is left untouched, as the last assert
        ' checks.
        Module1.MainSizeBS = 6
        Module1.Table = "D"
        Open("Flbs1")
        Assert.Equal("1+1/4""NPS BS 10 Flange Table D", MainWindow.Label1.Text)
        Assert.Equal(17, Module1.MainSize)
    End Sub
End Class
