' Loads three CSV tables from the DataBase folder into slots 1, 2 and 3 of the shared ActiveDba
' array, with one row per line and one column per field. If a file is absent, the matching
' LoadEmpty routine runs instead. Each loader calls GetSubTab before reading and DropSubTab
' afterwards. The column count comes from the first field of the first line and is stored in the
' shared ColCount, which then bounds every row. After loading, mixed-number strings are rewritten:
' table 1 to plain fractions, table 2 partly, and table 3 to decimal strings. Any exception is
' routed to ErrorCatch with ActiveSub set.
Imports System.IO

Partial Module Module1
    Sub LoadDataBase1()
        Try
            ' The path is relative to the working directory. When the file is missing, the early
            ' return also skips GetSubTab and DropSubTab.
            If File.Exists("DataBase/" & DataFolder1 & "/" & DataBaseName1 & ".csv") = False Then
                LoadEmpty1()
                Return
            End If


            GetSubTab()

            ' c is the 1-based row index, so the file's first line lands in row 1 and c ends one
            ' past the last row read.
            c = 1
            Using DBFile1 As New StreamReader("DataBase/" & DataFolder1 & "/" & DataBaseName1 & ".csv")
                While DBFile1.Peek() > -1


                    something = DBFile1.ReadLine()

                    ' Fields are split on each comma, and their surrounding spaces are removed by
                    ' Trim below.
                    something2 = something.Split(",")
                    If c = 1 Then
                        ' Only the first line sets the width, and every later line is read with
                        ' that many fields; a line with fewer fields throws and ends up in the
                        ' Catch. For example, a first line starting "12," reads fields 0 to 11 of
                        ' every line.
                        ColCount = something2(0)
                    End If
                    For b = 0 To ColCount - 1
                        ' Field b is stored in column b+1, keeping ActiveDba columns 1-based like
                        ' its rows.
                        ActiveDba(1, c, b + 1) = Trim(something2(b))
                    Next
                    c = c + 1
                End While
            End Using

            ' For example, 40 lines leave c at 41, giving 40 rows.
            LineQtyDbase1 = c - 1

            ' Walks up from the last row to MinMainSize + 2, blanking "N/A" in the Sensor1 column,
            ' and stops at the first row whose Sensor1 is not empty; that row becomes the row
            ' count, dropping trailing rows without a Sensor1 value. For example, with 50 rows and
            ' only rows 46 to 50 blank, the count becomes 45. If no such row is found, the full
            ' count stays.
            For i = LineQtyDbase1 To MinMainSize + 2 Step -1
                If ActiveDba(1, i, Sensor1) = "N/A" Then
                    ActiveDba(1, i, Sensor1) = ""
                End If

                If ActiveDba(1, i, Sensor1) <> "" Then

                    LineQtyDbase1 = i
                    Exit For
                End If

            Next
            DropSubTab()

            ' Tabs whose name starts with "Nuts" skip all fraction cleanup.
            If Mid(ActiveTab, 1, 4) <> "Nuts" Then
                For row = 1 To LineQtyDbase1
                    For b = 1 To Val(ColCount)

                        ' Exact-match rewrites drop the "0+" prefix from sixteenth-based
                        ' fractions, e.g. "0+3/8" becomes "3/8". Values with a non-zero whole
                        ' part, such as "1+1/4", are not touched here.
                        If ActiveDba(1, row, b) = "0+1/16" Then
                            ActiveDba(1, row, b) = "1/16"
                        End If
                        If ActiveDba(1, row, b) = "0+1/8" Then
                            ActiveDba(1, row, b) = "1/8"
                        End If
                        If ActiveDba(1, row, b) = "0+3/16" Then
                            ActiveDba(1, row, b) = "3/16"
                        End If
                        If ActiveDba(1, row, b) = "0+1/4" Then
                            ActiveDba(1, row, b) = "1/4"
                        End If
                        If ActiveDba(1, row, b) = "0+5/16" Then
                            ActiveDba(1, row, b) = "5/16"
                        End If
                        If ActiveDba(1, row, b) = "0+3/8" Then
                            ActiveDba(1, row, b) = "3/8"
                        End If
                        If ActiveDba(1, row, b) = "0+7/16" Then
                            ActiveDba(1, row, b) = "7/16"
                        End If
                        If ActiveDba(1, row, b) = "0+1/2" Then
                            ActiveDba(1, row, b) = "1/2"
                        End If


                        If ActiveDba(1, row, b) = "0+9/16" Then
                            ActiveDba(1, row, b) = "9/16"
                        End If
                        If ActiveDba(1, row, b) = "0+5/8" Then
                            ActiveDba(1, row, b) = "5/8"
                        End If
                        If ActiveDba(1, row, b) = "0+11/16" Then
                            ActiveDba(1, row, b) = "11/16"
                        End If
                        If ActiveDba(1, row, b) = "0+3/4" Then
                            ActiveDba(1, row, b) = "3/4"
                        End If
                        If ActiveDba(1, row, b) = "0+13/16" Then
                            ActiveDba(1, row, b) = "13/16"
                        End If
                        If ActiveDba(1, row, b) = "0+7/8" Then
                            ActiveDba(1, row, b) = "7/8"
                        End If
                        If ActiveDba(1, row, b) = "0+15/16" Then
                            ActiveDba(1, row, b) = "15/16"
                        End If
                    Next

                    ' For certain tab prefixes, one column per row is passed through
                    ' FractionizeIfNeccessary using the shared TempString: copied in, converted,
                    ' then copied back. The prefixes are distinct, so at most one block runs per
                    ' row, using column 22+FaceIndex or a fixed column 10, 34 or 14.
                    If Mid(ActiveTab, 1, 4) = "Flan" Then
                        TempString = ActiveDba(1, row, (22 + FaceIndex))
                        FractionizeIfNeccessary()
                        ActiveDba(1, row, (22 + FaceIndex)) = TempString
                    End If

                    If Mid(ActiveTab, 1, 4) = "Flaa" Then
                        TempString = ActiveDba(1, row, (22 + FaceIndex))
                        FractionizeIfNeccessary()
                        ActiveDba(1, row, (22 + FaceIndex)) = TempString
                    End If

                    If Mid(ActiveTab, 1, 4) = "Flap" Then
                        TempString = ActiveDba(1, row, (10))
                        FractionizeIfNeccessary()
                        ActiveDba(1, row, (10)) = TempString
                    End If

                    If Mid(ActiveTab, 1, 4) = "Orif" Then
                        TempString = ActiveDba(1, row, (22 + FaceIndex))
                        FractionizeIfNeccessary()
                        ActiveDba(1, row, (22 + FaceIndex)) = TempString
                    End If

                    If Mid(ActiveTab, 1, 4) = "Fl6b" Then
                        TempString = ActiveDba(1, row, (34))
                        FractionizeIfNeccessary()
                        ActiveDba(1, row, (34)) = TempString
                    End If

                    If Mid(ActiveTab, 1, 4) = "Flbx" Then
                        TempString = ActiveDba(1, row, (14))
                        FractionizeIfNeccessary()
                        ActiveDba(1, row, (14)) = TempString
                    End If

                Next
            End If

        Catch
            ' Tells ErrorCatch which routine failed.
            ActiveSub = "LoadDataBase1"
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Reads table 2 the same way into slot 2, but has no trailing-row trim, so LineQtyDbase2
    ''' counts every line read.
    ''' </summary>
    Sub LoadDataBase2()
        Try
            If File.Exists("DataBase/" & DataFolder2 & "/" & DataBaseName2 & ".csv") = False Then
                LoadEmpty2()
                Return
            End If


            GetSubTab()

            c = 1
            Using DBFile1 As New StreamReader("DataBase/" & DataFolder2 & "/" & DataBaseName2 & ".csv")
                While DBFile1.Peek() > -1


                    something = DBFile1.ReadLine()

                    something2 = something.Split(",")
                    If c = 1 Then
                        ' ColCount is shared, so this replaces the width left by any earlier load.
                        ColCount = something2(0)
                    End If
                    For b = 0 To ColCount - 1
                        ActiveDba(2, c, b + 1) = Trim(something2(b))
                        A = ActiveDba(2, c, b + 1)
                    Next
                    c = c + 1
                End While
            End Using

            LineQtyDbase2 = c - 1
            DropSubTab()

            For row = 1 To LineQtyDbase2
                For b = 1 To Val(ColCount)

                    ' Only the five zero-whole fractions are shortened, and "2+1/2" becomes "2.5";
                    ' values such as "1+1/4" are left as read.
                    If ActiveDba(2, row, b) = "0+1/8" Then
                        ActiveDba(2, row, b) = "1/8"
                    End If
                    If ActiveDba(2, row, b) = "0+1/4" Then
                        ActiveDba(2, row, b) = "1/4"
                    End If

                    If ActiveDba(2, row, b) = "0+3/8" Then
                        ActiveDba(2, row, b) = "3/8"
                    End If

                    If ActiveDba(2, row, b) = "0+1/2" Then
                        ActiveDba(2, row, b) = "1/2"
                    End If

                    If ActiveDba(2, row, b) = "0+3/4" Then
                        ActiveDba(2, row, b) = "3/4"
                    End If

                    If ActiveDba(2, row, b) = "1+1/4" Then
                    End If


                    If ActiveDba(2, row, b) = "1+1/2" Then
                    End If

                    If ActiveDba(2, row, b) = "2+1/2" Then
                        ActiveDba(2, row, b) = "2.5"
                    End If
                    If ActiveDba(2, row, b) = "3+1/2" Then
                    End If

                Next
            Next

        Catch
            ' ErrorCatch receives the active tab name in ActiveSub here, not the routine name.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub

    ''' <summary>
    ''' Reads table 3 into slot 3 with the same steps as table 2, again without trimming trailing
    ''' rows.
    ''' </summary>
    Sub LoadDataBase3()
        Try
            If File.Exists("DataBase/" & DataFolder3 & "/" & DataBaseName3 & ".csv") = False Then
                LoadEmpty3()
                Return
            End If


            GetSubTab()

            c = 1
            Using DBFile1 As New StreamReader("DataBase/" & DataFolder3 & "/" & DataBaseName3 & ".csv")
                While DBFile1.Peek() > -1


                    something = DBFile1.ReadLine()

                    something2 = something.Split(",")
                    If c = 1 Then
                        ColCount = something2(0)
                    End If
                    For b = 0 To ColCount - 1
                        ActiveDba(3, c, b + 1) = Trim(something2(b))
                    Next
                    c = c + 1
                End While
            End Using

            ' For example, 40 lines give a row count of 40, including any blank trailing rows.
            LineQtyDbase3 = c - 1
            DropSubTab()

            For row = 1 To LineQtyDbase3
                For b = 1 To Val(ColCount)

                    ' Each listed mixed number is turned into a decimal string, which Val reads
                    ' whole: Val("1.5") gives 1.5, whereas Val("1+1/2") stops at the plus sign and
                    ' gives 1.
                    If ActiveDba(3, row, b) = "0+1/8" Then
                        ActiveDba(3, row, b) = "0.125"
                    End If
                    If ActiveDba(3, row, b) = "0+1/4" Then
                        ActiveDba(3, row, b) = "0.25"
                    End If

                    If ActiveDba(3, row, b) = "0+3/8" Then
                        ActiveDba(3, row, b) = "0.375"
                    End If

                    If ActiveDba(3, row, b) = "0+1/2" Then
                        ActiveDba(3, row, b) = "0.5"
                    End If

                    If ActiveDba(3, row, b) = "0+3/4" Then
                        ActiveDba(3, row, b) = "0.75"
                    End If

                    If ActiveDba(3, row, b) = "1+1/4" Then
                        ActiveDba(3, row, b) = "1.25"
                    End If


                    If ActiveDba(3, row, b) = "1+1/2" Then
                        ActiveDba(3, row, b) = "1.5"
                    End If

                    If ActiveDba(3, row, b) = "2+1/2" Then
                        ActiveDba(3, row, b) = "2.5"
                    End If
                    If ActiveDba(3, row, b) = "3+1/2" Then
                        ActiveDba(3, row, b) = "3.5"
                    End If

                Next
            Next

        Catch
            ' As in table 2, the tab name rather than the routine name is passed to ErrorCatch.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try

    End Sub
End Module
