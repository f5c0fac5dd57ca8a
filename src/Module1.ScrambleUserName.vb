' Rewrites the shared UserName by mirroring each ASCII letter and digit within its own range, and
' leaves the result in the shared variable A without changing UserName itself. Each character is
' paired with its opposite (A with Z, b with y, 3 with 6), so running the routine again on its
' output gives back the original text. Other characters, including Swedish letters, spaces and
' punctuation, pass through unchanged, and the length never changes. An exception is handed to
' ErrorCatch after ActiveSub is given the value of ActiveTab.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

Partial Module Module1



    ''' <summary>
    ''' Takes no arguments and returns nothing, so callers must set UserName first and read A
    ''' afterwards. Example: "Ab9" becomes "Zy0", and "Zy0" becomes "Ab9" again.
    ''' </summary>
    Sub ScrambleUserName()
        Try
            ' A is overwritten on every call, so its earlier content is lost. An empty UserName
            ' leaves A empty and the loop does not run.
            A = UserName ' den återskapade texten läggs i A.
            ' Each position is read once, from left to right. The Mid statement replaces one
            ' character in place, so Len(A) stays fixed and positions already done are never
            ' revisited. Because only one branch runs per position, a pair such as M and N does
            ' not swap back.
            For x = 1 To Len(A)                                                             'Går igenom UserName tecken för tecken.
                ' Uppercase letters: the letter at alphabet position k becomes the one at 27 − k,
                ' so C (3) becomes X (24). Under the default binary Option Compare, lowercase
                ' characters do not match here and fall through to the branches below.
                If Mid(A, x, 1) = "A" Then                                                  'Byter bokstaven på position x med den som den syftar på.
                    Mid(A, x, 1) = "Z"
                ElseIf Mid(A, x, 1) = "B" Then
                    Mid(A, x, 1) = "Y"
                ElseIf Mid(A, x, 1) = "C" Then
                    Mid(A, x, 1) = "X"
                ElseIf Mid(A, x, 1) = "D" Then
                    Mid(A, x, 1) = "W"
                ElseIf Mid(A, x, 1) = "E" Then
                    Mid(A, x, 1) = "V"
                ElseIf Mid(A, x, 1) = "F" Then
                    Mid(A, x, 1) = "U"
                ElseIf Mid(A, x, 1) = "G" Then
                    Mid(A, x, 1) = "T"
                ElseIf Mid(A, x, 1) = "H" Then
                    Mid(A, x, 1) = "S"
                ElseIf Mid(A, x, 1) = "I" Then
                    Mid(A, x, 1) = "R"
                ElseIf Mid(A, x, 1) = "J" Then
                    Mid(A, x, 1) = "Q"
                ElseIf Mid(A, x, 1) = "K" Then
                    Mid(A, x, 1) = "P"
                ElseIf Mid(A, x, 1) = "L" Then
                    Mid(A, x, 1) = "O"
                ElseIf Mid(A, x, 1) = "M" Then
                    Mid(A, x, 1) = "N"
                ElseIf Mid(A, x, 1) = "N" Then
                    Mid(A, x, 1) = "M"
                ElseIf Mid(A, x, 1) = "O" Then
                    Mid(A, x, 1) = "L"
                ElseIf Mid(A, x, 1) = "P" Then
                    Mid(A, x, 1) = "K"
                ElseIf Mid(A, x, 1) = "Q" Then
                    Mid(A, x, 1) = "J"
                ElseIf Mid(A, x, 1) = "R" Then
                    Mid(A, x, 1) = "I"
                ElseIf Mid(A, x, 1) = "S" Then
                    Mid(A, x, 1) = "H"
                ElseIf Mid(A, x, 1) = "T" Then
                    Mid(A, x, 1) = "G"
                ElseIf Mid(A, x, 1) = "U" Then
                    Mid(A, x, 1) = "F"
                ElseIf Mid(A, x, 1) = "V" Then
                    Mid(A, x, 1) = "E"
                ElseIf Mid(A, x, 1) = "W" Then
                    Mid(A, x, 1) = "D"
                ElseIf Mid(A, x, 1) = "X" Then
                    Mid(A, x, 1) = "C"
                ElseIf Mid(A, x, 1) = "Y" Then
                    Mid(A, x, 1) = "B"
                ElseIf Mid(A, x, 1) = "Z" Then
                    Mid(A, x, 1) = "A"

                ElseIf Mid(A, x, 1) = "a" Then                                              'Byter bokstaven på position x med den som den syftar på.
                    ' Lowercase letters follow the same rule and keep their case, so a becomes z
                    ' and m becomes n.
                    Mid(A, x, 1) = "z"
                ElseIf Mid(A, x, 1) = "b" Then
                    Mid(A, x, 1) = "y"
                ElseIf Mid(A, x, 1) = "c" Then
                    Mid(A, x, 1) = "x"
                ElseIf Mid(A, x, 1) = "d" Then
                    Mid(A, x, 1) = "w"
                ElseIf Mid(A, x, 1) = "e" Then
                    Mid(A, x, 1) = "v"
                ElseIf Mid(A, x, 1) = "f" Then
                    Mid(A, x, 1) = "u"
                ElseIf Mid(A, x, 1) = "g" Then
                    Mid(A, x, 1) = "t"
                ElseIf Mid(A, x, 1) = "h" Then
                    Mid(A, x, 1) = "s"
                ElseIf Mid(A, x, 1) = "i" Then
                    Mid(A, x, 1) = "r"
                ElseIf Mid(A, x, 1) = "j" Then
                    Mid(A, x, 1) = "q"
                ElseIf Mid(A, x, 1) = "k" Then
                    Mid(A, x, 1) = "p"
                ElseIf Mid(A, x, 1) = "l" Then
                    Mid(A, x, 1) = "o"
                ElseIf Mid(A, x, 1) = "m" Then
                    Mid(A, x, 1) = "n"
                ElseIf Mid(A, x, 1) = "n" Then
                    Mid(A, x, 1) = "m"
                ElseIf Mid(A, x, 1) = "o" Then
                    Mid(A, x, 1) = "l"
                ElseIf Mid(A, x, 1) = "p" Then
                    Mid(A, x, 1) = "k"
                ElseIf Mid(A, x, 1) = "q" Then
                    Mid(A, x, 1) = "j"
                ElseIf Mid(A, x, 1) = "r" Then
                    Mid(A, x, 1) = "i"
                ElseIf Mid(A, x, 1) = "s" Then
                    Mid(A, x, 1) = "h"
                ElseIf Mid(A, x, 1) = "t" Then
                    Mid(A, x, 1) = "g"
                ElseIf Mid(A, x, 1) = "u" Then
                    Mid(A, x, 1) = "f"
                ElseIf Mid(A, x, 1) = "v" Then
                    Mid(A, x, 1) = "e"
                ElseIf Mid(A, x, 1) = "w" Then
                    Mid(A, x, 1) = "d"
                ElseIf Mid(A, x, 1) = "x" Then
                    Mid(A, x, 1) = "c"
                ElseIf Mid(A, x, 1) = "y" Then
                    Mid(A, x, 1) = "b"
                ElseIf Mid(A, x, 1) = "z" Then
                    Mid(A, x, 1) = "a"

                ElseIf Mid(A, x, 1) = "0" Then                                              'Byter bokstaven på position x med den som den syftar på.
                    ' Digits mirror within 0–9, so digit d becomes 9 − d: 1 becomes 8 and 4
                    ' becomes 5.
                    Mid(A, x, 1) = "9"
                ElseIf Mid(A, x, 1) = "1" Then
                    Mid(A, x, 1) = "8"
                ElseIf Mid(A, x, 1) = "2" Then
                    Mid(A, x, 1) = "7"
                ElseIf Mid(A, x, 1) = "3" Then
                    Mid(A, x, 1) = "6"
                ElseIf Mid(A, x, 1) = "4" Then
                    Mid(A, x, 1) = "5"
                ElseIf Mid(A, x, 1) = "5" Then
                    Mid(A, x, 1) = "4"
                ElseIf Mid(A, x, 1) = "6" Then
                    Mid(A, x, 1) = "3"
                ElseIf Mid(A, x, 1) = "7" Then
                    Mid(A, x, 1) = "2"
                ElseIf Mid(A, x, 1) = "8" Then
                    Mid(A, x, 1) = "1"
                ElseIf Mid(A, x, 1) = "9" Then
                    ' There is no Else branch, so any other character, such as å, ö, a space or an
                    ' underscore, keeps both its place and its value.
                    Mid(A, x, 1) = "0"
                End If
            Next x
        Catch ex As Exception
            ' ActiveSub is set from ActiveTab before ErrorCatch runs. A may then hold a partly
            ' mirrored name.
            ActiveSub = ActiveTab
            ' The exception is not rethrown, so the caller gets no signal beyond whatever
            ' ErrorCatch does.
            ErrorCatch()
        End Try
    End Sub 'Gör om till kryptad text


End Module
