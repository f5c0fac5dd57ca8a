' Loads comma-separated tables from the DataBase folder into the shared ActiveDba array, addressed
' by slot (1–4), row and column, and records each slot's row count. LoadDataBase4 reads the file
' named by DataFolder4 and DataBaseName4; if that file is missing it falls back to LoadEmpty4,
' which fills slot 4 from Gensets/Empty.csv instead. Every loader calls GetSubTab before reading
' and DropSubTab afterwards, and they all share the module-level counters c and ColCount.
' GetSubTab may swap ActiveTab for SubTab, SubSubTab or SubSubSubTab, depending on face, class,
' size, table, temperature and actuator settings, after saving the incoming value in TempTab.
Partial Module Module1
    Sub LoadDataBase4()
        Try
            ' A missing file is not an error here: slot 4 is filled from the empty template and
            ' the rest of this routine is skipped.
            If IO.File.Exists("DataBase/" & DataFolder4 & "/" & DataBaseName4 & ".csv") = False Then
                LoadEmpty4()
                Exit Sub
            End If
            GetSubTab()
            ' c is the 1-based row index into ActiveDba. After the loop it is one past the last
            ' row read.
            c = 1
            Using Reader As New IO.StreamReader("DataBase/" & DataFolder4 & "/" & DataBaseName4 & ".csv")
                ' Peek returns -1 at end of stream, so every line is read, including a short final
                ' line.
                Do While Reader.Peek > -1
                    Dim line As String
                    line = Reader.ReadLine
                    something = line
                    ' Fields are split on every comma, and each field is trimmed before it is
                    ' stored.
                    something2 = line.Split(New Char() {","c})
                    If c = 1 Then
                        ' The first field of the first row sets the column count for every row.
                        ' For example, a first row of "5,a,b,c,d" gives ColCount "5", and fields
                        ' 0–4 are stored in columns 1–5, with the "5" itself in column 1. A later
                        ' row with fewer fields throws, and control passes to the Catch.
                        ColCount = something2(0)
                    End If
                    For j = 0 To ColCount - 1
                        ActiveDba(4, c, j + 1) = Trim(something2(j))
                    Next
                    c += 1
                Loop
            End Using
            ' For a file with three lines, c ends at 4, giving 3 rows. An empty file leaves c at 1
            ' and the count at 0.
            LineQtyDbase4 = c - 1
            DropSubTab()
            For row = 1 To LineQtyDbase4
                ' ColCount holds text taken from the file, so Val turns it into the numeric loop
                ' limit.
                For col As Double = 1 To Val(ColCount)
                    ' Only these exact mixed-fraction strings are rewritten as decimal text. For
                    ' example, "1+1/2" becomes "1.5", while a value such as "1+3/4" is left as it
                    ' is.
                    If ActiveDba(4, row, col) = "0+1/8" Then ActiveDba(4, row, col) = "0.125"
                    If ActiveDba(4, row, col) = "0+1/4" Then ActiveDba(4, row, col) = "0.25"
                    If ActiveDba(4, row, col) = "0+3/8" Then ActiveDba(4, row, col) = "0.375"
                    If ActiveDba(4, row, col) = "0+1/2" Then ActiveDba(4, row, col) = "0.5"
                    If ActiveDba(4, row, col) = "0+3/4" Then ActiveDba(4, row, col) = "0.75"
                    If ActiveDba(4, row, col) = "1+1/4" Then ActiveDba(4, row, col) = "1.25"
                    If ActiveDba(4, row, col) = "1+1/2" Then ActiveDba(4, row, col) = "1.5"
                    If ActiveDba(4, row, col) = "2+1/2" Then ActiveDba(4, row, col) = "2.5"
                    If ActiveDba(4, row, col) = "3+1/2" Then ActiveDba(4, row, col) = "3.5"
                Next
            Next
        Catch ex As Exception
            ' ActiveTab, which may already have been replaced by GetSubTab, is recorded as the
            ' failing place before ErrorCatch is called.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' LoadEmpty1 to LoadEmpty4 are the same routine, differing only in the ActiveDba slot and the
    ''' row-count variable they set. They use the same parsing rules as LoadDataBase4 but always
    ''' read the fixed template file.
    ''' </summary>
    Sub LoadEmpty1()
        Try
            GetSubTab()
            c = 1
            Using Reader As New IO.StreamReader("DataBase/Gensets/Empty.csv")
                Do While Reader.Peek > -1
                    Dim line As String
                    line = Reader.ReadLine
                    something = line
                    something2 = line.Split(New Char() {","c})
                    If c = 1 Then
                        ColCount = something2(0)
                    End If
                    For j = 0 To ColCount - 1
                        ActiveDba(1, c, j + 1) = Trim(something2(j))
                    Next
                    c += 1
                Loop
            End Using
            ' The row count for slot 1 is taken from the template's line count, just as in
            ' LoadDataBase4.
            LineQtyDbase1 = c - 1
            DropSubTab()
        Catch
            ActiveSub = "LoadEmpty1"
            ErrorCatch()
        End Try
    End Sub
    Sub LoadEmpty2()
        Try
            GetSubTab()
            c = 1
            Using Reader As New IO.StreamReader("DataBase/Gensets/Empty.csv")
                Do While Reader.Peek > -1
                    Dim line As String
                    line = Reader.ReadLine
                    something = line
                    something2 = line.Split(New Char() {","c})
                    If c = 1 Then
                        ColCount = something2(0)
                    End If
                    For j = 0 To ColCount - 1
                        ActiveDba(2, c, j + 1) = Trim(something2(j))
                    Next
                    c += 1
                Loop
            End Using
            ' Slot 2 gets its row count from the template in the same way.
            LineQtyDbase2 = c - 1
            DropSubTab()
        Catch
            ActiveSub = "LoadEmpty2"
            ErrorCatch()
        End Try
    End Sub
    Sub LoadEmpty3()
        Try
            GetSubTab()
            c = 1
            Using Reader As New IO.StreamReader("DataBase/Gensets/Empty.csv")
                Do While Reader.Peek > -1
                    Dim line As String
                    line = Reader.ReadLine
                    something = line
                    something2 = line.Split(New Char() {","c})
                    If c = 1 Then
                        ColCount = something2(0)
                    End If
                    For j = 0 To ColCount - 1
                        ActiveDba(3, c, j + 1) = Trim(something2(j))
                    Next
                    c += 1
                Loop
            End Using
            ' Slot 3 gets its row count from the template in the same way.
            LineQtyDbase3 = c - 1
            DropSubTab()
        Catch
            ActiveSub = "LoadEmpty3"
            ErrorCatch()
        End Try
    End Sub
    Sub LoadEmpty4()
        Try
            GetSubTab()
            c = 1
            Using Reader As New IO.StreamReader("DataBase/Gensets/Empty.csv")
                Do While Reader.Peek > -1
                    Dim line As String
                    line = Reader.ReadLine
                    something = line
                    something2 = line.Split(New Char() {","c})
                    If c = 1 Then
                        ColCount = something2(0)
                    End If
                    For j = 0 To ColCount - 1
                        ActiveDba(4, c, j + 1) = Trim(something2(j))
                    Next
                    c += 1
                Loop
            End Using
            ' Slot 4 gets its row count here, whether LoadEmpty4 is called directly or as the
            ' missing-file fallback.
            LineQtyDbase4 = c - 1
            DropSubTab()
        Catch
            ActiveSub = "LoadEmpty4"
            ErrorCatch()
        End Try
    End Sub

    Sub GetSubTab()
        ' The incoming tab is saved in TempTab before any rule below can overwrite ActiveTab.
        TempTab = ActiveTab
        ' Tabs starting with "Fxly" return at once, so none of the later rules apply to them. They
        ' switch only when DesTemp is below AmbTemp.
        If Mid(ActiveTab, 1, 4) = "Fxly" Then
            TempTab = ActiveTab
            If DesTemp < AmbTemp Then ActiveTab = SubTab
            Exit Sub
        End If
        If ActiveTab = "Blnu1" Or ActiveTab = "Blnu2" Then
            If Face = "RTJ" Then ActiveTab = SubTab
        End If
        ' For "Flbs" tabs, the listed Table letters switch to SubTab and return. Other letters
        ' fall through to the checks below.
        If Mid(ActiveTab, 1, 4) = "Flbs" Then
            If Table = "H" Or Table = "J" Or Table = "K" Or Table = "R" Or Table = "S" Or Table = "T" Then
                ActiveTab = SubTab
                Exit Sub
            End If
        End If
        If Mid(ActiveTab, 1, 4) = "Flan" Or Mid(ActiveTab, 1, 4) = "Flaa" Or Mid(ActiveTab, 1, 4) = "Orif" Then
            If Face = "RTJ" Then ActiveTab = SubTab
        End If
        ' AnyInt is a size threshold chosen by ASMEClass. If the class matches none of the six
        ' strings, AnyInt keeps whatever value it last held.
        If ActiveTab = "Vlfl1" Then
            If ASMEClass = "150#" Then AnyInt = 19
            If ASMEClass = "300#" Then AnyInt = 15
            If ASMEClass = "600#" Then AnyInt = 15
            If ASMEClass = "900#" Then AnyInt = 14
            If ASMEClass = "1500#" Then AnyInt = 14
            If ASMEClass = "2500#" Then AnyInt = 13
        End If
        ' Once ActiveTab changes, the next two tests no longer match "Vlfl1", so at most one
        ' switch happens. For example, with class "300#" the threshold is 15: FaceIndex 2 with
        ' MainSize 12 gives SubSubTab, and with MainSize 16 it gives SubSubSubTab. FaceIndex 1
        ' switches only when MainSize is 15 or more.
        If ActiveTab = "Vlfl1" AndAlso (FaceIndex = 1 And MainSize >= AnyInt) Then ActiveTab = SubTab
        If ActiveTab = "Vlfl1" AndAlso (FaceIndex = 2 And MainSize < AnyInt) Then ActiveTab = SubSubTab
        If ActiveTab = "Vlfl1" AndAlso (FaceIndex = 2 And MainSize >= AnyInt) Then ActiveTab = SubSubSubTab
        If ActiveTab = "Vlfl2" Then
            If ASMEClass = "150#" Then AnyInt = 19
            If ASMEClass = "300#" Then AnyInt = 15
            If ASMEClass = "600#" Then AnyInt = 15
            If ASMEClass = "900#" Then AnyInt = 14
            If ASMEClass = "1500#" Then AnyInt = 14
            If ASMEClass = "2500#" Then AnyInt = 13
        End If
        If ActiveTab = "Vlfl2" AndAlso (FaceIndex = 1 And MainSize >= AnyInt) Then ActiveTab = SubTab
        If ActiveTab = "Vlfl2" AndAlso (FaceIndex = 2 And MainSize < AnyInt) Then ActiveTab = SubSubTab
        If ActiveTab = "Vlfl2" AndAlso (FaceIndex = 2 And MainSize >= AnyInt) Then ActiveTab = SubSubSubTab

        ' "Vlfl3" uses lower thresholds than "Vlfl1" and "Vlfl2" but the same three-way FaceIndex
        ' choice.
        If ActiveTab = "Vlfl3" Then
            If ASMEClass = "150#" Then AnyInt = 14
            If ASMEClass = "300#" Then AnyInt = 13
            If ASMEClass = "600#" Then AnyInt = 13
            If ASMEClass = "900#" Then AnyInt = 12
            If ASMEClass = "1500#" Then AnyInt = 11
            If ASMEClass = "2500#" Then AnyInt = 10
        End If
        If ActiveTab = "Vlfl3" AndAlso (FaceIndex = 1 And MainSize >= AnyInt) Then ActiveTab = SubTab
        If ActiveTab = "Vlfl3" AndAlso (FaceIndex = 2 And MainSize < AnyInt) Then ActiveTab = SubSubTab
        If ActiveTab = "Vlfl3" AndAlso (FaceIndex = 2 And MainSize >= AnyInt) Then ActiveTab = SubSubSubTab
        If ActiveTab = "Vlfl5" And FaceIndex = 2 Then ActiveTab = SubTab
        If ActiveTab = "Vlfl6" And FaceIndex = 2 Then ActiveTab = SubTab
        If ActiveTab = "Vlfl7" And Actuator = "Handwheel" Then ActiveTab = SubTab
        If ActiveTab = "Vlfl8" And Actuator = "Handwheel" Then ActiveTab = SubTab
        ' StartsWith lets tab names with any suffix after "Vlbw1" match this rule. Only FaceIndex
        ' 1 at or above the threshold switches.
        If ActiveTab.StartsWith("Vlbw1") Then
            If ASMEClass = "150#" Then AnyInt = 19
            If ASMEClass = "300#" Then AnyInt = 15
            If ASMEClass = "600#" Then AnyInt = 15
            If ASMEClass = "900#" Then AnyInt = 14
            If ASMEClass = "1500#" Then AnyInt = 14
            If ASMEClass = "2500#" Then AnyInt = 13
            If FaceIndex = 1 And MainSize >= AnyInt Then ActiveTab = SubTab
        End If
        If ActiveTab.StartsWith("Vlbw2") Then
            If ASMEClass = "150#" Then AnyInt = 19
            If ASMEClass = "300#" Then AnyInt = 15
            If ASMEClass = "600#" Then AnyInt = 15
            If ASMEClass = "900#" Then AnyInt = 14
            If ASMEClass = "1500#" Then AnyInt = 14
            If ASMEClass = "2500#" Then AnyInt = 13
            If FaceIndex = 1 And MainSize >= AnyInt Then ActiveTab = SubTab
        End If
        If ActiveTab.StartsWith("Vlbw3") Then
            If ASMEClass = "150#" Then AnyInt = 14
            If ASMEClass = "300#" Then AnyInt = 13
            If ASMEClass = "600#" Then AnyInt = 13
            If ASMEClass = "900#" Then AnyInt = 12
            If ASMEClass = "1500#" Then AnyInt = 11
            If ASMEClass = "2500#" Then AnyInt = 10
            ' Unlike the "Vlbw1" and "Vlbw2" rules, this switch ignores FaceIndex and depends only
            ' on MainSize against the threshold.
            If MainSize >= AnyInt Then ActiveTab = SubTab
        End If
        If ActiveTab = "Flre1" Then
            TempTab = ActiveTab
            ' Class "150#" always switches, choosing SubSubSubTab when SmallSize is at most
            ' FlreSmallSize and SubSubTab otherwise. Other classes switch to SubTab only in the
            ' small case; the two class tests cannot both match.
            If ASMEClass = "150#" Then
                If SmallSize <= FlreSmallSize Then
                    ActiveTab = SubSubSubTab
                Else
                    ActiveTab = SubSubTab
                End If
            End If
            If ASMEClass <> "150#" Then
                If SmallSize <= FlreSmallSize Then
                    ActiveTab = SubTab
                End If
            End If
        End If
        If ActiveTab = "Flre2" Then
            TempTab = ActiveTab
            ' "Flre2" ignores class and switches only when SmallSize is at most FlreSmallSize.
            If SmallSize <= FlreSmallSize Then
                ActiveTab = SubTab
            End If
        End If
    End Sub
End Module
