Imports DrateNor

''' <summary>
''' The Flanges menu: each section opens its tab through the program's own code and shows values
''' from the shipped data (header labels or the sketch cells the labels are drawn from).
''' </summary>
Public Class FlangesTests
    Inherits ProgramTest

    Private Shared Sub Selection(units As String, mainSize As Integer, asmeClass As String, face As String)
        Module1.LoadSettings()
        Module1.Units = units
        Module1.ListUnits = "Inches"
        Module1.DegUnits = "Fahrenheit"
        Module1.Fractionize = "No"
        Module1.GapIndex = 1
        Module1.SaveConfigs()
        Module1.LoadConfigs()
        Module1.MainSize = mainSize
        Module1.ASMEClass = asmeClass
        Module1.Face = face
        Module1.SaveSettings()
        Module1.LoadSettings()
    End Sub

    <Fact>
    Public Sub AsmeB165WeldNeckShowsStudBoltsOfTheChosenSize()
        Selection("Imperial", 17, "300#", "RF")
        OpenTab("Flan1")
        Assert.Empty(Messages)
        Assert.StartsWith("6""NPS", MainWindow.Label1.Text)
        Assert.Contains("300# RF Sch-STD", MainWindow.Label1.Text)
        Assert.Equal("StudBolt Size : 3/4"" UNC  (or M20)  x 4.75"" Long", MainWindow.Label6.Text)
    End Sub
End Class
