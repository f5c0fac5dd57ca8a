Imports Microsoft.Win32
Imports DrateNor

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts in its own copy of the data folder, as the program's working folder, and with
''' a clean (Mono-emulated) current-user registry, so no test sees another's leftovers.
''' </summary>
Public MustInherit Class ProgramTest
    Protected ReadOnly WorkFolder As String
    ''' <summary>The text of every message box the program showed during the test; each is answered with its default button.</summary>
    Protected Shared ReadOnly Messages As New List(Of String)
    Private Shared WithEvents MessageWatcher As New Timer With {.Interval = 50, .Enabled = True}

    Protected Sub New()
        WorkFolder = Path.Combine(Path.GetTempPath(), "DrateNorTest_" & Guid.NewGuid().ToString("N"))
        CopyFolder(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DataBase"), Path.Combine(WorkFolder, "DataBase"))
        Environment.CurrentDirectory = WorkFolder
        Messages.Clear()
        ' As at a program start: no main window yet, and its resize handler redraws only once its Load has run.
        DrateNor.My.MyProject.Forms.frmPipedata = Nothing
        Module1.StartUp = Nothing
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            Using software = Registry.CurrentUser.OpenSubKey("Software", True)
                If software IsNot Nothing Then
                    For Each name In software.GetSubKeyNames()
                        software.DeleteSubKeyTree(name, False)
                    Next
                End If
            End Using
        End If
    End Sub

    Private Shared Sub MessageWatcher_Tick(sender As Object, e As EventArgs) Handles MessageWatcher.Tick
        For Each form In Application.OpenForms.Cast(Of Form)().ToList()
            If form.GetType().Name = "MessageBoxForm" Then
                Dim text = form.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(If(text Is Nothing, form.Text, CStr(text.GetValue(form))))
                form.Close()
            End If
        Next
    End Sub

    Private Shared Sub CopyFolder(source As String, target As String)
        Directory.CreateDirectory(target)
        For Each file In Directory.GetFiles(source)
            System.IO.File.Copy(file, Path.Combine(target, Path.GetFileName(file)))
        Next
        For Each folder In Directory.GetDirectories(source)
            CopyFolder(folder, Path.Combine(target, Path.GetFileName(folder)))
        Next
    End Sub

    ''' <summary>The main window, as the program's own code reaches it (its default instance).</summary>
    Protected Shared ReadOnly Property MainWindow As frmPipedata
        Get
            Return DrateNor.My.MyProject.Forms.frmPipedata
        End Get
    End Property

    ''' <summary>Opens a tab the way the program does: settings saved, then Clicker redraws.</summary>
    Protected Shared Sub OpenTab(tab As String)
        Module1.ActiveTab = tab
        Module1.SaveActiveTab()
        Module1.Clicker()
    End Sub
End Class
