' Loads two comma-separated tables from DataBase/Gensets into the shared SearchRef and Gap arrays,
' mirrors the letters and digits of the shared string A, and matches a search term against the
' loaded search rows. LoadSearchFile must run before Find, because Find reads SearchFileQty and
' SearchRef to fill frmSearch.ListBox1 and SearchTab. The routines share module-level state,
' including A, c and the row counts. Errors in the loaders, the search and the substitution set
' ActiveSub and then go to ErrorCatch.
Option Strict Off
Option Explicit On

Module Module1

    ''' <summary>
    ''' Number of rows LoadGapFile read. It is set only after the whole file has been read, so a
    ''' failed load leaves it unchanged.
    ''' </summary>
    Public GapFileQty
    ''' <summary>
    ''' Number of rows LoadSearchFile read. Find loops from 1 to this value.
    ''' </summary>
    Public SearchFileQty
    ''' <summary>
    ''' Fields copied from each line: 6 for the search file and 4 for the gap file. Extra fields on
    ''' a line are ignored.
    ''' </summary>
    Public ColCount



    Public Any_x

    ''' <summary>
    ''' Next free SearchTab slot during Find. When Find finishes, it is one more than the number of
    ''' matches.
    ''' </summary>
    Public sc

    Public B As Integer

    ''' <summary>
    ''' Current raw line and its comma-split fields. The split ignores quotes, so a quoted field
    ''' that contains a comma shifts all later columns.
    ''' </summary>
    Public something As String
    Public something2() As String

    ''' <summary>
    ''' Term that Find looks for. Case is ignored because both sides are upper-cased before
    ''' comparing.
    ''' </summary>
    Public SearchString As String

    ''' <summary>
    ''' Row counter shared by both loaders. It starts at 1 so the row numbers match the 1-based
    ''' indices that Find uses.
    ''' </summary>
    Public c



    ''' <summary>
    ''' Mirrors each letter within its case and each digit within 0-9, in place in A, so A becomes
    ''' Z, b becomes y and 3 becomes 6; other characters are left alone. The mapping is its own
    ''' inverse: "Ab3" becomes "Zy6", and applying it again gives "Ab3".
    ''' </summary>
    Sub UnScrambleUserName()
        Try

            For S As Integer = 1 To Len(A)
                Select Case Mid(A, S, 1)
                    Case "A"
                        Mid(A, S, 1) = "Z"
                    Case "B"
                        Mid(A, S, 1) = "Y"
                    Case "C"
                        Mid(A, S, 1) = "X"
                    Case "D"
                        Mid(A, S, 1) = "W"
                    Case "E"
                        Mid(A, S, 1) = "V"
                    Case "F"
                        Mid(A, S, 1) = "U"
                    Case "G"
                        Mid(A, S, 1) = "T"
                    Case "H"
                        Mid(A, S, 1) = "S"
                    Case "I"
                        Mid(A, S, 1) = "R"
                    Case "J"
                        Mid(A, S, 1) = "Q"
                    Case "K"
                        Mid(A, S, 1) = "P"
                    Case "L"
                        Mid(A, S, 1) = "O"
                    Case "M"
                        Mid(A, S, 1) = "N"
                    Case "N"
                        Mid(A, S, 1) = "M"
                    Case "O"
                        Mid(A, S, 1) = "L"
                    Case "P"
                        Mid(A, S, 1) = "K"
                    Case "Q"
                        Mid(A, S, 1) = "J"
                    Case "R"
                        Mid(A, S, 1) = "I"
                    Case "S"
                        Mid(A, S, 1) = "H"
                    Case "T"
                        Mid(A, S, 1) = "G"
                    Case "U"
                        Mid(A, S, 1) = "F"
                    Case "V"
                        Mid(A, S, 1) = "E"
                    Case "W"
                        Mid(A, S, 1) = "D"
                    Case "X"
                        Mid(A, S, 1) = "C"
                    Case "Y"
                        Mid(A, S, 1) = "B"
                    Case "Z"
                        Mid(A, S, 1) = "A"
                    Case "a"
                        Mid(A, S, 1) = "z"
                    Case "b"
                        Mid(A, S, 1) = "y"
                    Case "c"
                        Mid(A, S, 1) = "x"
                    Case "d"
                        Mid(A, S, 1) = "w"
                    Case "e"
                        Mid(A, S, 1) = "v"
                    Case "f"
                        Mid(A, S, 1) = "u"
                    Case "g"
                        Mid(A, S, 1) = "t"
                    Case "h"
                        Mid(A, S, 1) = "s"
                    Case "i"
                        Mid(A, S, 1) = "r"
                    Case "j"
                        Mid(A, S, 1) = "q"
                    Case "k"
                        Mid(A, S, 1) = "p"
                    Case "l"
                        Mid(A, S, 1) = "o"
                    Case "m"
                        Mid(A, S, 1) = "n"
                    Case "n"
                        Mid(A, S, 1) = "m"
                    Case "o"
                        Mid(A, S, 1) = "l"
                    Case "p"
                        Mid(A, S, 1) = "k"
                    Case "q"
                        Mid(A, S, 1) = "j"
                    Case "r"
                        Mid(A, S, 1) = "i"
                    Case "s"
                        Mid(A, S, 1) = "h"
                    Case "t"
                        Mid(A, S, 1) = "g"
                    Case "u"
                        Mid(A, S, 1) = "f"
                    Case "v"
                        Mid(A, S, 1) = "e"
                    Case "w"
                        Mid(A, S, 1) = "d"
                    Case "x"
                        Mid(A, S, 1) = "c"
                    Case "y"
                        Mid(A, S, 1) = "b"
                    Case "z"
                        Mid(A, S, 1) = "a"
                    Case "0"
                        Mid(A, S, 1) = "9"
                    Case "1"
                        Mid(A, S, 1) = "8"
                    Case "2"
                        Mid(A, S, 1) = "7"
                    Case "3"
                        Mid(A, S, 1) = "6"
                    Case "4"
                        Mid(A, S, 1) = "5"
                    Case "5"
                        Mid(A, S, 1) = "4"
                    Case "6"
                        Mid(A, S, 1) = "3"
                    Case "7"
                        Mid(A, S, 1) = "2"
                    Case "8"
                        Mid(A, S, 1) = "1"
                    Case "9"
                        Mid(A, S, 1) = "0"
                End Select
            Next

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Reads each line of SearchFile.csv into SearchRef row c, columns 1 to 6. A line with fewer
    ''' than six fields raises an index error that ends the load; rows already read stay in
    ''' SearchRef, but SearchFileQty is not updated.
    ''' </summary>
    Sub LoadSearchFile()
        Dim colIndex
        Try


            Any_x = 1
            c = 1

            Using SR As New IO.StreamReader("DataBase/Gensets/SearchFile.csv")

                ' Peek returns -1 at end of file. A blank line splits into a single field, so it
                ' also ends the load with an index error.
                Do While SR.Peek > -1
                    something = SR.ReadLine()

                    something2 = something.Split(",")
                    ColCount = 6
                    For colIndex = 0 To ColCount - 1
                        A = something2(colIndex)
                        SearchRef(c, colIndex + 1) = something2(colIndex)
                    Next

                    c = c + 1
                Loop
            End Using
            ' c was incremented after the last row, so c - 1 is the row count: for three lines, c
            ' ends at 4 and the count is 3.
            SearchFileQty = c - 1

            ' Leaves A holding the sixth field of row 12, replacing whatever the loop last put in
            ' A.
            A = SearchRef(12, 6)

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same reading scheme as LoadSearchFile, but for GapFile.csv, storing four fields per
    ''' line in Gap.
    ''' </summary>
    Sub LoadGapFile()
        Dim colIndex
        Try


            Any_x = 1
            c = 1

            Using SR As New IO.StreamReader("DataBase/Gensets/GapFile.csv")

                Do While SR.Peek > -1
                    something = SR.ReadLine()

                    something2 = something.Split(",")
                    ColCount = 4
                    For colIndex = 0 To ColCount - 1
                        A = something2(colIndex)
                        Gap(c, colIndex + 1) = something2(colIndex)
                    Next

                    c = c + 1
                Loop
            End Using
            GapFileQty = c - 1

            A = Gap(3, 2)

        Catch
            ' Records this routine's own name instead of ActiveTab.
            ActiveSub = "LoadGapFile"
            ErrorCatch()
        End Try
    End Sub

    Sub LoadBadRegs_Prev()
        Try
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Lists column 2 of each search row in which any of columns 2 to 5 contains the term, and
    ''' stores that row's column 1 in SearchTab. The list is 0-based and SearchTab starts at 1, so
    ''' list item i pairs with SearchTab(i + 1); the first match goes to item 0 and SearchTab(1).
    ''' </summary>
    Sub Find()
        Try
            frmSearch.ListBox1.Items.Clear()
            sc = 1
            For x As Integer = 1 To SearchFileQty
                ' The characters ?, * and # in the term keep their Like meaning, so they act as
                ' wildcards rather than as literal text.
                A = UCase(SearchString)
                ' A term with an unclosed [, which is not a valid Like pattern, is searched with
                ' its [ characters taken literally.
                If InStrRev(A, "[") > InStrRev(A, "]") Then A = Replace(A, "[", "[[]")
                ' Or does not short-circuit, so all four columns are tested. A row that matches in
                ' several columns is still added only once.
                If UCase(SearchRef(x, 2)) Like "*" & A & "*" Or
                    UCase(SearchRef(x, 3)) Like "*" & A & "*" Or
                    UCase(SearchRef(x, 4)) Like "*" & A & "*" Or
                    UCase(SearchRef(x, 5)) Like "*" & A & "*" = True Then
                    frmSearch.ListBox1.Items.Add(SearchRef(x, 2))
                    SearchTab(sc) = SearchRef(x, 1)
                    sc = sc + 1
                End If

            Next

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
End Module
