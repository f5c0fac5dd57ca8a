Imports Microsoft.Win32
Imports DrateNor

''' <summary>
''' The main window's frame: tab titles and picker, page buttons, history, selector Btn1/Btn6,
''' window bounds. Each test goes through Clicker (or the window's own handlers and Load).
''' </summary>
Public Class FrameTests
    Inherits ProgramTest

    Private Const Root As String = "HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0"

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
        Module1.LoadTabList()
        Module1.LoadTabListIndex()
        OpenTab("Flan1")
        OpenTab("Flan3")
        OpenTab("Orif1")
        Assert.Equal("Flan3", Registry.GetValue(Root & "\TabList", "Tablist2", ""))
        MainWindow.ToolStripMenuItem2.PerformClick()
        Assert.Equal("Flan3", Module1.ActiveTab)
        MainWindow.ToolStripMenuItem2.PerformClick()
        Assert.Equal("Flan1", Module1.ActiveTab)
        Assert.False(MainWindow.ToolStripMenuItem2.Enabled)
        MainWindow.ToolStripMenuItem1.PerformClick()
        Assert.Equal("Flan3", Module1.ActiveTab)
        Assert.Contains("Blind Flange", MainWindow.Label1.Text)
        Assert.Empty(Messages)
    End Sub
End Class
