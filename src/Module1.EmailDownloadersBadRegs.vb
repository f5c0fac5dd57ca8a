Partial Module Module1

    ''' <summary>
    ''' Sets FormatValid to False when InputKeyCode is not of the form dddd-dddd-dddd-dddd, and
    ''' never sets it to True, so the caller must set FormatValid to True before calling. Every
    ''' check runs, so a key with several faults is marked invalid once, with no early exit.
    ''' </summary>
    Sub CheckFormat()
        ' A wrong length does not stop the loop. For a short key, Mid returns an empty string past
        ' the end, and that empty string then fails the digit or dash test at that position.
        If Len(InputKeyCode) <> 19 Then
            FormatValid = False
        End If
        ' A is a shared variable and ends up holding the 19th character (or an empty string) after
        ' the call.
        For i = 1 To 19
            A = Mid(InputKeyCode, i, 1)
            ' The first four positions accept only 1 to 9, so "0123-..." fails, while positions 6
            ' to 9, 11 to 14 and 16 to 19 also accept 0, so "1234-0000-0000-0000" passes.
            If i = 1 And A <> "1" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            If i = 2 And A <> "1" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            If i = 3 And A <> "1" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            If i = 4 And A <> "1" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            ' Positions 5, 10 and 15 must be a literal hyphen, which splits the key into four
            ' blocks of four characters.
            If i = 5 And A <> "-" Then
                FormatValid = False
            End If
            If i = 6 And A <> "1" And A <> "0" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            If i = 7 And A <> "1" And A <> "0" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            If i = 8 And A <> "1" And A <> "0" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            If i = 9 And A <> "1" And A <> "0" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            If i = 10 And A <> "-" Then
                FormatValid = False
            End If
            If i = 11 And A <> "1" And A <> "0" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            If i = 12 And A <> "1" And A <> "0" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            If i = 13 And A <> "1" And A <> "0" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            If i = 14 And A <> "1" And A <> "0" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            If i = 15 And A <> "-" Then
                FormatValid = False
            End If
            If i = 16 And A <> "1" And A <> "0" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            If i = 17 And A <> "1" And A <> "0" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            If i = 18 And A <> "1" And A <> "0" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
            If i = 19 And A <> "1" And A <> "0" And A <> "2" And A <> "3" And A <> "4" And A <> "5" And A <> "6" And A <> "7" And A <> "8" And A <> "9" Then
                FormatValid = False
            End If
        Next
    End Sub
    Sub GetEmailAddr()

    End Sub
    ''' <summary>
    ''' Any download failure is swallowed, so LoadGetEmailAddr may then read an older copy of the
    ''' file, or no file at all.
    ''' </summary>
    Sub FTPGetEmailAddr()
        Try
            RemoteFile = "ftp://ftp.vendor.example/htdocs/csvs/GetEmailAddr.csv"
            LocalFile = "C:\ProgramData\Belmenex\GetEmailAddr.csv"
            FTPDownloadFile(LocalFile, RemoteFile, "<ftp-user>", "<ftp-password>")

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Fills DataGetEmailAddr from row 1 with one row per CSV line, and sets QtyGetEmailAddr to the
    ''' number of rows read.
    ''' </summary>
    Sub LoadGetEmailAddr()
        Try
            c = 1
            Using reader As New IO.StreamReader("C:\ProgramData\Belmenex\GetEmailAddr.csv")
                Do While reader.Peek > -1
                    something = reader.ReadLine()
                    ' Every "?" is removed before the line is split, so it cannot appear in any
                    ' stored cell.
                    something = something.Replace("?", "") ' replace ? with nothing ie remove
                    something2 = something.Split(",")
                    ColCount = 4
                    For i = 0 To ColCount - 1
                        ' Exactly four columns are stored for each row. Fields beyond the fourth
                        ' are dropped and missing ones become "". For example, "a,b" gives a, b,
                        ' "", "".
                        DataGetEmailAddr(c, i + 1) = If(i < something2.Length, something2(i), "")
                    Next
                    c = c + 1
                Loop
            End Using
            ' c was advanced once past the last row, so c - 1 is the row count. An empty file
            ' gives 0.
            QtyGetEmailAddr = c - 1

        Catch
            ' If reading fails partway, for example because the file is missing or the array is
            ' too small, the rows already loaded are still counted.
            QtyGetEmailAddr = c - 1
            A = A

        End Try
    End Sub
    ''' <summary>
    ''' As with FTPGetEmailAddr, any failure is swallowed and LoadDownloaders reads whatever file is
    ''' already on disk.
    ''' </summary>
    Sub FTPGetDownloaders()
        Try
            RemoteFile = "ftp://ftp.vendor.example/htdocs/csvs/Downloaders/Downloaders.csv"
            LocalFile = "C:\ProgramData\Belmenex\Downloaders.csv"
            FTPDownloadFile(LocalFile, RemoteFile, "<ftp-user>", "<ftp-password>")

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Works like LoadGetEmailAddr but keeps nine columns for each row and does not strip "?".
    ''' </summary>
    Sub LoadDownloaders()
        Try
            c = 1
            Using reader As New IO.StreamReader("C:\ProgramData\Belmenex\Downloaders.csv")
                Do While reader.Peek > -1
                    something = reader.ReadLine()
                    something2 = something.Split(",")
                    ColCount = 9
                    For i = 0 To ColCount - 1
                        AnyString = If(i < something2.Length, something2(i), "")
                        DataDownloaders(c, i + 1) = AnyString
                    Next
                    c = c + 1
                Loop
            End Using
            QtyDownloaders = c - 1

        Catch
            QtyDownloaders = c - 1
        End Try
    End Sub
    ''' <summary>
    ''' Needs LoadGetEmailAddr to have run. It matches column 1 against strIPAddress and takes
    ''' column 3 of the matching row as MyRemoteAddr.
    ''' </summary>
    Sub FindMyRemoteAddr()
        Try
            ' Row 1 is skipped. Column 1 is cleaned again in place, which also changes the stored
            ' table.
            For i As Integer = 2 To QtyGetEmailAddr
                DataGetEmailAddr(i, 1) = Replace(DataGetEmailAddr(i, 1), "?", "") ' replace ? with nothing ie remove
                If DataGetEmailAddr(i, 1) = strIPAddress Then
                    ' The loop does not stop at a match, so when several rows match, the last one
                    ' wins. With no match, MyRemoteAddr keeps its earlier value.
                    MyRemoteAddr = DataGetEmailAddr(i, 3)
                End If
            Next

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Needs LoadDownloaders and FindMyRemoteAddr to have run first. It copies columns 2 to 6 of
    ''' the row whose column 8 equals MyRemoteAddr into the user fields.
    ''' </summary>
    Sub FindEmailAddr()
        Try
            ' The scan runs from the last row up to row 2, and the MyEmail = "" guard stops later
            ' matches from overwriting the first one. So the lowest matching row in the file wins.
            ' If MyEmail is already set on entry, nothing is copied.
            For i As Integer = QtyDownloaders To 2 Step -1
                AnyString = DataDownloaders(i, 8)
                If DataDownloaders(i, 8) = MyRemoteAddr And MyEmail = "" Then
                    MyEmail = DataDownloaders(i, 2)
                    MyName = DataDownloaders(i, 3)
                    MyProduct = DataDownloaders(i, 4)
                    MyCompany = DataDownloaders(i, 5)
                    MyCountry = DataDownloaders(i, 6)
                End If
            Next
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Writes the five user fields under one key. GetUserDataFromRegistry reads them back from the
    ''' same value names.
    ''' </summary>
    Sub SaveDownloadersDataToRegistry()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\WinStat15\", "Email", MyEmail)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\WinStat15\", "Name", MyName)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\WinStat15\", "Product", MyProduct)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\WinStat15\", "Company", MyCompany)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\WinStat15\", "Country", MyCountry)
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Each value falls back to "" when the value name is absent. Registry.GetValue returns Nothing
    ''' instead when the key itself does not exist.
    ''' </summary>
    Sub GetUserDataFromRegistry()
        Try
            MyEmail = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\WinStat15", "Email", "")
            MyName = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\WinStat15\", "Name", "")
            MyProduct = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\WinStat15\", "Product", "")
            MyCompany = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\WinStat15\", "Company", "")
            MyCountry = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\WinStat15\", "Country", "")

        Catch
        End Try
    End Sub
    Sub EmailServices()
        Try

        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Fills BadReg either from the downloaded page, at most once per new day while online, or from
    ''' the built-in list in DesigBadRegs.
    ''' </summary>
    Sub GetBadRegs()
        Try
            If IsOnline = True And NewDay = True Then
                Dim Html As String
                Dim objWriter As System.IO.StreamWriter

                Dim RequestServerSide As System.Net.HttpWebRequest = Net.WebRequest.Create("http://www.vendor.example/Br15.html")
                ' Setting Proxy to Nothing sends the request directly and bypasses the system
                ' default proxy.
                RequestServerSide.Proxy = Nothing
                RequestServerSide.UserAgent = "Test"
                Dim ResponseServerSide As Net.HttpWebResponse = RequestServerSide.GetResponse()
                Dim ResponseStream As IO.Stream = ResponseServerSide.GetResponseStream

                Dim strreaderContent As New IO.StreamReader(ResponseStream)


                Html = (strreaderContent.ReadToEnd())
                strreaderContent.Close()
                ' The old copy is deleted first because OpenTextFileWriter is opened in append
                ' mode. Without the delete, each day's download would be added to the previous
                ' one.
                If System.IO.File.Exists("C:\Users\" & UserName & "\AppData\" & "Br15.html") = True Then
                    Kill("C:\Users\" & UserName & "\AppData\" & "Br15.html")
                End If
                objWriter = My.Computer.FileSystem.OpenTextFileWriter("C:\Users\" & UserName & "\AppData\" & "Br15.html", True)


                objWriter.Write(Html)

                objWriter.Close()


                ' LoadBadRegs reads the file just written and then deletes it.
                LoadBadRegs()
            Else
                DesigBadRegs()
            End If

        Catch
            ' Any failure in the request or the file write falls back to the built-in list, so
            ' BadReg is never left unfilled by this method.
            DesigBadRegs()
        End Try
    End Sub
    ''' <summary>
    ''' Stores each line of the saved page as one BadReg entry, starting at index 1, including blank
    ''' lines.
    ''' </summary>
    Sub LoadBadRegs()
        Try
            c = 1

            Using reader As New IO.StreamReader("C:\Users\" & UserName & "\AppData\" & "Br15.html")
                Do While reader.Peek > -1
                    something = reader.ReadLine()
                    BadReg(c) = something


                    c = c + 1



                Loop

            End Using
            ' The count is set only after the whole file has been read. If reading throws,
            ' BadRegQty keeps its previous value and the file is not deleted.
            BadRegQty = c - 1

            Kill("C:\Users\" & UserName & "\AppData\" & "Br15.html")
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Built-in fallback list. BadRegQty must match the number of entries filled here.
    ''' </summary>
    Sub DesigBadRegs()
        Try
            BadReg(1) = "9478-0262-1083-7521"
            BadReg(2) = "4817-2286-0368-5122"
            BadReg(3) = "2387-7026-2638-8312"

            BadRegQty = 3
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Sets LocalGate to "OK" when the LocalGate folder exists or was created, and to "Err1" when
    ''' the check or the creation throws.
    ''' </summary>
    Sub CreateAppdataFolder()
        Try
            If System.IO.Directory.Exists("C:/Users/" & UserName & "/AppData/" & "LocalGate") = False Then

                System.IO.Directory.CreateDirectory("C:/Users/" & UserName & "/AppData/" & "LocalGate")
            End If
            LocalGate = "OK"
        Catch
            LocalGate = "Err1"
        End Try
    End Sub

End Module
