Imports DrateNor
Imports System.Reflection

''' <summary>
''' The calculators of the main menu: each computes from the user's inputs through the program's
''' own subs, and the value the sketch or header shows is checked against a hand calculation.
''' </summary>
Public Class CalculatorTests
    Inherits ProgramTest

    Private Shared ReadOnly Forms As DrateNor.My.MyProject.MyForms = DrateNor.My.MyProject.Forms

    ''' <summary>Sets the unit system as the settings form does, then the saved selections.</summary>
    Private Shared Sub Setup(units As String)
        Module1.Units = units
        Module1.ListUnits = If(units = "Metric", "Millimeters", "Inches")
        Module1.DegUnits = If(units = "Metric", "Celsius", "Fahrenheit")
        Module1.Fractionize = "No"
        Module1.GapIndex = 1
        Module1.SaveConfigs()
        Module1.LoadConfigs()
        Module1.LoadSettings()
        Module1.MainSize = 17 ' NPS 6 / DN 150: OD 168.3 mm, STD wall 7.11 mm
        Module1.Material = "Carbon Steel"
        ' The wall thickness and pipe size inputs live only in memory: start each test from none.
        Module1.DesignPressure = 0 : Module1.CorrosionAllowance = 0 : Module1.MillTolerance = "0"
        Module1.Flowrate = 0 : Module1.Fluid = ""
    End Sub

    ''' <summary>Types into the value-input form that the tab's button opened, then presses OK.</summary>
    Private Shared Sub TypeIntoInputForm(text As String)
        Forms.frmDataInput_Fxly.TextBox1.Text = text
        Forms.frmDataInput_Fxly.Button4.PerformClick()
    End Sub

    ''' <summary>Types into the temperature form (Form3) that Btn3 opened, then presses OK.</summary>
    Private Shared Sub TypeIntoTemperatureForm(text As String)
        Forms.Form3.TextBox1.Text = text
        Forms.Form3.Button4.PerformClick()
    End Sub

    Private Shared Function Shown(column As Integer) As Double
        Return Val(Module1.ActiveDba(1, Module1.MainSize, column))
    End Function

    <Fact>
    Public Sub Composite_AddsFlangeAndFittingLengths()
        Setup("Metric")
        Module1.ASMEClass = "150#" : Module1.Face = "RF" : Module1.SmallSize = 15 ' 6" x 4"
        Module1.SaveSettings()
        OpenTab("Comp1")

        ' Class 150 WN flange length through hub 88.9 mm (4": 76.2), 90 LR elbow A 229, 45 elbow B 95,
        ' tee C 143 and 6 x 4 outlet M 130 mm: flange + elbow = 317.9, flange + tee = 231.9,
        ' two 45s offset = sin 45 * 190 = 134.35, branch outlet + 4" flange = 206.2.
        Assert.Equal(317.9, Shown(15), 6)
        Assert.Equal(231.9, Shown(16), 6)
        Assert.Equal(134.35, Shown(20), 2)
        Assert.Equal(206.2, Shown(22), 6)
        Assert.StartsWith("DN150 x 100 150# RF", MainWindow.Label1.Text)
    End Sub

    <Fact>
    Public Sub RackSpan_IsTheShorterOfStressAndDeflectionSpan()
        Setup("Metric")
        Module1.Sch = "STD" : Module1.FullorEmpty = "Full" : Module1.InsThkIndex = 1 ' no insulation
        Module1.SaveSettings()
        OpenTab("Span1")

        ' OD 168.3, ID 154.08: I = 0.0491 (OD^4 - ID^4) = 1.1704e7 mm4; W = 28.26 steel + 19.09 water
        ' = 47.35 kg/m; stress span = sqrt(22 I / (W/1000 * OD/2)) = 8044 mm; deflection span
        ' = (13 * 1920 * E * I / (19 W / 1000))^0.25 with E = 203395 * 0.10197 = 9062 mm.
        Assert.Equal(8044, Shown(16))
        Assert.Equal("This span in limited by Stress", MainWindow.Label2.Text)
    End Sub

    <Fact>
    Public Sub ProcessAreaSpans_AreRoundedFractionsOfTheRackSpan()
        Setup("Metric")
        Module1.Sch = "STD" : Module1.FullorEmpty = "Full" : Module1.InsThkIndex = 1
        Module1.SaveSettings()
        OpenTab("Span2")

        ' Rack span 8044 mm (see above): Int((8044 * 0.85 + 100) / 100) * 100 = 6900,
        ' 0.4 of it gives 3300 "Max", and DN 150 * 5 gives 800 "Max".
        Assert.Equal(6900, Shown(7))
        Assert.Equal(6100, Shown(9))
        Assert.Equal("3300 Max", Trim(Module1.ActiveDba(1, 17, 13)))
        Assert.Equal("800 Max", Trim(Module1.ActiveDba(1, 17, 14)))
    End Sub

    <Fact>
    Public Sub DistanceToFirstGuide_TakesTheTypedDistanceToAnchor()
        Setup("Metric")
        Module1.AmbTemp = 20 : Module1.DesTemp = 120
        Module1.SaveSettings()
        OpenTab("Fxly1")
        MainWindow.Btn5.PerformClick() ' "Distance To Anchor" opens the input form
        TypeIntoInputForm("10000")

        ' OD 168.3 mm = 6.626 in, dT 100 C, L 10000 mm: 1.25 * sqrt(6.626 * 100 * 10000) = 3217;
        ' expansion 0.012 * 100 * 10 = 12 mm.
        Assert.Equal(10000, Shown(14))
        Assert.Equal(3217, Shown(16))
        Assert.Equal(12, Shown(17))
    End Sub

    <Fact>
    Public Sub PipeLoop_TakesTheTypedDistanceBetweenAnchors()
        Setup("Metric")
        Module1.AmbTemp = 20 : Module1.DesTemp = 120 : Module1.Material = "Stainless Steel"
        Module1.SaveSettings()
        OpenTab("Fxly2")
        MainWindow.Btn5.PerformClick() ' "Distance Between Anchors"
        TypeIntoInputForm("20000")

        ' Stainless: 0.7 * sqrt(6.626 * 100 * 20000) = 2548; expansion 0.012 * 100 * 20 / 2 * 1.4 = 16.8 mm.
        Assert.Equal(2548, Shown(16))
        Assert.Equal(16.8, Shown(17), 2)
    End Sub

    <Fact>
    Public Sub PressureTemperatureRating_IsInterpolatedAtTheTypedTemperature()
        Setup("Metric")
        Module1.MatGroup = "1" : Module1.ASMEClass = "300#"
        Module1.SaveSettings()
        OpenTab("Ptem1")
        MainWindow.Btn3.PerformClick() ' "Temperature" opens Form3
        TypeIntoTemperatureForm("250")

        ' Group 1.1, class 300: 43.8 bar at 200 C and 39.8 bar at 300 C, so 41.8 bar at 250 C.
        Assert.Equal("Working Pressure: 41.8 BAR", MainWindow.Label1.Text)
        Assert.Equal("250", CStr(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "TempMet", "")))
    End Sub

    <Fact>
    Public Sub Temperature_OutOfRange_GetsTheRangeMessage()
        Setup("Metric")
        OpenTab("Ptem1")
        MainWindow.Btn3.PerformClick()
        TypeIntoTemperatureForm("600")

        Assert.Contains(Messages, Function(m) m.Contains("Please enter a numerical value between 0 and +538"))
        Assert.True(Forms.Form3.Visible)
        Forms.Form3.Close()
    End Sub

    <Fact>
    Public Sub WallThickness_FromTypedPressureCorrosionAndMillTolerance()
        Setup("Imperial")
        Module1.SaveSettings()
        OpenTab("Pwal1")
        MainWindow.Btn4.PerformClick() ' Design Temperature
        TypeIntoInputForm("600")
        MainWindow.Btn3.PerformClick() ' Design Pressure
        TypeIntoInputForm("2000")
        MainWindow.Btn5.PerformClick() ' Corrosion Allowance
        TypeIntoInputForm("0.0625")
        MainWindow.Btn6.PerformClick() ' Mill Tolerance
        TypeIntoInputForm("12.5")

        ' Carbon steel at 600 F: S = 17.3 ksi. D = 168.3 / 25.4 = 6.626 in.
        ' t = 2000 * 6.626 / (2 * 17300) = 0.3830; + 0.0625 = 0.4455; / (1 - 0.125) = 0.509 in.
        Assert.Equal(0.51, Shown(10))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub WallThickness_PressureTooHigh_GetsTheBoreMessage()
        Setup("Imperial")
        OpenTab("Pwal1")
        MainWindow.Btn3.PerformClick()
        TypeIntoInputForm("50000")

        Assert.Contains(Messages, Function(m) m.Contains("The bore would be smaller than is possible"))
    End Sub

    <Fact>
    Public Sub WallThickness_LettersForPressure_AskForANumberAndStayOpen()
        Setup("Imperial")
        OpenTab("Pwal1")
        MainWindow.Btn3.PerformClick()
        TypeIntoInputForm("abc")

        Assert.Contains("Please enter a numerical value", Messages)
        Assert.True(Forms.frmDataInput_Fxly.Visible)
        Forms.frmDataInput_Fxly.Close()
    End Sub

    <Fact>
    Public Sub PipeSize_FromTypedFlowRate()
        Setup("Imperial")
        OpenTab("Psiz1")
        Module1.ItemSelected = 1 : Module1.Btn1Selected() ' Fluid: Water
        MainWindow.Btn3.PerformClick() ' Flow Rate
        TypeIntoInputForm("100")

        ' v = 32.5 / 63^(1/3) * (1 - 1/2000) * (1 - 0.046/2.5) = 8.01 ft/s;
        ' Q = 100 gpm * 0.13368 / 60 = 0.2228 ft3/s; d = sqrt(4 Q / (3.14 v)) * 12 = 2.26 in.
        Assert.Equal("Optimum Velocity 8.01 ft/sec", MainWindow.Label2.Text)
        Assert.Equal(2.26, Shown(10))
    End Sub

    <Fact>
    Public Sub SpanParametersLink_ShowsTheParametersText()
        Setup("Metric")
        OpenTab("Span1")
        Dim seen As String = Nothing
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    Dim dialog = Application.OpenForms.OfType(Of frmParameters)().FirstOrDefault()
                                    If dialog IsNot Nothing AndAlso dialog.Visible Then
                                        seen = dialog.Text & ": " & dialog.TextBox1.Text
                                        dialog.Close()
                                    End If
                                End Sub
        closer.Start()
        GetType(frmPipedata).GetMethod("LinkLabel1_LinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(MainWindow, {MainWindow.LinkLabel1, Nothing})
        closer.Stop()

        Assert.StartsWith("Rack Span Parameters: ", seen)
        Assert.Contains(File.ReadAllLines("DataBase/Gensets/ParametersMetric.txt")(0), seen)
    End Sub
End Class
