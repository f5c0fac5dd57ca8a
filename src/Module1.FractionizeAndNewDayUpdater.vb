Imports Microsoft
Imports System.Math
Imports System.IO

Partial Module Module1

    'General

    Sub FractionizeIfNeccessary()
        ' Rewrites TempString, a decimal inch value held as text, as a fraction in 32nds when
        ' Fractionize is "Yes"; any other setting leaves it untouched. Each window below is
        ' centred on a multiple of 1/32 and reaches sixty4th to either side. The checks run in
        ' order, so a later match overwrites an earlier one.
        If Fractionize = "Yes" Then
            ' Values under 1 become a bare fraction. Non-numeric text gives Val 0 and also lands
            ' here. A value under 1 that falls in no window keeps its decimal text.
            If Val(TempString) < 1 Then
                AnyIntD2 = Val(TempString)
                ' For example, "0.25" gives AnyIntD2 0.25, which matches only the 1/4 window below
                ' and becomes "1/4", provided sixty4th is positive and small.
                If AnyIntD2 > 0.03125 - sixty4th And AnyIntD2 < 0.03125 + sixty4th Then
                    TempString = "1/32"
                End If
                If AnyIntD2 > 0.0625 - sixty4th And AnyIntD2 < 0.0625 + sixty4th Then
                    TempString = "1/16"
                End If
                If AnyIntD2 > 0.09375 - sixty4th And AnyIntD2 < 0.09375 + sixty4th Then
                    TempString = "3/32"
                End If
                If AnyIntD2 > 0.125 - sixty4th And AnyIntD2 < 0.125 + sixty4th Then
                    TempString = "1/8"
                End If
                If AnyIntD2 > 0.15625 - sixty4th And AnyIntD2 < 0.15625 + sixty4th Then
                    TempString = "5/32"
                End If
                If AnyIntD2 > 0.1875 - sixty4th And AnyIntD2 < 0.1875 + sixty4th Then
                    TempString = "3/16"
                End If
                If AnyIntD2 > 0.21875 - sixty4th And AnyIntD2 < 0.21875 + sixty4th Then
                    TempString = "7/32"
                End If
                If AnyIntD2 > 0.25 - sixty4th And AnyIntD2 < 0.25 + sixty4th Then
                    TempString = "1/4"
                End If
                If AnyIntD2 > 0.28125 - sixty4th And AnyIntD2 < 0.28125 + sixty4th Then
                    TempString = "9/32"
                End If
                If AnyIntD2 > 0.3125 - sixty4th And AnyIntD2 < 0.3125 + sixty4th Then
                    TempString = "5/16"
                End If
                If AnyIntD2 > 0.34375 - sixty4th And AnyIntD2 < 0.34375 + sixty4th Then
                    TempString = "11/32"
                End If
                If AnyIntD2 > 0.375 - sixty4th And AnyIntD2 < 0.375 + sixty4th Then
                    TempString = "3/8"
                End If
                If AnyIntD2 > 0.40625 - sixty4th And AnyIntD2 < 0.40625 + sixty4th Then
                    TempString = "13/32"
                End If
                If AnyIntD2 > 0.4375 - sixty4th And AnyIntD2 < 0.4375 + sixty4th Then
                    TempString = "7/16"
                End If
                If AnyIntD2 > 0.46875 - sixty4th And AnyIntD2 < 0.46875 + sixty4th Then
                    TempString = "15/32"
                End If
                If AnyIntD2 > 0.5 - sixty4th And AnyIntD2 < 0.5 + sixty4th Then
                    TempString = "1/2"
                End If
                If AnyIntD2 > 0.53125 - sixty4th And AnyIntD2 < 0.53125 + sixty4th Then
                    TempString = "17/32"
                End If
                If AnyIntD2 > 0.5625 - sixty4th And AnyIntD2 < 0.5625 + sixty4th Then
                    TempString = "9/16"
                End If
                If AnyIntD2 > 0.59375 - sixty4th And AnyIntD2 < 0.59375 + sixty4th Then
                    TempString = "19/32"
                End If
                If AnyIntD2 > 0.625 - sixty4th And AnyIntD2 < 0.625 + sixty4th Then
                    TempString = "5/8"
                End If
                If AnyIntD2 > 0.65625 - sixty4th And AnyIntD2 < 0.65625 + sixty4th Then
                    TempString = "21/32"
                End If
                If AnyIntD2 > 0.6875 - sixty4th And AnyIntD2 < 0.6875 + sixty4th Then
                    TempString = "11/16"
                End If
                If AnyIntD2 > 0.71875 - sixty4th And AnyIntD2 < 0.71875 + sixty4th Then
                    TempString = "23/32"
                End If
                If AnyIntD2 > 0.75 - sixty4th And AnyIntD2 < 0.75 + sixty4th Then
                    TempString = "3/4"
                End If
                If AnyIntD2 > 0.78125 - sixty4th And AnyIntD2 < 0.78125 + sixty4th Then
                    TempString = "25/32"
                End If
                If AnyIntD2 > 0.8125 - sixty4th And AnyIntD2 < 0.8125 + sixty4th Then
                    TempString = "13/16"
                End If
                If AnyIntD2 > 0.84375 - sixty4th And AnyIntD2 < 0.84375 + sixty4th Then
                    TempString = "27/32"
                End If
                If AnyIntD2 > 0.875 - sixty4th And AnyIntD2 < 0.875 + sixty4th Then
                    TempString = "7/8"
                End If
                If AnyIntD2 > 0.90625 - sixty4th And AnyIntD2 < 0.90625 + sixty4th Then
                    TempString = "29/32"
                End If
                If AnyIntD2 > 0.9375 - sixty4th And AnyIntD2 < 0.9375 + sixty4th Then
                    TempString = "15/16"
                End If
                If AnyIntD2 > 0.96875 - sixty4th And AnyIntD2 < 0.96875 + sixty4th Then
                    TempString = "31/32"
                End If
                ' A value within sixty4th below 1 becomes the whole "1" instead of a fraction.
                If AnyIntD2 > 1 - sixty4th Then
                    TempString = "1"
                End If
            End If
            ' This test runs on the output of the block above. Val stops at the slash, so "3/8"
            ' reads as 3 and enters here. Its fractional part is 0, which none of the open windows
            ' below accepts while sixty4th is under 1, so the fraction text survives. A value of
            ' exactly 1 enters neither block.
            If Val(TempString) > 1 Then
                ' Str puts a leading space before a positive number. So "2.25" gives AnyString "
                ' 2", AnyIntD2 0.25 and the result " 2+1/4".
                AnyString = Str(Int(Val(TempString)))
                AnyIntD2 = Val(TempString) - Int(Val(TempString))
                ' AnyIntD3 keeps the whole part as a number so the round-up case at the end can
                ' add 1 to it.
                AnyIntD3 = Int(Val(TempString))
                ' A fraction just above zero keeps only the whole-number part.
                If AnyIntD2 > 0 And AnyIntD2 < 0 + sixty4th Then
                    TempString = AnyString
                End If
                If AnyIntD2 > 0.03125 - sixty4th And AnyIntD2 < 0.03125 + sixty4th Then
                    TempString = AnyString + "+1/32"
                End If
                If AnyIntD2 > 0.0625 - sixty4th And AnyIntD2 < 0.0625 + sixty4th Then
                    TempString = AnyString + "+1/16"
                End If
                If AnyIntD2 > 0.09375 - sixty4th And AnyIntD2 < 0.09375 + sixty4th Then
                    TempString = AnyString + "+3/32"
                End If
                If AnyIntD2 > 0.125 - sixty4th And AnyIntD2 < 0.125 + sixty4th Then
                    TempString = AnyString + "+1/8"
                End If
                If AnyIntD2 > 0.15625 - sixty4th And AnyIntD2 < 0.15625 + sixty4th Then
                    TempString = AnyString + "+5/32"
                End If
                If AnyIntD2 > 0.1875 - sixty4th And AnyIntD2 < 0.1875 + sixty4th Then
                    TempString = AnyString + "+3/16"
                End If
                If AnyIntD2 > 0.21875 - sixty4th And AnyIntD2 < 0.21875 + sixty4th Then
                    TempString = AnyString + "+7/32"
                End If
                If AnyIntD2 > 0.25 - sixty4th And AnyIntD2 < 0.25 + sixty4th Then
                    TempString = AnyString + "+1/4"
                End If
                If AnyIntD2 > 0.28125 - sixty4th And AnyIntD2 < 0.28125 + sixty4th Then
                    TempString = AnyString + "+9/32"
                End If
                If AnyIntD2 > 0.3125 - sixty4th And AnyIntD2 < 0.3125 + sixty4th Then
                    TempString = AnyString + "+5/16"
                End If
                If AnyIntD2 > 0.34375 - sixty4th And AnyIntD2 < 0.34375 + sixty4th Then
                    TempString = AnyString + "+11/32"
                End If
                If AnyIntD2 > 0.375 - sixty4th And AnyIntD2 < 0.375 + sixty4th Then
                    TempString = AnyString + "+3/8"
                End If
                If AnyIntD2 > 0.40625 - sixty4th And AnyIntD2 < 0.40625 + sixty4th Then
                    TempString = AnyString + "+13/32"
                End If
                If AnyIntD2 > 0.4375 - sixty4th And AnyIntD2 < 0.4375 + sixty4th Then
                    TempString = AnyString + "+7/16"
                End If
                If AnyIntD2 > 0.46875 - sixty4th And AnyIntD2 < 0.46875 + sixty4th Then
                    TempString = AnyString + "+15/32"
                End If
                If AnyIntD2 > 0.5 - sixty4th And AnyIntD2 < 0.5 + sixty4th Then
                    TempString = AnyString + "+1/2"
                End If
                If AnyIntD2 > 0.53125 - sixty4th And AnyIntD2 < 0.53125 + sixty4th Then
                    TempString = AnyString + "+17/32"
                End If
                If AnyIntD2 > 0.5625 - sixty4th And AnyIntD2 < 0.5625 + sixty4th Then
                    TempString = AnyString + "+9/16"
                End If
                If AnyIntD2 > 0.59375 - sixty4th And AnyIntD2 < 0.59375 + sixty4th Then
                    TempString = AnyString + "+19/32"
                End If
                If AnyIntD2 > 0.625 - sixty4th And AnyIntD2 < 0.625 + sixty4th Then
                    TempString = AnyString + "+5/8"
                End If
                If AnyIntD2 > 0.65625 - sixty4th And AnyIntD2 < 0.65625 + sixty4th Then
                    TempString = AnyString + "+21/32"
                End If
                If AnyIntD2 > 0.6875 - sixty4th And AnyIntD2 < 0.6875 + sixty4th Then
                    TempString = AnyString + "+11/16"
                End If
                If AnyIntD2 > 0.71875 - sixty4th And AnyIntD2 < 0.71875 + sixty4th Then
                    TempString = AnyString + "+23/32"
                End If
                If AnyIntD2 > 0.75 - sixty4th And AnyIntD2 < 0.75 + sixty4th Then
                    TempString = AnyString + "+3/4"
                End If
                If AnyIntD2 > 0.78125 - sixty4th And AnyIntD2 < 0.78125 + sixty4th Then
                    TempString = AnyString + "+25/32"
                End If
                If AnyIntD2 > 0.8125 - sixty4th And AnyIntD2 < 0.8125 + sixty4th Then
                    TempString = AnyString + "+13/16"
                End If
                If AnyIntD2 > 0.84375 - sixty4th And AnyIntD2 < 0.84375 + sixty4th Then
                    TempString = AnyString + "+27/32"
                End If
                If AnyIntD2 > 0.875 - sixty4th And AnyIntD2 < 0.875 + sixty4th Then
                    TempString = AnyString + "+7/8"
                End If
                If AnyIntD2 > 0.90625 - sixty4th And AnyIntD2 < 0.90625 + sixty4th Then
                    TempString = AnyString + "+29/32"
                End If
                If AnyIntD2 > 0.9375 - sixty4th And AnyIntD2 < 0.9375 + sixty4th Then
                    TempString = AnyString + "+15/16"
                End If
                If AnyIntD2 > 0.96875 - sixty4th And AnyIntD2 < 0.96875 + sixty4th Then
                    TempString = AnyString + "+31/32"
                End If
                ' A fraction within sixty4th of the next whole number rounds up. For example,
                ' "2.999" becomes " 3" when sixty4th exceeds 0.001.
                If AnyIntD2 > 1 - sixty4th Then
                    TempString = Str(AnyIntD3 + 1)
                End If
            End If
        End If
    End Sub

    Sub DoNewDayThings()
        Try
            ' End stops the whole application at once, so when NewDay is True the program exits at
            ' this first check.
            If NewDay = True Then
                End
            End If
            If NewDay = True Then
                End
            End If
            If NewDay = True Then
                End
            End If
            If NewDay = True Then
                End
            End If
        Catch ex As Exception
            ' This routine passes its own name to ErrorCatch, while the header routines pass the
            ' active tab.
            ActiveSub = "DoNewDayThings"
            ErrorCatch()
        End Try
    End Sub
    Sub DownloadPilot()
        Try
            ' LocalFile and RemoteFile are shared fields handed to FTPDownloadFile. Any failure,
            ' such as a network or login error, is swallowed by the empty Catch, so ReadPilot then
            ' reads whatever local copy already exists.
            RemoteFile = "ftp://ftp.downloads.example/htdocs/01_pdp/Pilot.txt"
            LocalFile = "C:\ProgramData\Belmenex\Pilot.txt"
            FTPDownloadFile(LocalFile, RemoteFile, "<FTP_USER>", "<FTP_PASSWORD>")
        Catch
        End Try
    End Sub
    Sub ReadPilot()
        Try
            Try
            c = 1
            Using sr As StreamReader = New StreamReader("C:\ProgramData\Belmenex\Pilot.txt")
                While (sr.Peek() > -1)
                    A = sr.ReadLine()
                    If c = 1 Then
                        PilotExePath = A
                    End If
                    If c = 2 Then
                        PilotExeName = A
                    End If
                    c = c + 1
                End While
            End Using
            Catch
            End Try
        Catch
        End Try
    End Sub
    Sub DownloadSilentInstaller()
        Try
            ' The remote address joins the base, PilotExePath and PilotExeName with no separator
            ' added, so PilotExePath must carry the slashes between them. ReadPilot must run first
            ' to fill both fields.
            RemoteFile = "ftp://ftp.downloads.example/htdocs/01_pdp" + PilotExePath + PilotExeName
            Dim baseFolder As String = Path.GetFullPath("C:\ProgramData\Belmenex\")
            ' The trailing backslash on the base is kept by GetFullPath, so the prefix test below
            ' compares against the folder with its separator.
            Dim targetFile As String = Path.GetFullPath("C:\ProgramData\Belmenex\" + PilotExeName)
            ' GetFullPath resolves ".." segments and rooted names. A PilotExeName that lands
            ' outside the base folder fails the prefix test, and an empty name resolves to the
            ' folder itself and fails the length test. In either case the routine exits and
            ' nothing is downloaded.
            If Not targetFile.StartsWith(baseFolder, StringComparison.OrdinalIgnoreCase) OrElse targetFile.Length = baseFolder.Length Then
                Exit Sub
            End If
            LocalFile = targetFile
            FTPDownloadFile(LocalFile, RemoteFile, "<FTP_USER>", "<FTP_PASSWORD>")
        Catch
        End Try
    End Sub
    Sub CheckForNewLocalExe()
        Try
            ' GetValue returns the default "" when the value is absent and Nothing when the key is
            ' absent. Both compare equal to "" in the test below.
            ActiveTab = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Gensets", "CurrentExe", "")
            If ActiveTab = "" Then
                ' Falls back to "Flan1" and saves it through SaveActiveTab, so the next start
                ' finds a stored value.
                ActiveTab = "Flan1"
                SaveActiveTab()
            End If
        Catch ex As Exception
            ActiveSub = "CheckForNewLocalExe"
            ErrorCatch()
        End Try
    End Sub
    Sub SaveDateLastUsed()
        Try
            ' Stores Today, the current date with no time of day.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Gensets", "DateLastUsed", Today)
        Catch ex As Exception
            ActiveSub = "SaveDateLastUsed"
            ErrorCatch()
        End Try
    End Sub
    Sub LoadSystemInfoTemplate()
        Dim h
        ' This routine has no Try, so a missing template raises to the caller. The text goes into
        ' the shared A, which SaveSystemInfoPage writes out.
        h = My.Computer.FileSystem.ReadAllText(AppPath + "\Database\Gensets\SystemInfo_Template.html")
        A = h
    End Sub
    Sub SaveSystemInfoPage()
        Try
            ' The writer below opens in append mode. Deleting the old page first makes the new
            ' file hold only the current contents of A.
            If System.IO.File.Exists("C:\ProgramData\Belmenex\SystemInfo.html") Then
                Kill("C:\ProgramData\Belmenex\SystemInfo.html")
            End If
            ' Whatever A holds at this moment is written. LoadSystemInfoTemplate, or other code
            ' that sets A, must run first.
            Dim fs = My.Computer.FileSystem.OpenTextFileWriter("C:\ProgramData\Belmenex\SystemInfo.html", True)
            fs.WriteLine(A)
            fs.Close()
        Catch
        End Try
    End Sub
    Sub SaveRevForPinging()

    End Sub
    Sub CreateBelmenexFolder()
        Try
            ' The other routines here write into this folder and swallow their errors. If the
            ' folder were missing, they would silently write nothing.
            If Not System.IO.Directory.Exists("C:\ProgramData\Belmenex") Then
                System.IO.Directory.CreateDirectory("C:\ProgramData\Belmenex")
            End If
        Catch
        End Try
    End Sub
    Sub FileCopyUpdater()
        Try
            ' Copies the updater from the program folder into the shared data folder. Any failure,
            ' such as a missing source file, is ignored.
            FileCopy(AppPath + "\Updater.exe", "C:\ProgramData\Belmenex\Updater.exe")
        Catch
        End Try
    End Sub
    Sub SaveAppExePath()
        Try
            ' Append is False, so each call replaces the file with a single line holding
            ' AppExePath.
            Dim File15 = My.Computer.FileSystem.OpenTextFileWriter("C:\ProgramData\Belmenex\AppExePath.set", False)
            File15.WriteLine(AppExePath)
            File15.Close()
        Catch
        End Try
    End Sub
    Sub SaveAppPath()
        Try
            ' As with AppExePath.set, each call overwrites the file with one line, here holding
            ' AppPath.
            Dim File15 = My.Computer.FileSystem.OpenTextFileWriter("C:\ProgramData\Belmenex\AppPath.set", False)
            File15.WriteLine(AppPath)
            File15.Close()
        Catch
        End Try
    End Sub
End Module
