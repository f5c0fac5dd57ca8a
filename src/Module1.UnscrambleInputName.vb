Partial Module Module1

    ''' <summary>
    ''' Decodes the module-level Namee in place: each letter becomes its mirror (A↔Z, a↔z) and "5"
    ''' becomes a space. For example "Zyx5wv" becomes "Abc de". Characters not listed stay as they
    ''' are, and the length never changes.
    ''' </summary>
    Public Sub UnScramble_InputNamee()
        ' Each Mid assignment writes into Namee at once, so if anything throws partway, positions
        ' already visited keep their decoded characters and later ones stay encoded; nothing
        ' restores the starting text.
        Try
            Dim I As Integer
            ' Mid positions start at 1. An empty or Nothing Namee gives a length of 0, so the loop
            ' does not run.
            For I = 1 To Len(Namee)
                ' The ElseIf chain changes each position at most once. With separate Ifs, a letter
                ' could be mapped and then mapped back, for example A to Z and then Z to A.
                If Mid(Namee, I, 1) = "A" Then
                    Mid(Namee, I, 1) = "Z"
                ElseIf Mid(Namee, I, 1) = "B" Then
                    Mid(Namee, I, 1) = "Y"
                ElseIf Mid(Namee, I, 1) = "C" Then
                    ' Each letter maps to the one at 27 minus its alphabet position: C is 3rd, so
                    ' it becomes X, the 24th, since 3 + 24 = 27.
                    Mid(Namee, I, 1) = "X"
                ElseIf Mid(Namee, I, 1) = "D" Then
                    Mid(Namee, I, 1) = "W"
                ElseIf Mid(Namee, I, 1) = "E" Then
                    Mid(Namee, I, 1) = "V"
                ElseIf Mid(Namee, I, 1) = "F" Then
                    Mid(Namee, I, 1) = "U"
                ElseIf Mid(Namee, I, 1) = "G" Then
                    Mid(Namee, I, 1) = "T"
                ElseIf Mid(Namee, I, 1) = "H" Then
                    Mid(Namee, I, 1) = "S"
                ElseIf Mid(Namee, I, 1) = "I" Then
                    Mid(Namee, I, 1) = "R"
                ElseIf Mid(Namee, I, 1) = "J" Then
                    Mid(Namee, I, 1) = "Q"
                ElseIf Mid(Namee, I, 1) = "K" Then
                    Mid(Namee, I, 1) = "P"
                ElseIf Mid(Namee, I, 1) = "L" Then
                    Mid(Namee, I, 1) = "O"
                ElseIf Mid(Namee, I, 1) = "M" Then
                    ' M and N are the middle pair, 13th and 14th, so they swap with each other.
                    Mid(Namee, I, 1) = "N"
                ElseIf Mid(Namee, I, 1) = "N" Then
                    Mid(Namee, I, 1) = "M"
                ElseIf Mid(Namee, I, 1) = "O" Then
                    Mid(Namee, I, 1) = "L"
                ElseIf Mid(Namee, I, 1) = "P" Then
                    Mid(Namee, I, 1) = "K"
                ElseIf Mid(Namee, I, 1) = "Q" Then
                    Mid(Namee, I, 1) = "J"
                ElseIf Mid(Namee, I, 1) = "R" Then
                    Mid(Namee, I, 1) = "I"
                ElseIf Mid(Namee, I, 1) = "S" Then
                    Mid(Namee, I, 1) = "H"
                ElseIf Mid(Namee, I, 1) = "T" Then
                    Mid(Namee, I, 1) = "G"
                ElseIf Mid(Namee, I, 1) = "U" Then
                    Mid(Namee, I, 1) = "F"
                ElseIf Mid(Namee, I, 1) = "V" Then
                    Mid(Namee, I, 1) = "E"
                ElseIf Mid(Namee, I, 1) = "W" Then
                    Mid(Namee, I, 1) = "D"
                ElseIf Mid(Namee, I, 1) = "X" Then
                    Mid(Namee, I, 1) = "C"
                ElseIf Mid(Namee, I, 1) = "Y" Then
                    Mid(Namee, I, 1) = "B"
                ElseIf Mid(Namee, I, 1) = "Z" Then
                    ' Because every letter pair maps both ways, a second call turns the letters
                    ' back, for example Zyx to Abc and then to Zyx again.
                    Mid(Namee, I, 1) = "A"
                ElseIf Mid(Namee, I, 1) = "5" Then
                    ' No branch maps a space back to 5, so a second call leaves these spaces as
                    ' spaces; this is the one change a repeat call does not reverse.
                    Mid(Namee, I, 1) = " "
                ElseIf Mid(Namee, I, 1) = "a" Then
                    ' Lowercase letters follow the same 27-minus-position rule as the capitals: y,
                    ' the 25th, becomes b, the 2nd.
                    Mid(Namee, I, 1) = "z"
                ElseIf Mid(Namee, I, 1) = "b" Then
                    Mid(Namee, I, 1) = "y"
                ElseIf Mid(Namee, I, 1) = "c" Then
                    Mid(Namee, I, 1) = "x"
                ElseIf Mid(Namee, I, 1) = "d" Then
                    Mid(Namee, I, 1) = "w"
                ElseIf Mid(Namee, I, 1) = "e" Then
                    Mid(Namee, I, 1) = "v"
                ElseIf Mid(Namee, I, 1) = "f" Then
                    Mid(Namee, I, 1) = "u"
                ElseIf Mid(Namee, I, 1) = "g" Then
                    Mid(Namee, I, 1) = "t"
                ElseIf Mid(Namee, I, 1) = "h" Then
                    Mid(Namee, I, 1) = "s"
                ElseIf Mid(Namee, I, 1) = "i" Then
                    Mid(Namee, I, 1) = "r"
                ElseIf Mid(Namee, I, 1) = "j" Then
                    Mid(Namee, I, 1) = "q"
                ElseIf Mid(Namee, I, 1) = "k" Then
                    Mid(Namee, I, 1) = "p"
                ElseIf Mid(Namee, I, 1) = "l" Then
                    Mid(Namee, I, 1) = "o"
                ElseIf Mid(Namee, I, 1) = "m" Then
                    Mid(Namee, I, 1) = "n"
                ElseIf Mid(Namee, I, 1) = "n" Then
                    Mid(Namee, I, 1) = "m"
                ElseIf Mid(Namee, I, 1) = "o" Then
                    Mid(Namee, I, 1) = "l"
                ElseIf Mid(Namee, I, 1) = "p" Then
                    Mid(Namee, I, 1) = "k"
                ElseIf Mid(Namee, I, 1) = "q" Then
                    Mid(Namee, I, 1) = "j"
                ElseIf Mid(Namee, I, 1) = "r" Then
                    Mid(Namee, I, 1) = "i"
                ElseIf Mid(Namee, I, 1) = "s" Then
                    Mid(Namee, I, 1) = "h"
                ElseIf Mid(Namee, I, 1) = "t" Then
                    Mid(Namee, I, 1) = "g"
                ElseIf Mid(Namee, I, 1) = "u" Then
                    Mid(Namee, I, 1) = "f"
                ElseIf Mid(Namee, I, 1) = "v" Then
                    Mid(Namee, I, 1) = "e"
                ElseIf Mid(Namee, I, 1) = "w" Then
                    Mid(Namee, I, 1) = "d"
                ElseIf Mid(Namee, I, 1) = "x" Then
                    Mid(Namee, I, 1) = "c"
                ElseIf Mid(Namee, I, 1) = "y" Then
                    Mid(Namee, I, 1) = "b"
                ElseIf Mid(Namee, I, 1) = "z" Then
                    ' The chain holds 53 tests, 26 capitals, the 5 and 26 lowercase letters, so a
                    ' z is compared 53 times before it matches, and any character none of them
                    ' lists, such as punctuation or a digit other than 5, is also compared 53
                    ' times and then left as it is.
                    Mid(Namee, I, 1) = "a"
                End If
            Next
        Catch
            ' ActiveSub is given the current tab's name before the shared handler runs.
            ActiveSub = ActiveTab
            ' Nothing in this Catch rethrows, so the caller carries on after the call with Namee
            ' possibly decoded only up to the position where the failure happened.
            ErrorCatch()
        End Try
    End Sub
End Module
