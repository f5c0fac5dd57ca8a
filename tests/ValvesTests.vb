Imports DrateNor

''' <summary>
''' Gaskets, valves and line blanks: each section opens from its menu item and shows values from
''' the shipped tables (header labels, size list, or the sketch cells the labels are drawn from).
''' </summary>
Public Class ValvesTests
    Inherits ProgramTest

    ''' <summary>Default settings in the given unit system (sizes listed as NPS), then the chosen selections.</summary>
    Private Shared Sub Selection(units As String, mainSize As Integer, asmeClass As String, face As String, Optional valveClass As String = "800#")
        ' LoadSettings runs first so the overrides start from stored values; the configs and
        ' settings are each saved and reloaded, so the opened section reads exactly what was
        ' stored.
        Module1.LoadSettings()
        Module1.Units = units
        Module1.ListUnits = "Inches"
        Module1.DegUnits = "Fahrenheit"
        Module1.Fractionize = "No"
        ' GapIndex 1 is used here, unlike the 3 in ToolsTests, since no test in this file reads
        ' the spacing list.
        Module1.GapIndex = 1
        Module1.SaveConfigs()
        Module1.LoadConfigs()
        Module1.MainSize = mainSize
        Module1.ASMEClass = asmeClass
        Module1.Face = face
        Module1.ValveClass = valveClass
        Module1.SaveSettings()
        Module1.LoadSettings()
    End Sub

    <Fact>
    Public Sub FlatGasket_ShowsWeightAndOutsideDiameterOfTheClass()
        Selection("Imperial", 17, "300#", "RF")
        ' The gasket menu item must switch the active tab to Gflt1 and draw it without a message.
        MainWindow.GasketTab1.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal("Gflt1", Module1.ActiveTab)
        Assert.StartsWith("6""NPS", MainWindow.Label1.Text)
        Assert.Equal("Weight =  0.17 lb", MainWindow.Label2.Text)
        ' ActiveDba holds the table loaded for the open tab; this cell, the 9.88-inch value a
        ' sketch label is drawn from, is read directly at the indices used for size 17.
        Assert.Equal("9.88""", Module1.ActiveDba(1, 17, 12))
    End Sub

    <Fact>
    Public Sub SpiralWoundGasket_ShowsOuterRingOfTheClassInMillimetres()
        Selection("Metric", 17, "150#", "RF")
        MainWindow.GasketTab2.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal("Gspr1", Module1.ActiveTab)
        Assert.Equal("Weight =  0.48 kg", MainWindow.Label2.Text)
        ' In metric the same kind of cell holds a millimetre value, 222.2, with no inch mark.
        Assert.Equal("222.2", Module1.ActiveDba(1, 17, 34))
    End Sub

    <Fact>
    Public Sub RingJointGasket_ListsRingNumbersAndShowsTheFirstRing()
        Selection("Imperial", 17, "300#", "RF")
        MainWindow.GasketTab3.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal("Grtj1", Module1.ActiveTab)
        ' The header ends with the first ring number, and the size buttons show ring numbers such
        ' as R17 instead of pipe sizes.
        Assert.EndsWith("R11", MainWindow.Label1.Text)
        Assert.Equal("Weight =  0.11 lb", MainWindow.Label2.Text)
        Assert.Equal("R17", MainWindow.Btn1_7.Text)
    End Sub

    <Fact>
    Public Sub FlangedValve_ShowsWeightOfSizeAndClass()
        Selection("Imperial", 17, "300#", "RF")
        MainWindow.ValveTab1.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal("Vlfl1", Module1.ActiveTab)
        Assert.StartsWith("6""NPS", MainWindow.Label1.Text)
        Assert.Equal("Valve Weight = 260.15lb", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub ButtweldedValve_ReadsTheFlangedValveTable()
        ' Size 11 is shown as 2"NPS, and the weight is given in whole kilograms.
        Selection("Metric", 11, "150#", "RF")
        MainWindow.ValveTab2.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal("Vlbw1", Module1.ActiveTab)
        Assert.StartsWith("2""NPS", MainWindow.Label1.Text)
        Assert.Equal("Weight = 13kg", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub ThreadedValve_LargerSizeComesBackToTheLargestMade()
        Selection("Imperial", 17, "300#", "RF")
        MainWindow.ValveTab3.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal("Vlsc1", Module1.ActiveTab)
        ' The selected size 17 is brought back to 11, the largest threaded valve, and the label
        ' and weight follow that size.
        Assert.Equal(11, Module1.MainSize)
        Assert.StartsWith("2""NPS", MainWindow.Label1.Text)
        Assert.Equal("Weight = 20.94lb", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub SocketweldedValve_ShowsWeightOfTheValveClass()
        ' ValveClass 1500# is passed apart from the 300# flange class, and the socketwelded weight
        ' follows the valve class.
        Selection("Metric", 8, "300#", "RF", "1500#")
        MainWindow.ValveTab4.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal("Vlsw1", Module1.ActiveTab)
        Assert.StartsWith("1""NPS", MainWindow.Label1.Text)
        Assert.Equal("Weight = 5.8kg", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub LineBlank_ShowsStudBoltsForRaisedAndFlatFace()
        Selection("Imperial", 17, "300#", "RF")
        MainWindow.mnuLineBlanks.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal("Blnu1", Module1.ActiveTab)
        ' A raised-face selection shows stud bolts for both raised and flat face, on two separate
        ' labels.
        Assert.Equal("StudBolt Size RF: 3/4"" UNC  (or M20)  x 5.5"" Long", MainWindow.Label6.Text)
        Assert.Equal("Studbolt Size FF: 3/4"" UNC  (or M20)  x 5.25"" Long", MainWindow.Label5.Text)
    End Sub

    <Fact>
    Public Sub LineBlank_RingJointFaceReadsTheRingJointTable()
        ' With RTJ face a single stud bolt line is shown and Label5 is left empty.
        Selection("Imperial", 11, "150#", "RTJ")
        OpenTab("Blnu1")
        Assert.Empty(Messages)
        Assert.Equal("StudBolt Size: 5/8"" UNC  (or M16)  x 4.25"" Long", MainWindow.Label6.Text)
        Assert.Equal("", MainWindow.Label5.Text)
    End Sub

    <Fact>
    Public Sub FlangedValve_SizeNotMadeInTheClassShowsNotManufactured()
        Selection("Metric", 14, "2500#", "RF") ' 3-1/2"
        OpenTab("Vlfl1")
        Assert.Empty(Messages)
        ' Unlike the threaded case, the size is not changed; the weight label reports that this
        ' size is not made in this class.
        Assert.Equal(14, Module1.MainSize)
        Assert.Equal("Not manufactured with the selected parameters", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub SocketweldedNeedleValve_ReadsItsOwnFolder()
        Selection("Metric", 5, "300#", "RF")
        ' The needle valve tab reads its own table and shows 3/8"NPS for size 5.
        OpenTab("Vlsw5")
        Assert.Empty(Messages)
        Assert.StartsWith("3/8""NPS", MainWindow.Label1.Text)
        Assert.Equal("Weight = 0.35kg", MainWindow.Label2.Text)
    End Sub
End Class
