''' <summary>
''' Fittings: buttwelded, threaded, socketwelded, swages and nipples each show the values their tables hold.
''' </summary>
Public Class FittingsTests
    Inherits ProgramTest

    ''' <summary>Starts from the default settings in the given unit system, sizes listed as NPS.</summary>
    Private Shared Sub Start(units As String)
        ' Start writes the configuration values, saves and reloads them, and only then loads the
        ' settings, so each test sets its own selections on Module1 afterwards and saves them
        ' before it opens a tab.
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
    Public Sub Ftbw7_ReducingTeeShowsWeightOfChosenBranchAndSchedule()
        ' Sizes are row indexes, not inches: the header asserted below shows MainSize 11 as 2" and
        ' SmallSize 9 as 1+1/4".
        Start("Metric")
        Module1.Sch = "XS"
        Module1.MainSize = 11
        Module1.SmallSize = 9
        ' The selections are saved before OpenTab, which sets ActiveTab, saves it and calls
        ' Clicker to redraw.
        Module1.SaveSettings()
        OpenTab("Ftbw7")
        Assert.Empty(Messages)
        ' Label1 puts both sizes, the title and the schedule together, with two spaces before
        ' "Sch-".
        Assert.Equal("2"" x 1+1/4""NPS " & Module1.Title & "  Sch-XS", MainWindow.Label1.Text)
        Assert.Equal("Weight =  1.78 kg", MainWindow.Label2.Text)
        ' Btn2 shows the chosen small size.
        Assert.Equal("1+1/4""", MainWindow.Btn2.Text)
    End Sub

    <Fact>
    Public Sub Ftbw7_WeightKeepsItsDecimalsWhereTheDecimalSeparatorIsAComma()
        ' The culture is kept so that Finally can restore it: tests run one after another, and a
        ' German culture left behind would change how numbers are formatted in later tests.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Start("Metric")
            Module1.Sch = "XS" : Module1.MainSize = 11 : Module1.SmallSize = 9
            Module1.SaveSettings()
            OpenTab("Ftbw7")
            ' These are the selections of the test above, and only the separator differs (1.78
            ' becomes 1,78), so the weight is formatted with the current culture.
            Assert.Equal("Weight =  1,78 kg", MainWindow.Label2.Text)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub Ftsc1_ThreadedElbowWeightInPoundsAtRating6000()
        Start("Imperial")
        ' Threaded fittings take a rating instead of a schedule, and the header ends with the
        ' rating with no "Sch-" prefix.
        Module1.Rating = "6000#"
        Module1.MainSize = 6
        Module1.SaveSettings()
        OpenTab("Ftsc1")
        Assert.Empty(Messages)
        Assert.Equal("1/2""NPS " & Module1.Title & " 6000#", MainWindow.Label1.Text)
        Assert.Equal("Weight =  0.6 lb", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub Ftsw8_OneTableServesImperialWithChosenSmallSize()
        Start("Imperial")
        Module1.Rating = "6000#"
        ' The header shows MainSize 8 as 1" and SmallSize 6 as 1/2".
        Module1.MainSize = 8
        Module1.SmallSize = 6
        Module1.SaveSettings()
        OpenTab("Ftsw8")
        Assert.Empty(Messages)
        Assert.Equal("1"" x 1/2""NPS " & Module1.Title & " 6000#", MainWindow.Label1.Text)
        Assert.Equal("Weight =  0.79 lb", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub Fswa1_SwageFoundByNominalBoreAndReducedSize()
        Start("Imperial")
        Module1.Sch = "XS"
        ' The swage is found by bore strings, not by the MainSize and SmallSize indexes.
        Module1.PipeNominalBore2 = "2"
        Module1.PipeReducedSize = "1"
        Module1.SaveSettings()
        OpenTab("Fswa1")
        Assert.Empty(Messages)
        Assert.Equal("2""NPS x 1""NPS " & Module1.Title & " Sch-XS", MainWindow.Label1.Text)
        Assert.Equal("Weight =  2.58 lb", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub Ftbw9_ConcentricReducerSketchGetsPipeWallOfTheSchedule()
        Start("Metric")
        Module1.Sch = "STD"
        Module1.MainSize = 11
        Module1.SmallSize = 8
        Module1.SaveSettings()
        OpenTab("Ftbw9")
        Assert.Empty(Messages)
        ' Columns 39 and 44 are the main and small end walls the sketch shows.
        Assert.Equal("3.91", Module1.ActiveDba(1, 11, 39))
        ' Both walls are read from the main size row (11). The small end's wall comes from a
        ' different column of that same row.
        Assert.Equal("3.38", Module1.ActiveDba(1, 11, 44))
    End Sub

    <Fact>
    Public Sub Ftsc5_RatingTheStreetElbowIsNotMadeInShowsNotManufactured()
        Start("Imperial")
        ' This test checks Label2 only. It does not assert that no message box was shown.
        Module1.Rating = "2000#"
        Module1.MainSize = 6
        Module1.SaveSettings()
        OpenTab("Ftsc5")
        Assert.Equal("Not manufactured with the selected parameters", MainWindow.Label2.Text)
    End Sub
End Class
