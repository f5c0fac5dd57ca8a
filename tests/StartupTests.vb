Imports Microsoft.Win32
Imports DrateNor

''' <summary>
''' The start-up gate as a new user meets it: the program's own Main runs (install-date records,
''' licence checks, start-up window), the test acts once the message loop is idle, then every
''' window is closed so that Main returns.
''' </summary>
Public Class StartupTests
    Inherits ProgramTest

    ''' <summary>
    ''' Full key name, hive included, as Registry.SetValue and Registry.GetValue expect;
    ''' SetInstallDate and Stored use it for the "RegValue" install-date record, and the
    ''' registry-removal test deletes the tree above it.
    ''' </summary>
    Private Const Gate As String = "HKEY_CURRENT_USER\Software\VB and VBA Program Settings\WinStat15\"

    ''' <summary>Runs Main; act runs once the loop is idle, then every window closes and Main returns.</summary>
    Private Shared Sub StartProgram(act As Action)
        ' Assertion failures inside the Idle handler are captured here instead of being thrown
        ' into the message loop; they are rethrown only after Main has returned and every window
        ' is closed.
        Dim failure As Exception = Nothing
        ' The handler is declared before it is assigned so that the lambda can name itself in
        ' RemoveHandler.
        Dim handler As EventHandler = Nothing
        handler = Sub(sender, e)
                      ' Idle is raised each time the message queue empties, so the handler removes
                      ' itself first; act then runs once, even when its clicks pump more messages.
                      RemoveHandler Application.Idle, handler
                      Try
                          act()
                      Catch ex As Exception
                          failure = ex
                      End Try
                      ' ToList takes a snapshot because closing a form removes it from OpenForms
                      ' during the loop; the forms are closed even when act failed, so Main can
                      ' still return.
                      For Each form In Application.OpenForms.Cast(Of Form)().ToList()
                          form.Close()
                      Next
                  End Sub
        ' The handler must be added before Main, because Main does not return until its message
        ' loop ends and Idle is the test's only way in.
        AddHandler Application.Idle, handler
        Module1.Main()
        ' The main window's Load marks the start as over; the next test builds a new main window,
        ' which must find the program as it is before its first window.
        Module1.StartUp = Nothing
        ' The failure is wrapped with its own message and kept as the inner exception, so the
        ' original stack trace is still reported.
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Returns the My.Forms default instance, the same window object Main shows, so the test reads
    ''' the live controls; the underscore is needed because VB names are case-insensitive and Gate
    ''' is already the key constant.
    ''' </summary>
    Private Shared ReadOnly Property Gate_ As frmStartup
        Get
            Return DrateNor.My.MyProject.Forms.frmStartup
        End Get
    End Property

    Private Shared ReadOnly Property KeyEntry As frmRegister
        Get
            Return DrateNor.My.MyProject.Forms.frmRegister
        End Get
    End Property

    Private Shared ReadOnly Property NetLicence As frmNetLicPath
        Get
            Return DrateNor.My.MyProject.Forms.frmNetLicPath
        End Get
    End Property

    ''' <summary>
    ''' Only a visible form with that Name counts as open, so a hidden instance left in OpenForms
    ''' reads as closed.
    ''' </summary>
    Private Shared Function IsOpen(name As String) As Boolean
        Return Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Name = name AndAlso f.Visible)
    End Function

    ''' <summary>
    ''' Second store of the install date, a file at a user-profile-shaped path joined beneath
    ''' WorkFolder; SetInstallDate writes it, and the first-start tests compare it with the registry
    ''' value.
    ''' </summary>
    Private ReadOnly Property DateFile As String
        Get
            Return Path.Combine(WorkFolder, "C:", "Users", Environment.UserName, "AppData", "LocalGate", "RegValue.set")
        End Get
    End Property

    ''' <summary>
    ''' Both records get the same date as yyyy-MM-dd; for example daysAgo 40 stores the date 40 days
    ''' before today, which ExpiredTrial expects back as DaysInstalled 40.
    ''' </summary>
    Private Sub SetInstallDate(daysAgo As Integer)
        Dim day = Date.Today.AddDays(-daysAgo).ToString("yyyy-MM-dd")
        Registry.SetValue(Gate, "RegValue", day)
        ' WriteAllText does not create folders, so the path is created first on a fresh work
        ' folder.
        Directory.CreateDirectory(Path.GetDirectoryName(DateFile))
        System.IO.File.WriteAllText(DateFile, day & vbCrLf)
    End Sub

    Private Shared Function Stored(name As String) As Object
        ' With Nothing as the default, a missing value reads as Nothing, and Registry.GetValue
        ' also gives Nothing when the key itself is absent.
        Return Registry.GetValue(Gate, name, Nothing)
    End Function

    <Fact>
    Public Sub FreshStart_ShowsTheGateOnTrialDayOne()
        Dim today = Date.Today.ToString("yyyy-MM-dd")
        StartProgram(Sub()
                         Assert.True(IsOpen("frmStartup"))
                         Assert.False(IsOpen("frmPipedata"))
                         Assert.Equal("Trial version: day 1 of 30.", Gate_.Label1.Text)
                         Assert.True(Gate_.Button1.Enabled)
                     End Sub)
        ' Module1 keeps its shared fields after the windows close, so the trial state can be
        ' checked once Main has returned.
        Assert.Equal("No", Module1.TrialExpired)
        Assert.Equal(today, Stored("RegValue"))
        ' ReadAllLines drops the trailing CrLf, so a file holding one date line equals the
        ' one-element array.
        Assert.Equal({today}, System.IO.File.ReadAllLines(DateFile))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SecondStart_KeepsTheInstallDate()
        ' The first run creates the records; the second must read them and not write a new date.
        StartProgram(Sub() Assert.True(IsOpen("frmStartup")))
        Dim first = Stored("RegValue")
        StartProgram(Sub() Assert.Equal("Trial version: day 1 of 30.", Gate_.Label1.Text))
        ' A start on the day of installation counts as day 1, not day 0.
        Assert.Equal(1, Module1.DaysInstalled)
        Assert.Equal("No", Module1.TrialExpired)
        Assert.Equal(first, Stored("RegValue"))
        Assert.Equal({CStr(first)}, System.IO.File.ReadAllLines(DateFile))
    End Sub

    <Fact>
    Public Sub WrongKey_IsRefusedAndTheGateStaysShut()
        StartProgram(Sub()
                         ' Button2 opens the key entry window; the key typed there is well formed,
                         ' so it passes the format check and is refused as a key.
                         Gate_.Button2.PerformClick()
                         Assert.True(IsOpen("frmRegister"))
                         KeyEntry.TextBox1.Text = "1234-5678-9012-3456"
                         KeyEntry.Button1.PerformClick()
                         Assert.False(IsOpen("frmPipedata"))
                         Assert.True(IsOpen("frmStartup"))
                     End Sub)
        Assert.Contains(Messages, Function(m) m.StartsWith("This licence key is not valid."))
        Assert.False(Module1.StartUpCheckGood)
        ' Reloading the stored key and finding it empty shows that the refused key was never
        ' saved.
        Module1.LoadNormalLicense()
        Assert.True(String.IsNullOrEmpty(Module1.InputKeyCode))
    End Sub

    <Fact>
    Public Sub BadlyFormedKey_GetsTheFormatMessage()
        StartProgram(Sub()
                         Gate_.Button2.PerformClick()
                         ' Eight digits with no dashes fail the format check before any key check,
                         ' so the format message is expected instead.
                         KeyEntry.TextBox1.Text = "12345678"
                         KeyEntry.Button1.PerformClick()
                         Assert.False(IsOpen("frmPipedata"))
                     End Sub)
        Assert.Contains(Messages, Function(m) m.StartsWith("Please enter the licence key in the form dddd-dddd-dddd-dddd"))
    End Sub

    <Fact>
    Public Sub NetworkLicenceFileWithAWrongKey_IsRefusedAndForgotten()
        Dim licence = Path.Combine(WorkFolder, "licence.txt")
        ' The network licence file holds a well-formed key that the program refuses.
        System.IO.File.WriteAllText(licence, "1234-5678-9012-3456" & vbCrLf)
        StartProgram(Sub()
                         Gate_.Button3.PerformClick()
                         NetLicence.TextBox1.Text = licence
                         NetLicence.Button1.PerformClick()
                         Assert.False(IsOpen("frmPipedata"))
                     End Sub)
        Assert.Contains(Messages, Function(m) m.StartsWith("The network licence file does not hold a valid licence key."))
        ' NetLicPath is reloaded from storage; an empty string shows that the path of the refused
        ' file was not kept.
        Module1.LoadNetLicPath()
        Assert.Equal("", Module1.NetLicPath)
    End Sub

    <Fact>
    Public Sub ExpiredTrial_DoesNotContinue()
        ' Forty days is past the 30-day trial, so the continue button is disabled and clicking it
        ' must not open the main window.
        SetInstallDate(40)
        StartProgram(Sub()
                         Assert.Equal("The 30-day trial has expired. Please enter a licence key.", Gate_.Label1.Text)
                         Assert.False(Gate_.Button1.Enabled)
                         Gate_.Button1.PerformClick()
                         Assert.False(IsOpen("frmPipedata"))
                     End Sub)
        ' Both date records were written with the same date, so the two values read at start-up
        ' must agree.
        Assert.Equal(Module1.InsDat1, Module1.InsDat2)
        Assert.Equal(40, Module1.DaysInstalled)
        Assert.Equal("Yes", Module1.TrialExpired)
    End Sub

    <Fact>
    Public Sub InstallDateRemovedFromTheRegistry_CountsAsExpired()
        ' The file record is left at 3 days ago while the registry tree is deleted; the test
        ' expects the count 100, which is past 30, so the trial counts as expired.
        SetInstallDate(3)
        Registry.CurrentUser.DeleteSubKeyTree("Software\VB and VBA Program Settings")
        StartProgram(Sub() Assert.False(Gate_.Button1.Enabled))
        Assert.Equal(100, Module1.DaysInstalled)
        Assert.Equal("Yes", Module1.TrialExpired)
    End Sub

    <Fact>
    Public Sub ContinueTrial_OpensTheMainWindowWithoutAnError()
        StartProgram(Sub()
                         ' Continuing on trial day 1 must close the gate and open the main window.
                         Gate_.Button1.PerformClick()
                         Assert.True(IsOpen("frmPipedata"))
                         Assert.False(IsOpen("frmStartup"))
                         ' The full edition's scheme: its ground colour, and the nuts and strainers menus
                         ' that the two smaller editions hide.
                         Assert.Equal(Drawing.ColorTranslator.FromHtml("#278CE1"), MainWindow.StatusStrip1.BackColor)
                         Assert.True(MainWindow.mnuNuts.Available)
                         Assert.True(MainWindow.mnuStrainers.Available)
                     End Sub)
        Assert.Empty(Messages)
    End Sub

End Class
