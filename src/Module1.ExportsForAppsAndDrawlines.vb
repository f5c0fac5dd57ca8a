' Launches external converter and packaging tools, prepares drawing export paths, copies data
' files and executables between fixed folders, reads a text file into shared state, and parses
' line entities out of DXF text. ExportForSAAS fills the shared SourceFolder, DestinationFolder
' and Config values and then calls DxfToB4A, which runs two converters in turn, passing the shared
' string A to each. Drawlines1 works only on DxfLines and sc, which must already be loaded, and
' leaves its results in lineMem with lc one past the last row filled. Each Try block handles a
' failure the same way: it sets ActiveSub and calls ErrorCatch.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Security
Imports System.Net.Mail

Partial Module Module1

    ''' <summary>
    ''' Shell starts the program and returns at once without waiting for it. A launch failure lands
    ''' in the Catch.
    ''' </summary>
    Public Sub ExportCSVSForAPPS()
        Try

            Shell("C:\Active\raltavan\Software_Development\B4A_FileConglomerator" + "\" + "B4A_FileConglomerator.exe", AppWinStyle.NormalFocus)

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    ''' <summary>
    ''' The loop runs only once, with Pass = 1, so Config is always "1" here.
    ''' </summary>
    Public Sub ExportForSAAS()
        Try

            For Pass As Integer = 1 To 1
                If Pass = 1 Then Config = "1"

                ' The paths are built between GetSubTab and DropSubTab. DxfToB4A is called only
                ' after DropSubTab, and it makes its own GetSubTab/DropSubTab pairs.
                GetSubTab()

                ' The first four characters of ActiveTab name the database subfolder. If ActiveTab
                ' is shorter than four characters, Mid returns the whole shorter string.
                SourceFolder = AppPath + "\Database\" + Mid(ActiveTab, 1, 4) + "\" + ActiveTab + ".dxf"
                DestinationFolder = "C:\Active\raltavan\Software_Development\SAAS\" + DataFolder1 + "\" + DataFolder1 & TabbCount & "\WebApp1_SvgLinesGenerator\Data_Out\" & DataFolder1 & TabbCount & "\" & DataFolder1 & TabbCount & "_" & Config & "\" & ActiveTab & ".svg"

                ' Four prefixes replace the default destination with one under a different root
                ' that has a " - Composite" folder. Vlsc still uses DataFolder1 in its folder
                ' names; the other three use the prefix itself. For example, ActiveTab "Flaa12"
                ' with TabbCount 3 ends in ...\Flaa3\Flaa3_1\Flaa12.svg.
                If Mid(ActiveTab, 1, 4) = "Vlsc" Then
                    DestinationFolder = "C:\Active\raltavan\Software_Development\SAAS3\" + DataFolder1 + "\" + DataFolder1 + " - Composite" + "\WebApp1_SvgLinesGenerator\Data_Out\" + DataFolder1 & TabbCount & "\" & DataFolder1 & TabbCount & "_" & Config & "\" & ActiveTab & ".svg"
                End If
                If Mid(ActiveTab, 1, 4) = "Vlsw" Then
                    DestinationFolder = "C:\Active\raltavan\Software_Development\SAAS3\" + Mid(ActiveTab, 1, 4) + "\" + Mid(ActiveTab, 1, 4) + " - Composite" + "\WebApp1_SvgLinesGenerator\Data_Out\" + Mid(ActiveTab, 1, 4) & TabbCount & "\" & Mid(ActiveTab, 1, 4) & TabbCount & "_" & Config & "\" & ActiveTab & ".svg"
                End If

                If Mid(ActiveTab, 1, 4) = "Flaa" Then
                    DestinationFolder = "C:\Active\raltavan\Software_Development\SAAS3\" + Mid(ActiveTab, 1, 4) + "\" + Mid(ActiveTab, 1, 4) + " - Composite" + "\WebApp1_SvgLinesGenerator\Data_Out\" + Mid(ActiveTab, 1, 4) & TabbCount & "\" & Mid(ActiveTab, 1, 4) & TabbCount & "_" & Config & "\" & ActiveTab & ".svg"
                End If

                If Mid(ActiveTab, 1, 4) = "Flap" Then
                    DestinationFolder = "C:\Active\raltavan\Software_Development\SAAS3\" + Mid(ActiveTab, 1, 4) + "\" + Mid(ActiveTab, 1, 4) + " - Composite" + "\WebApp1_SvgLinesGenerator\Data_Out\" + Mid(ActiveTab, 1, 4) & TabbCount & "\" & Mid(ActiveTab, 1, 4) & TabbCount & "_" & Config & "\" & ActiveTab & ".svg"
                End If

                DropSubTab()
                ActiveTab = ActiveTab
                DxfToB4A()
                ActiveTab = ActiveTab

            Next
        Catch
            ' Unlike the other handlers here, this one records the method name rather than
            ' ActiveTab.
            ActiveSub = "ExportForSAAS"
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Each stage saves the DXF, launches a converter, then restores and saves the tab. Shell does
    ''' not wait, but the modal MsgBox holds back stage 2 until the user dismisses it.
    ''' </summary>
    Public Sub DxfToB4A()
        Try

            GetSubTab()
            SaveDxfActiveTab()
            ' A is appended after a single space without quotes, so the converter receives it as
            ' command-line text exactly as written.
            Shell("C:\Active\raltavan\Software_Development\DxfConverter\DxfConverter.exe " + A, AppWinStyle.NormalFocus)
            DropSubTab()
            SaveActiveTab()
            MsgBox("Stage 1 dxfs done")

            GetSubTab()
            SaveDxfActiveTab()
            Shell("C:\Active\raltavan\Software_Development\DxfToSvgConverter\DxfToSvgConverter.exe " + A, AppWinStyle.NormalFocus)
            DropSubTab()
            SaveActiveTab()
            MsgBox("Stage 2 svgs done")

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub CopyB4AtoB4i()
        ' A failing statement simply moves on to the next one, so a problem with one sector does
        ' not stop the others.
        On Error Resume Next
        ' ReDim gives indexes 0 to 40; the list starts at 1.
        ReDim Sector(40)

        Sector(1) = "Blnu"
        Sector(2) = "Comp"
        Sector(3) = "Fl6b"
        Sector(4) = "Flaa"
        Sector(5) = "Flan"
        Sector(6) = "Flap"
        Sector(7) = "Flbs"
        Sector(8) = "Flbx"
        Sector(9) = "Flco"
        Sector(10) = "Fldi"
        Sector(11) = "Flhb"
        Sector(12) = "Flom"
        Sector(13) = "Flre"
        Sector(14) = "Ftbw"
        Sector(15) = "Ftsc"
        Sector(16) = "Ftsw"
        Sector(17) = "Fxly"
        Sector(18) = "Gflt"
        Sector(19) = "Gpas"
        Sector(20) = "Grtj"
        Sector(21) = "Gspr"
        Sector(22) = "Nuts"
        Sector(23) = "Orif"
        Sector(24) = "Pipe"
        Sector(25) = "Piwt"
        Sector(26) = "Psiz"
        Sector(27) = "Ptem"
        Sector(28) = "Pwal"
        Sector(29) = "Span"
        Sector(30) = "SrrA"
        Sector(31) = "SrrB"
        Sector(32) = "SrrC"
        Sector(33) = "SrrD"
        Sector(34) = "SrrE"
        Sector(35) = "Vlbw"
        Sector(36) = "Vlfl"
        Sector(37) = "Vlsc"
        Sector(38) = "Vlsw"
        Sector(39) = "Wbol"
        Sector(40) = "Wbpi"
        ' Only Sector(1) to Sector(27), "Blnu" through "Ptem", are visited by the loop below.
        SectorQty = 27


        For W As Integer = 1 To SectorQty
            Dim CopyFromFolder As String = "C:\Active\raltavan\Apps\Windows Desktop\Pipedata-Pro 15.0.07\bin\Release\Database" + "\" + Sector(W)
            Dim CopyToFolder As String = "C:\Active\raltavan\Pipedata-Pro11" + "\Data\" + Sector(W)
            ' Files go from the Release Database folder into the Pipedata-Pro11 Data folder.
            ' The old copies are deleted first because CopyTo
            ' without overwrite fails on an existing file. On Error Resume Next skips a failed
            ' Kill, for example when nothing matches.
            Kill(CopyToFolder + "\" + "*.dxf")

            Kill(CopyToFolder + "\" + "*.csv")

            Dim oInfo As DirectoryInfo = New DirectoryInfo(CopyFromFolder)

            For Each oFile As FileInfo In oInfo.GetFiles("*.dxf")
                oFile.CopyTo(CopyToFolder + "\" + oFile.Name)

            Next

            Dim oInfo2 As DirectoryInfo = New DirectoryInfo(CopyFromFolder)

            ' CSV files are copied after all of a sector's DXF files. Each copy keeps its file
            ' name and goes into the matching sector folder.
            For Each oFile2 As FileInfo In oInfo2.GetFiles("*.csv")
                oFile2.CopyTo(CopyToFolder + "\" + oFile2.Name)

            Next
        Next
        MsgBox("done")
    End Sub

    ''' <summary>
    ''' Each of two AppName values copies the same source executable to a destination file named for
    ''' that app. The third value only shows a message, and any other value does nothing.
    ''' </summary>
    Public Sub CopyEXE()
        Try

            Dim sourceEpic As String
            Dim destEpic As String

            If AppName = "Pipedata" Then

                ' Kill runs only when the file is present, so a missing exe does not skip the
                ' copy. File.Copy also refuses to overwrite, so the old exe must be gone first.
                If File.Exists("C:\Active\raltavan\Apps\Windows Desktop\Pipedata-Pro 15.0.07\bin\Release\Pipedata 1.0.exe") Then Kill("C:\Active\raltavan\Apps\Windows Desktop\Pipedata-Pro 15.0.07\bin\Release\Pipedata 1.0.exe")

                sourceEpic = "C:\Active\raltavan\Apps\Windows Desktop\Pipedata-Pro 15.0.07\bin\Release\Pipedata-Pro 12.1.exe"
                destEpic = "C:\Active\raltavan\Apps\Windows Desktop\Pipedata-Pro 15.0.07\bin\Release\Pipedata 1.0.exe"

                ' If the source is missing, no copy is made and no message appears, but the old
                ' destination has already been deleted.
                If File.Exists(sourceEpic) Then

                    File.Copy(sourceEpic, destEpic)

                    MessageBox.Show("Initialize for distribution complete and exe Copied")

                End If

            End If
            If AppName = "Pipedata-Plus" Then
                If File.Exists("C:\Active\raltavan\Apps\Windows Desktop\Pipedata-Pro 15.0.07\bin\Release\Pipedata-Plus 1.0.exe") Then Kill("C:\Active\raltavan\Apps\Windows Desktop\Pipedata-Pro 15.0.07\bin\Release\Pipedata-Plus 1.0.exe")

                sourceEpic = "C:\Active\raltavan\Apps\Windows Desktop\Pipedata-Pro 15.0.07\bin\Release\Pipedata-Pro 12.1.exe"
                destEpic = "C:\Active\raltavan\Apps\Windows Desktop\Pipedata-Pro 15.0.07\bin\Release\Pipedata-Plus 1.0.exe"

                If File.Exists(sourceEpic) Then

                    File.Copy(sourceEpic, destEpic)

                    MessageBox.Show("Initialize for distribution complete and exe Copied")

                End If
            End If
            If AppName = "Pipedata-Pro" Then

                MessageBox.Show("Initialize for distribution complete.")
            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Reads TextFilePath line by line, adding vbNewLine after each line. It shows the text in
    ''' frmAbout.TextBox5 and stores it in A without the final line break. If the file is missing,
    ''' both A and the text box are left unchanged.
    ''' </summary>
    Public Sub LoadTextFile()
        Try

            Dim fName As String
            fName = TextFilePath
            Dim sFileText As String
            sFileText = ""
            If System.IO.File.Exists(fName) Then
                Dim objReader As New System.IO.StreamReader(fName)
                ' Peek returns -1 at end of stream, so an empty file skips the loop.
                Do While objReader.Peek() <> -1
                    sFileText = sFileText & objReader.ReadLine() & vbNewLine
                Loop
                objReader.Close()
                frmAbout.TextBox5.Text = sFileText

                A = Trim(sFileText)
                ' Trim strips spaces only, so the text still ends in vbNewLine, and dropping two
                ' characters removes it. For example, a file holding "abc" gives "abc" &
                ' vbNewLine, and A becomes "abc". For an empty file the length is -2, Mid raises
                ' ArgumentException, and the Catch handles it.
                A = Mid(A, 1, Len(A) - 2)
            End If

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Clears rows 1 to 1000 of lineMem, then stores one row per line entity. Column 1 is the
    ''' linetype code, columns 2 to 5 are coordinates rounded to three decimals, column 6 is the
    ''' color code and column 7 is Val of the value at k + 2.
    ''' </summary>
    Public Sub Drawlines1()
        Try

            For Row As Integer = 1 To 1000
                For Col As Integer = 1 To 10
                    lineMem(Row, Col) = ""
                Next
            Next

            lc = 1

            ' Each entity is read at fixed offsets from k, up to k + 18, so DxfLines needs at
            ' least sc + 18 elements.
            For k As Object = 1 To sc

                ' lines 
                If Trim(DxfLines(k)) = "AcDbEntity" AndAlso (Trim(DxfLines(k)) = "AcDbEntity" And Trim(DxfLines(k + 8)) = "AcDbLine") Then

                    ' The linetype is compared untrimmed. A name other than these three leaves
                    ' linetype(1) holding whatever value it had before.
                    If DxfLines(k + 4) = "Continuous" Then
                        linetype(1) = 0
                    End If
                    If DxfLines(k + 4) = "ACAD_ISO04W100" Then
                        linetype(1) = 3
                    End If

                    If DxfLines(k + 4) = "DASHED" Then
                        linetype(1) = 2
                    End If

                    ' A color code not listed here leaves colr at its earlier value; matched codes
                    ' are remapped, for example "1" becomes 4 and "7" becomes 9.
                    If Trim(DxfLines(k + 6)) = "131" Then colr = 3
                    If Trim(DxfLines(k + 6)) = "30" Then colr = 30
                    If Trim(DxfLines(k + 6)) = "10" Then colr = 12

                    If Trim(DxfLines(k + 6)) = "1" Then colr = 4
                    If Trim(DxfLines(k + 6)) = "2" Then colr = 6
                    If Trim(DxfLines(k + 6)) = "3" Then colr = 0
                    If Trim(DxfLines(k + 6)) = "4" Then colr = 7
                    If Trim(DxfLines(k + 6)) = "5" Then colr = 1
                    If Trim(DxfLines(k + 6)) = "6" Then colr = 99
                    If Trim(DxfLines(k + 6)) = "7" Then colr = 9

                    lineMem(lc, 1) = linetype(1) 'type
                    ' Math.Round(x * 1000) / 1000 keeps three decimals: "12.34567" becomes
                    ' 12345.67, which rounds to 12346 and gives 12.346. Exact halves round to
                    ' even.
                    lineMem(lc, 2) = Math.Round(Val(DxfLines(k + 10)) * 1000) / 1000
                    lineMem(lc, 3) = Math.Round(Val(DxfLines(k + 12)) * 1000) / 1000
                    lineMem(lc, 4) = Math.Round(Val(DxfLines(k + 16)) * 1000) / 1000
                    lineMem(lc, 5) = Math.Round(Val(DxfLines(k + 18)) * 1000) / 1000
                    lineMem(lc, 6) = colr
                    lineMem(lc, 7) = Val(DxfLines(k + 2))

                    lc = lc + 1
                End If
            Next

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
End Module
