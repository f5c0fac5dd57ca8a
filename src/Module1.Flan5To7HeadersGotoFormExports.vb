' Builds the header and footer labels on frmPipedata for three flange tables, using the shared
' ActiveDba row at MainSize; loads a DXF drawing into DxfLines for the active tab; and holds tools
' that copy or export database files. Each Flan*_Headers routine scales weights by WeightFactor,
' writes two derived display columns back into ActiveDba, and stacks labels upward from the status
' strip. GotoForm drives the drawing path: navigation sorting, then LoadDrawing, then Drawlines1,
' then DoDrawing. Every routine except CopyToB4A sends exceptions to ErrorCatch, and most of those
' catch blocks first set ActiveSub.
Imports System.IO


Partial Module Module1


    Public Sub Flan5_Headers()
        ' Top Line Labels for Flanges 5
        Try
            ' The first header line joins the size taken from column ListCol with its unit sign,
            ' then the title, class and face.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            ' Columns 48 and 49 are rebuilt as display strings on every call; for example, a
            ' column 20 of "8" becomes "8 Holes", and Chr(34) adds an inch mark after the column
            ' 25 value.
            ActiveDba(1, MainSize, 48) = ActiveDba(1, MainSize, 20) & " Holes"
            ActiveDba(1, MainSize, 49) = ActiveDba(1, MainSize, 25) & Chr(34) & " Dia"
            ' Val turns the stored text into a number, and the weight is scaled by WeightFactor
            ' and rounded to 2 places; for example, 12.345 with a factor of 1 shows as 12.35.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 28)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign
            ' FaceIndex offsets the bolt-weight column from 39, so each face type reads its own
            ' column, as the stud length does from 22.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 39 + FaceIndex)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "S/Bolts and Nuts =  " & TempString & " " & WeightSign
            ' Labels are placed 8 pixels apart, bottom-up: Label6 sits above the status strip,
            ' Label5 above Label6 and Label4 above Label5. Their text is cleared for non-RTJ
            ' faces, but their positions are still set.
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSize, 21) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 26) & ")  x " & ActiveDba(1, MainSize, 22 + FaceIndex) & Inchsign & " Long"
            If Face <> "RTJ" Then frmPipedata.Label5.Text = ""
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            If Face = "RTJ" Then frmPipedata.Label5.Text = "RTJ Distance Between Flgs : " & ActiveDba(1, MainSize, 16) & Inchsign
            If Face <> "RTJ" Then frmPipedata.Label4.Text = ""
            frmPipedata.Label4.Top = frmPipedata.Label5.Top - frmPipedata.Label4.Height - 8
            If Face = "RTJ" Then frmPipedata.Label4.Text = "RTJ Ring No : " & ActiveDba(1, MainSize, 15)
            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 shares Label6's height above the strip but takes the right half of the
            ' strip's width, inset 8 pixels from its right edge.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
            Exit Sub
        End Try
    End Sub

    Public Sub Flan6_Headers()
        ' Top Line Labels for Flanges 6
        Try
            ' Unlike Flan5 and Flan7, the header omits Face, and Label4 and Label5 are always
            ' blanked further down.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass

            ActiveDba(1, MainSize, 48) = ActiveDba(1, MainSize, 20) & " Holes"
            ActiveDba(1, MainSize, 49) = ActiveDba(1, MainSize, 25) & Chr(34) & " Dia"

            TempString = Math.Round(Val(ActiveDba(1, MainSize, 28)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 39 + FaceIndex)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "S/Bolts and Nuts =  " & TempString & " " & WeightSign

            '' This adds the Lap joint length to the stud bolt length
            AnyInt = Val(ActiveDba(2, MainSize, 4)) * 2
            ' Fractional stud lengths are rewritten as decimals by dropping the plus sign, so
            ' "4+1/2" becomes "4.5". If column 4 of table 2 holds "1", AnyInt is 2 and the label
            ' shows 6.5.
            TempString = ActiveDba(1, MainSize, 23)
            position = InStr(TempString, "+1/4")
            If position <> 0 Then TempString = Replace(TempString, "+1/4", ".25")
            position = InStr(TempString, "+1/2")
            If position <> 0 Then TempString = Replace(TempString, "+1/2", ".5")
            position = InStr(TempString, "+3/4")
            If position <> 0 Then TempString = Replace(TempString, "+3/4", ".75")
            ' The string is converted to a number by the addition; a length with any other
            ' fraction form would make the conversion fail and go to the Catch block.
            TempString = Math.Round(TempString + AnyInt, 2)

            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSize, 21) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 26) & ") x " & TempString & Inchsign & " Long"
            frmPipedata.Label5.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
            Exit Sub
        End Try
    End Sub

    Public Sub Flan7_Headers()
        ' Top Line Labels for ANSI B16.36 Orifice Flanges
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            ActiveDba(1, MainSize, 48) = ActiveDba(1, MainSize, 20) & " Holes"
            ActiveDba(1, MainSize, 49) = ActiveDba(1, MainSize, 25) & Chr(34) & " Dia"
            ' The hub dimensions come from tables 3 and 4 of ActiveDba rather than table 1.
            Hub_OD = Val(ActiveDba(3, MainSize, 5))
            Hub_ID = Val(ActiveDba(4, MainSize, 6))
            Flg_Thk = Val(ActiveDba(3, MainSize, 4))
            ' Rows above 14 use a 305 total length and the rest use 229; the flange thickness is
            ' subtracted from that total to leave the hub length.
            If MainSize > 14 Then Hub_Len = 305 - Flg_Thk Else Hub_Len = 229 - Flg_Thk
            ' Hub weight: mm^3 to m^3, multiplied by 7850 kg/m^3, density of steel
            Flange_wt = Flange_wt + (((3.14 * (Hub_OD ^ 2) / 4) * Hub_Len - (3.14 * (Hub_ID ^ 2) / 4) * Hub_Len) / 1000000000 * 7850)
            TempString = Math.Round(Flange_wt * WeightFactor, 2)
            frmPipedata.Label2.Text = ""
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 39 + FaceIndex)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "S/Bolts and Nuts =  " & TempString & " " & WeightSign

            ' Column 9 is overwritten with the same 229 or 305 total: as text for Metric, or as 9
            ' or 12 for Imperial. Any other Units value leaves it as it is.
            If Units = "Metric" Then
                If MainSize < 15 Then ActiveDba(1, MainSize, 9) = "229"
                If MainSize > 14 Then ActiveDba(1, MainSize, 9) = "305"
            End If
            If Units = "Imperial" Then
                If MainSize < 15 Then ActiveDba(1, MainSize, 9) = 9
                If MainSize > 14 Then ActiveDba(1, MainSize, 9) = 12
            End If

            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSize, 21) & Chr(34) & " UNC  (or M" & ActiveDba(1, MainSize, 26) & ")  x " & ActiveDba(1, MainSize, 22 + FaceIndex) & Inchsign & " Long"
            If Face <> "RTJ" Then frmPipedata.Label5.Text = ""
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            If Face = "RTJ" Then frmPipedata.Label5.Text = "RTJ Distance Between Flgs : " & ActiveDba(1, MainSize, 16) & Inchsign
            If Face <> "RTJ" Then frmPipedata.Label4.Text = ""
            frmPipedata.Label4.Top = frmPipedata.Label5.Top - frmPipedata.Label4.Height - 8
            If Face = "RTJ" Then frmPipedata.Label4.Text = "RTJ Ring No : " & ActiveDba(1, MainSize, 15)
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
            Exit Sub
        End Try
    End Sub


    Public Sub CheckFlan1()
        Try
            SaveSettings()
            Clicker()
            ' The timer is turned off once the last row, LineQtyDbase1, has been handled, but
            ' MainSize is still incremented, so it ends one past that row.
            If MainSize = LineQtyDbase1 Then frmChecker.TimerSize.Enabled = False
            MainSize = MainSize + 1
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
            Exit Sub
        End Try
    End Sub

    Public Sub CheckAPIFlanges()
        Try
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
            Exit Sub
        End Try
    End Sub

    Public Sub CheckDinFlanges()
        Try
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
            Exit Sub
        End Try
    End Sub

    Public Sub CheckBSFlanges()
        Try
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
            Exit Sub
        End Try
    End Sub

    Public Sub CheckRTJGaskets()
        Try
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
            Exit Sub
        End Try
    End Sub

    Public Sub CheckBWFittings()
        Try
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
            Exit Sub
        End Try
    End Sub

    Public Sub CheckThreadedFittings()
        Try
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
            Exit Sub
        End Try
    End Sub

    Public Sub GotoForm()
        ' moves to form picked in navigation buttons
        Try
            ' Any exception in one step skips the later ones, so a failed load leaves the previous
            ' drawing on screen.
            SortNavigationButtons()

            LoadDrawing()
            Drawlines1()
            DoDrawing()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
            Exit Sub
        End Try
    End Sub

    Public Sub LoadDrawing()
        Try
            GetSubTab()
            ' The status label shows the tab name only when LocalPathActive is True.
            If LocalPathActive = True Then
                frmPipedata.ToolStripStatusLabel3.Text = ActiveTab
            Else
                frmPipedata.ToolStripStatusLabel3.Text = ""
            End If
            ' The comparison must come before CurrentDxf is updated; WhiteBlock runs only when the
            ' tab differs from the drawing loaded last time.
            If ActiveTab <> CurrentDxf Then WhiteBlock()
            CurrentDxf = ActiveTab
            ' == read DXF file
            xx = 1
            sc = 1

            ' DxfLines must have at least 20001 slots; entries left over from a longer earlier
            ' file are blanked here.
            For ZZ = 1 To 20000 'try up to 20000 lines
                DxfLines(ZZ) = ""
            Next

            Dim FileReader As System.IO.StreamReader
            ' The folder name is the first four characters of ActiveTab, and the file name is the
            ' whole tab name plus ".dxf".
            FileReader = New System.IO.StreamReader("DataBase/" & Mid(ActiveTab, 1, 4) & "/" & ActiveTab & ".dxf")


            Using (FileReader)
                While FileReader.Peek > -1
                    A = FileReader.ReadLine
                    ' c records the line number of the most recent "AcDbEntity" marker.
                    If A = "AcDbEntity" Then c = xx
                    If xx > 26 And xx > c - 1 And xx - c < 25 Then
                        DxfLines(sc) = A
                        sc = sc + 1
                    End If
                    xx = xx + 1
                End While
            End Using
            DropSubTab()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
            Exit Sub
        End Try
    End Sub

    Public Sub CopyToV11()
        Try
            MsgBox("NOT done")
            Exit Sub
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
            Exit Sub
        End Try
    End Sub

    Public Sub CopyToB4A()
        ' Failures are ignored, so emptying a folder that has no matching files, or copying from a
        ' missing folder, does not stop the loop.
        On Error Resume Next
        Dim oInfo As System.IO.FileInfo
        Dim iInfo As System.IO.FileInfo
        Dim ToFile, FromFile As String

        ' Each entry is a four-character folder name, the same length LoadDrawing takes from
        ' ActiveTab.
        ReDim Sector(50)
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

        ' Only the first 27 folders are processed; entries 28 to 40 are filled but not used by
        ' this loop.
        SectorQty = 27
        For x = 1 To SectorQty
            FromFile = "C:\Active\raltavan\Apps\Windows Desktop\Pipedata-Pro 15.0.07\bin\Release\Database\" & Sector(x)
            ToFile = "C:\Active\raltavan\Pipedata-Pro11\Data\" & Sector(x)

            ' The old files are deleted first because FileInfo.CopyTo without an overwrite flag
            ' fails when the target file already exists.
            Kill(ToFile & "\*.dxf")
            Kill(ToFile & "\*.csv")

            Dim oDir As New System.IO.DirectoryInfo(FromFile)
            For Each iInfo In oDir.GetFiles("*.dxf")
                oInfo = New System.IO.FileInfo(ToFile & "\" & iInfo.Name)
                iInfo.CopyTo(oInfo.FullName)
            Next
            For Each iInfo In oDir.GetFiles("*.csv")
                oInfo = New System.IO.FileInfo(ToFile & "\" & iInfo.Name)
                iInfo.CopyTo(oInfo.FullName)
            Next
        Next
        MsgBox("done")
    End Sub

    Public Sub ExportSVGSForAPPS()
        'This Sub Exports SVG files of database dxf files for the iPhone APPS
        Try
            ' Shell with window style 1 starts the program normally focused and returns without
            ' waiting for it to finish, so the Catch block only sees failures to launch.
            Shell("C:\Active\raltavan\Software_Development\ExportSVGSForAPPS\ExportSVGSForAPPS.exe", 1)

        Catch
            ActiveSub = "ExportSVGSForAPPS"
            ErrorCatch()
            Exit Sub
        End Try
    End Sub

End Module
