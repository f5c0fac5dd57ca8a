Public Class BuildTests
    Inherits ProgramTest

    <Fact>
    Public Sub MainWindowLoadsItsDesignerResourcesAndDrawsTheDefaultTab()
        MainWindow.Show()
        Application.DoEvents()
        Assert.Equal("Flan1", Module1.ActiveTab)
        Assert.Equal(5, MainWindow.ImageList1.Images.Count)
        Assert.NotEqual("", MainWindow.Label1.Text)
        Assert.Empty(Messages)
        MainWindow.Close()
    End Sub
End Class
