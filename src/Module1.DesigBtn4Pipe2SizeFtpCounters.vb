' Fills the size-2 buttons on frmPipedata from the active data table, moves files to and from FTP
' servers, starts an external executable, and stores a user name, a version number and two
' counters under the current user's registry. DesigBtn4ForPipe2Size works only on module-level
' state. It reads ActiveTab, MainSize, Units, ListCol and ListUnitsSign, writes LowerLimit,
' HigherLimit, SmallSize and c, and relabels the Btn4 buttons. Opens and TabClicks each have a
' load and save pair that share one registry key and value name. Every routine except
' FTPDownloadFile reports failures by copying ActiveTab into ActiveSub and calling ErrorCatch.
Option Strict Off
Option Explicit On
Imports System.IO
Imports Microsoft
Imports Microsoft.VisualBasic
Imports System.Net.Mail
Imports System.Net
Imports System.Drawing

Partial Module Module1
    ''' <summary>
    ''' Finds the size range that can be offered for the current MainSize, clamps SmallSize into it,
    ''' labels one button per size in that range, and shows SmallSize on the main Btn4 button.
    ''' </summary>
    Public Sub DesigBtn4ForPipe2Size()
        Try

            ' The lower bound comes from scanning columns 4 to 38 of the MainSize row for the
            ' first nonzero entry whose left neighbour is "0" or the unit marker. Comp1 reads
            ' table 3 and every other tab reads table 1.
            Dim x As Integer

            '                                            ----------CHECK FOR LOWER LIMIT------------
            For x = 4 To 38

                If ActiveTab = "Comp1" Then
                    A = ActiveDba(3, MainSize, x)
                    AnyString = ActiveDba(3, MainSize, x - 1)
                Else
                    A = ActiveDba(1, MainSize, x)
                    AnyString = ActiveDba(1, MainSize, x - 1)
                End If

                ' AnyString2 is set only for Imperial or Metric; any other Units value leaves it
                ' as an earlier call left it.
                If Units = "Imperial" Then
                    AnyString2 = "1"
                End If
                If Units = "Metric" Then
                    AnyString2 = "25"
                End If


                ' And binds tighter than Or, so this means (A nonzero and left neighbour "0") or
                ' (A nonzero and left neighbour equal to AnyString2). Example: if column 7 is the
                ' first match, after a "0" in column 6, LowerLimit becomes 5. If no column
                ' matches, LowerLimit keeps the value it already held.
                If A <> "0" And AnyString = "0" Or A <> "0" And AnyString = AnyString2 Then
                    LowerLimit = x - 2
                    Exit For
                End If
            Next

            '                                   ----------CHECK FOR HIGHER LIMIT------------
            HigherLimit = MainSize


            ' These tabs replace the range with bounds stored in fixed columns of the MainSize row
            ' of table 1, and Val turns a non-numeric cell into 0. Ftsc15 sets only the lower
            ' bound, so its upper bound stays MainSize.
            If ActiveTab = "Ftsc14" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 16))
                HigherLimit = Val(ActiveDba(1, MainSize, 17))
            End If
            If ActiveTab = "Ftsc15" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 19))
            End If
            If ActiveTab = "Ftsc16" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 6))
                HigherLimit = Val(ActiveDba(1, MainSize, 7))
            End If
            If ActiveTab = "Ftsc25" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 6))
                HigherLimit = Val(ActiveDba(1, MainSize, 7))
            End If
            If ActiveTab = "Ftsw8" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 7))
                HigherLimit = Val(ActiveDba(1, MainSize, 8))
            End If
            If ActiveTab = "Ftsw10" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 5))
                HigherLimit = Val(ActiveDba(1, MainSize, 6))
            End If
            If ActiveTab = "Ftsw11" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 4))
                HigherLimit = Val(ActiveDba(1, MainSize, 5))
            End If
            If ActiveTab = "Ftsw12" Then
                LowerLimit = Val(ActiveDba(1, MainSize, 35))
                HigherLimit = Val(ActiveDba(1, MainSize, 36))
            End If
            ' Flre1 and Flre2 override the scanned lower bound with 4 and keep MainSize as the
            ' upper bound.
            If ActiveTab = "Flre1" Then
                LowerLimit = 4
            End If
            If ActiveTab = "Flre2" Then
                LowerLimit = 4
            End If
            ' The upper clamp runs first, so the lower bound wins when the bounds are inverted:
            ' with bounds 5 and 3, a SmallSize of 10 becomes 3 and then 5.
            If SmallSize > HigherLimit Then SmallSize = HigherLimit
            If SmallSize < LowerLimit Then SmallSize = LowerLimit
            ' c maps each size row to a button: for bounds 4 to 9, rows 4 to 9 label Btn4_1 to
            ' Btn4_6. Only 40 buttons exist, so rows past the fortieth are read but not shown.
            ' Buttons beyond the range keep their previous text, and if LowerLimit exceeds
            ' HigherLimit the loop does not run.
            c = 1
            For x = LowerLimit To HigherLimit
                If c = 1 Then frmPipedata.Btn4_1.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 2 Then frmPipedata.Btn4_2.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 3 Then frmPipedata.Btn4_3.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 4 Then frmPipedata.Btn4_4.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 5 Then frmPipedata.Btn4_5.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 6 Then frmPipedata.Btn4_6.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 7 Then frmPipedata.Btn4_7.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 8 Then frmPipedata.Btn4_8.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 9 Then frmPipedata.Btn4_9.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 10 Then frmPipedata.Btn4_10.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 11 Then frmPipedata.Btn4_11.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 12 Then frmPipedata.Btn4_12.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 13 Then frmPipedata.Btn4_13.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 14 Then frmPipedata.Btn4_14.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 15 Then frmPipedata.Btn4_15.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 16 Then frmPipedata.Btn4_16.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 17 Then frmPipedata.Btn4_17.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 18 Then frmPipedata.Btn4_18.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 19 Then frmPipedata.Btn4_19.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 20 Then frmPipedata.Btn4_20.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 21 Then frmPipedata.Btn4_21.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 22 Then frmPipedata.Btn4_22.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 23 Then frmPipedata.Btn4_23.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 24 Then frmPipedata.Btn4_24.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 25 Then frmPipedata.Btn4_25.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 26 Then frmPipedata.Btn4_26.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 27 Then frmPipedata.Btn4_27.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 28 Then frmPipedata.Btn4_28.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 29 Then frmPipedata.Btn4_29.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 30 Then frmPipedata.Btn4_30.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 31 Then frmPipedata.Btn4_31.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 32 Then frmPipedata.Btn4_32.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 33 Then frmPipedata.Btn4_33.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 34 Then frmPipedata.Btn4_34.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 35 Then frmPipedata.Btn4_35.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 36 Then frmPipedata.Btn4_36.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 37 Then frmPipedata.Btn4_37.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 38 Then frmPipedata.Btn4_38.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 39 Then frmPipedata.Btn4_39.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                If c = 40 Then frmPipedata.Btn4_40.Text = ActiveDba(1, x, ListCol) & ListUnitsSign
                c = c + 1
            Next
            ' The main button shows the clamped SmallSize, read from table 1 like the list
            ' buttons.
            frmPipedata.Btn4.Text = ActiveDba(1, SmallSize, ListCol) & ListUnitsSign
            frmPipedata.StatusStrip_Btn4_Label.Text = "Size 2"


        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Uploads a local file to the FTP URI with the given credentials. It reads the whole file into
    ''' memory first and sends it as one block of ContentLength bytes. Only a completed write shows
    ''' "Process Complete".
    ''' </summary>
    Sub FtpUploadFile(filetoupload As String, ftpuri As String, ftpusername As String, ftppassword As String)
        Try


            ' Get the object used to communicate with the server.
            Dim request As FtpWebRequest = WebRequest.Create(ftpuri)
            ' From here on, failures show their message in a message box and end the routine. A
            ' URI that is not FTP instead fails the implicit FtpWebRequest conversion above under
            ' Option Strict Off, and goes to ErrorCatch.
            Try
                request.Method = WebRequestMethods.Ftp.UploadFile

                ' Get the credentials for FTP log in.
                request.Credentials = New NetworkCredential(ftpusername, ftppassword)

                ' Copy the contents of the file to the request stream.
                Dim data As Byte() = System.IO.File.ReadAllBytes(filetoupload)
                ' The length must match the bytes written below; an empty file sends zero bytes.
                request.ContentLength = data.Length
                Using stream As Stream = request.GetRequestStream()
                    stream.Write(data, 0, data.Length)
                    stream.Close()
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
            MessageBox.Show("Process Complete")
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Downloads the FTP resource into memory with WebClient and writes it to downloadpath,
    ''' creating the file or overwriting an existing one. Any exception is caught and dropped, so a
    ''' failure shows nothing. A failure before File.Create leaves an existing file as it was.
    ''' </summary>
    Public Sub FTPDownloadFile(downloadpath As String, ftpuri As String, ftpusername As String, ftppassword As String)
        Try


            Dim WC As New Net.WebClient
            WC.Credentials = New NetworkCredential(ftpusername, ftppassword)
            Dim ByteArray() As Byte = WC.DownloadData(ftpuri)
            Using OutFile As FileStream = File.Create(downloadpath)
                OutFile.Write(ByteArray, 0, ByteArray.Length)
                OutFile.Close()
            End Using

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Starts an external executable by a relative path, so the path resolves against the process's
    ''' current directory. A missing file raises an exception that goes to ErrorCatch.
    ''' </summary>
    Sub OpenWinDat()
        Try
            Dim startInfo = New ProcessStartInfo()
            startInfo.FileName = "DataBase/Gensets/Windat.exe"
            startInfo.Arguments = ""
            Process.Start(startInfo)
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Registry.SetValue creates the key when it is missing, so no earlier setup is needed before
    ''' this write.
    ''' </summary>
    Public Sub SaveUsername()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Gensets", "Username", UserName)
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Stores VersionNumber under the same key and in the same way as SaveUsername.
    ''' </summary>
    Public Sub SaveFtpVersion()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Gensets", "VersionNumber", VersionNumber)
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the stored Opens counter and falls back to 0 when it is absent. The first step only
    ''' tests presence and records the result in the module-level Found, which is overwritten here.
    ''' </summary>
    Sub LoadOpens()
        Try
            Try
                Dim Result As Object
                ' OpenSubKey returns Nothing for a missing key, so Key.GetValue then throws and
                ' the catch sets Found to "No", the same result as a missing value. Opening the
                ' key writable also sends a key the user cannot write into that catch.
                Using Key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Belmenex\Pipedata-Pro 15.0\Gensets\", True)
                    Result = Key.GetValue("Opens")
                End Using
                If Result Is Nothing Then
                    Found = "No"
                Else
                    Found = "Yes"
                End If
            Catch
                Found = "No"
            End Try

            If Found = "No" Then
                Opens = 0
            Else
                ' The stored object is converted implicitly to the type of Opens under Option
                ' Strict Off; a value that does not convert goes to ErrorCatch.
                Opens = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Gensets", "Opens", "")
            End If
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the current Opens under the value name that LoadOpens reads, creating the key when
    ''' missing.
    ''' </summary>
    Sub SaveOpens()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Gensets", "Opens", Opens)
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same presence check and 0 fallback as LoadOpens, applied to TabClicks, and
    ''' overwrites the shared Found again.
    ''' </summary>
    Sub LoadTabClicks()
        Try
            Try
                Dim Result As Object
                Using Key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Belmenex\Pipedata-Pro 15.0\Gensets\", True)
                    Result = Key.GetValue("TabClicks")
                End Using
                If Result Is Nothing Then
                    Found = "No"
                Else
                    Found = "Yes"
                End If
            Catch
                Found = "No"
            End Try

            If Found = "No" Then
                TabClicks = 0
            Else
                TabClicks = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Gensets", "TabClicks", "")
            End If
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Stores TabClicks for the next LoadTabClicks, creating the key when missing.
    ''' </summary>
    Sub SaveTabClicks()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Gensets", "TabClicks", TabClicks)
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
