' Tracks an install-date value, builds tab icons and turns comma-separated drawing rows into SVG
' markup, all through module-level fields shared with the rest of the program. SaveInsDat2 writes
' the date to RegValue.set under the user's AppData folder once, and LoadInsDat2 reads it back
' into AppDataParsedDATE. LoadLines must run before Generate_SvgLines, and that before
' Save_SvgLines: the first fills Data and LineQty, the second fills SvgLine from them, and the
' third writes SvgLine out. Scramble and UnScramble swap the hyphen and the digits in
' ScrambledString with letters and back.
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.IO
Imports System.Drawing.Text
Imports System.Threading.Timer
Imports System.Convert
Imports System
Imports Microsoft.Win32.RegistryHive
Imports System.Object
Imports Microsoft.Win32
Imports Microsoft.Win32.Registry
Imports System.Security.Permissions
Imports System.Media
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Strings

Partial Module Module1


    ''' <summary>
    ''' Returns early if RegValue.set already exists, so only the first call writes it. Otherwise it
    ''' copies InsDat1 into InsDat2 and appends it as one line. Any exception is swallowed, so a
    ''' failed write leaves no file and raises no error.
    ''' </summary>
    Public Sub SaveInsDat2()
        Try
            If System.IO.File.Exists(("C:/Users/" + UserName + "/AppData/LocalGate/RegValue.set")) Then Exit Sub
            InsDat2 = InsDat1
            Dim InsDat2Writer As System.IO.StreamWriter
            InsDat2Writer = My.Computer.FileSystem.OpenTextFileWriter(("C:\Users\" + UserName + "\AppData\LocalGate\RegValue.set"), True)
            InsDat2Writer.WriteLine(InsDat2)
            InsDat2Writer.Close()

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Only an empty InsDat3 is replaced by InsDat1; a non-empty value is kept. AnyString gets
    ''' ComputerID with hyphens removed, so "AB-12-CD" becomes "AB12CD".
    ''' </summary>
    Public Sub SaveInsDat3()
        Try
            If InsDat3 = "" Then
                AnyString = Replace(ComputerID, "-", "")
                InsDat3 = InsDat1
            End If
        Catch
            A = A
        End Try
    End Sub

    ''' <summary>
    ''' Reads every line, so InsDat2 ends as the last line and c ends one above the line count. An
    ''' empty file leaves InsDat2 at its previous value.
    ''' </summary>
    Public Sub LoadInsDat2()
        Try
            c = 1
            Using mySr As New System.IO.StreamReader(("C:\Users\" + UserName + "\AppData\LocalGate\RegValue.set"))
                While mySr.Peek() > -1
                    something = mySr.ReadLine()
                    InsDat2 = something
                    c = c + 1
                End While
            End Using
        Catch
            ' A missing or unreadable file falls back to this fixed date, so the parse below still
            ' has a value.
            InsDat2 = "2000-01-01"
        End Try
        ' This parse sits outside the Try, so a last line that is not a date throws to the caller.
        AppDataParsedDATE = DateTime.Parse(InsDat2)
    End Sub

    ''' <summary>
    ''' Takes the splash form's text, strips question marks and spaces, and shows the result. For
    ''' example "12 ?34" becomes "1234".
    ''' </summary>
    Public Sub LoadInsDat3()
        AnyString = Replace(ComputerID, "-", "")
        InsDat3 = frmSplash.RichTextBox1.Text
        InsDat3 = Replace(InsDat3, "?", "")
        InsDat3 = Replace(InsDat3, " ", "")
        frmSplash.Label1.Text = InsDat3
    End Sub

    Public Sub LoadIcons()
        For i As Integer = 1 To TitleArrayQty
            ' The path is relative to the current directory: "DataBase/", the first four
            ' characters of ActiveTab, then TabArray(i) plus ".png". BMP starts at index 1, and a
            ' missing file throws here because there is no Try.
            BMP(i) = Bitmap.FromFile("DataBase/" + Mid(ActiveTab, 1, 4) + "/" + TabArray(i) + ".png")
        Next i
        ' Only indices 1 to 25 have a control, so bitmaps above 25 are loaded but never shown.
        For T = 1 To TitleArrayQty
            If T = 1 Then frmPipedata.Combo1_Tab1.Image = BMP(1)
            If T = 2 Then frmPipedata.Combo1_Tab2.Image = BMP(2)
            If T = 3 Then frmPipedata.Combo1_Tab3.Image = BMP(3)
            If T = 4 Then frmPipedata.Combo1_Tab4.Image = BMP(4)
            If T = 5 Then frmPipedata.Combo1_Tab5.Image = BMP(5)
            If T = 6 Then frmPipedata.Combo1_Tab6.Image = BMP(6)
            If T = 7 Then frmPipedata.Combo1_Tab7.Image = BMP(7)
            If T = 8 Then frmPipedata.Combo1_Tab8.Image = BMP(8)
            If T = 9 Then frmPipedata.Combo1_Tab9.Image = BMP(9)
            If T = 10 Then frmPipedata.Combo1_Tab10.Image = BMP(10)
            If T = 11 Then frmPipedata.Combo1_Tab11.Image = BMP(11)
            If T = 12 Then frmPipedata.Combo1_Tab12.Image = BMP(12)
            If T = 13 Then frmPipedata.Combo1_Tab13.Image = BMP(13)
            If T = 14 Then frmPipedata.Combo1_Tab14.Image = BMP(14)
            If T = 15 Then frmPipedata.Combo1_Tab15.Image = BMP(15)
            If T = 16 Then frmPipedata.Combo1_Tab16.Image = BMP(16)
            If T = 17 Then frmPipedata.Combo1_Tab17.Image = BMP(17)
            If T = 18 Then frmPipedata.Combo1_Tab18.Image = BMP(18)
            If T = 19 Then frmPipedata.Combo1_Tab19.Image = BMP(19)
            If T = 20 Then frmPipedata.Combo1_Tab20.Image = BMP(20)
            If T = 21 Then frmPipedata.Combo1_Tab21.Image = BMP(21)
            If T = 22 Then frmPipedata.Combo1_Tab22.Image = BMP(22)
            If T = 23 Then frmPipedata.Combo1_Tab23.Image = BMP(23)
            If T = 24 Then frmPipedata.Combo1_Tab24.Image = BMP(24)
            If T = 25 Then frmPipedata.Combo1_Tab25.Image = BMP(25)
        Next T
    End Sub

    ''' <summary>
    ''' Rows are numbered from 1, and the first six comma fields of each line go into Data(c, 1) to
    ''' Data(c, 6). A line with fewer than six fields throws an index error.
    ''' </summary>
    Public Sub LoadLines()
        c = 1
        ' The folder is the first four characters of ActiveTab, while Save_SvgLines writes into
        ' DataFolder1.
        Using mySr As New System.IO.StreamReader("C:\Active\zpl\Software_Development\B4A\25 - csvs\" + Mid(ActiveTab, 1, 4) + "\" + ActiveTab + ".dxf")
            While mySr.Peek() > -1
                something = mySr.ReadLine()
                something2 = something.Split(","c)
                For k = 0 To 5
                    Data(c, k + 1) = something2(k)
                    AnyInt = something2(k)
                Next
                c = c + 1
            End While
        End Using
        ' c starts at 1 and grows once per line, so three lines leave c = 4 and LineQty = 3.
        LineQty = c - 1
    End Sub

    ''' <summary>
    ''' Column 5 of each row picks the element. Columns 1 to 4 are x1, y1, x2, y2 for a line, and
    ''' the first two are x, y for text. Inchsign, a double quote, wraps each attribute value.
    ''' </summary>
    Public Sub Generate_SvgLines()
        Inchsign = Chr(34)
        For i = 1 To LineQty
            AnyInt = Data(i, 5)
            ' Any code other than 1, 6, 7 and 9 gets a 0.9-width line. That includes 99, whose
            ' line is then replaced by the text branch further down.
            If Data(i, 5) <> 1 And Data(i, 5) <> 6 And Data(i, 5) <> 9 And Data(i, 5) <> 7 Then
                SvgLine(i) = "<line x1=" + Inchsign + Data(i, 1) + Inchsign + " y1=" + Inchsign + Data(i, 2) + Inchsign + " x2=" + Inchsign + Data(i, 3) + Inchsign + " y2=" + Inchsign + Data(i, 4) + Inchsign + " style= " + Inchsign + " stroke: rgb(0, 0,0 );stroke-width: .9;" + Inchsign + "></line>"
            End If
            If Data(i, 5) = 9 Then SvgLine(i) = "<line x1=" + Inchsign + Data(i, 1) + Inchsign + " y1=" + Inchsign + Data(i, 2) + Inchsign + " x2=" + Inchsign + Data(i, 3) + Inchsign + " y2=" + Inchsign + Data(i, 4) + Inchsign + " style= " + Inchsign + " stroke: rgb(0, 0,0 );stroke-width: 2.5;" + Inchsign + "></line>"
            If Data(i, 5) = 7 Then SvgLine(i) = "<line x1=" + Inchsign + Data(i, 1) + Inchsign + " y1=" + Inchsign + Data(i, 2) + Inchsign + " x2=" + Inchsign + Data(i, 3) + Inchsign + " y2=" + Inchsign + Data(i, 4) + Inchsign + " style= " + Inchsign + " stroke: rgb(0, 0,0 );stroke-width: .5;" + Inchsign + "></line>"
            ' The text shows Data(i, 3) minus Data(i, 1). With "10" and "35.5", Str gives " 25.5",
            ' Trim makes it "25.5", and the text is "[[25.5]]". If Config is not 1 to 4,
            ' SvgLine(i) is not assigned and keeps its earlier value.
            If Data(i, 5) = 1 Then
                If Config = 1 Or Config = 2 Then
                    AnyString = Trim(Str(Val(Data(i, 3)) - Val(Data(i, 1))))
                    SvgLine(i) = "<text x=" + Inchsign + Data(i, 1) + Inchsign + " y=" + Inchsign + Data(i, 2) + Inchsign + " alignment-baseline=" + Inchsign + "middle" + Inchsign + " text-anchor=" + Inchsign + "middle" + Inchsign + "><tspan font-weight=" + Inchsign + "bold" + Inchsign + " fill=" + Inchsign + "rgb(0,0,0)" + Inchsign + " Class= " + Inchsign + "heavy" + Inchsign + "> [[" + AnyString + "]]</tspan></text>"
                End If
                If Config = 3 Or Config = 4 Then
                    AnyString = Trim(Str(Val(Data(i, 3)) - Val(Data(i, 1))))
                    ' Configs 3 and 4 append &#34;, an escaped double quote, after the number.
                    SvgLine(i) = "<text x=" + Inchsign + Data(i, 1) + Inchsign + " y=" + Inchsign + Data(i, 2) + Inchsign + " alignment-baseline=" + Inchsign + "middle" + Inchsign + " text-anchor=" + Inchsign + "middle" + Inchsign + "><tspan font-weight=" + Inchsign + "bold" + Inchsign + " fill=" + Inchsign + "rgb(0,0,0)" + Inchsign + " Class= " + Inchsign + "heavy" + Inchsign + "> [[" + AnyString + "]]&#34;</tspan></text>"
                End If
            End If

            ' The same difference is used, but the anchor is "left" only when DataFolder1 is
            ' "Flan" and "middle" otherwise.
            If Data(i, 5) = 6 Then
                AnyString = Trim(Str(Val(Data(i, 3)) - Val(Data(i, 1))))
                If DataFolder1 = "Flan" Then SvgLine(i) = "<text x=" + Inchsign + Data(i, 1) + Inchsign + " y=" + Inchsign + Data(i, 2) + Inchsign + " alignment-baseline=" + Inchsign + "middle" + Inchsign + " text-anchor=" + Inchsign + "left" + Inchsign + "><tspan font-weight=" + Inchsign + "bold" + Inchsign + " fill=" + Inchsign + "rgb(0,0,0)" + Inchsign + " Class= " + Inchsign + "heavy" + Inchsign + "> [[" + AnyString + "]]</tspan></text>"
                If DataFolder1 <> "Flan" Then SvgLine(i) = "<text x=" + Inchsign + Data(i, 1) + Inchsign + " y=" + Inchsign + Data(i, 2) + Inchsign + " alignment-baseline=" + Inchsign + "middle" + Inchsign + " text-anchor=" + Inchsign + "middle" + Inchsign + "><tspan font-weight=" + Inchsign + "bold" + Inchsign + " fill=" + Inchsign + "rgb(0,0,0)" + Inchsign + " Class= " + Inchsign + "heavy" + Inchsign + "> [[" + AnyString + "]]</tspan></text>"
            End If

            ' This has the same text layout as code 1 with a "DB2_" prefix inside the brackets,
            ' e.g. "[[DB2_25.5]]".
            If Data(i, 5) = 99 Then
                AnyString = Trim(Str(Val(Data(i, 3)) - Val(Data(i, 1))))
                SvgLine(i) = "<text x=" + Inchsign + Data(i, 1) + Inchsign + " y=" + Inchsign + Data(i, 2) + Inchsign + " alignment-baseline=" + Inchsign + "middle" + Inchsign + " text-anchor=" + Inchsign + "middle" + Inchsign + "><tspan font-weight=" + Inchsign + "bold" + Inchsign + " fill=" + Inchsign + "rgb(0,0,0)" + Inchsign + " Class= " + Inchsign + "heavy" + Inchsign + "> [[DB2_" + AnyString + "]]</tspan></text>"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Overwrites the target file (append False) with entries 1 to LineQty of SvgLine, one per
    ''' line. Only the element strings are written, with no enclosing svg element.
    ''' </summary>
    Public Sub Save_SvgLines()
        Dim SavePath As String
        DestinationFolder = "C:\Active\zpl\Software_Development\\B4A\25 - csvs\\" + DataFolder1 + "\" + ActiveTab + ".svg"
        SavePath = DestinationFolder
        Dim SvgWriter As System.IO.StreamWriter
        SvgWriter = My.Computer.FileSystem.OpenTextFileWriter(SavePath, False)
        For i = 1 To LineQty
            SvgWriter.WriteLine(SvgLine(i))
        Next
        SvgWriter.Close()
    End Sub

    ''' <summary>
    ''' Each digit and the hyphen map to a distinct capital letter, so "12-3" becomes "PQWF".
    ''' </summary>
    Public Sub Scramble()
        ScrambledString = Replace(ScrambledString, "-", "W")
        ScrambledString = Replace(ScrambledString, "0", "A")
        ScrambledString = Replace(ScrambledString, "1", "P")
        ScrambledString = Replace(ScrambledString, "2", "Q")
        ScrambledString = Replace(ScrambledString, "3", "F")
        ScrambledString = Replace(ScrambledString, "4", "S")
        ScrambledString = Replace(ScrambledString, "5", "X")
        ScrambledString = Replace(ScrambledString, "6", "N")
        ScrambledString = Replace(ScrambledString, "7", "U")
        ScrambledString = Replace(ScrambledString, "8", "C")
        ScrambledString = Replace(ScrambledString, "9", "E")
    End Sub

    ''' <summary>
    ''' Reverses Scramble. The round trip is exact only if the original had none of the letters W,
    ''' A, P, Q, F, S, X, N, U, C or E; an original "A" would come back as "0". Replace compares
    ''' case-sensitively here, so lowercase letters are left alone.
    ''' </summary>
    Public Sub UnScramble()
        ScrambledString = Replace(ScrambledString, "W", "-")
        ScrambledString = Replace(ScrambledString, "A", "0")
        ScrambledString = Replace(ScrambledString, "P", "1")
        ScrambledString = Replace(ScrambledString, "Q", "2")
        ScrambledString = Replace(ScrambledString, "F", "3")
        ScrambledString = Replace(ScrambledString, "S", "4")
        ScrambledString = Replace(ScrambledString, "X", "5")
        ScrambledString = Replace(ScrambledString, "N", "6")
        ScrambledString = Replace(ScrambledString, "U", "7")
        ScrambledString = Replace(ScrambledString, "C", "8")
        ScrambledString = Replace(ScrambledString, "E", "9")
    End Sub
End Module
