' Rewrites the module-level string Namee in place, one character at a time, by mirroring each
' ASCII letter within its own case (A↔Z, B↔Y, … M↔N) and turning each space into "5". Every other
' character, such as digits, punctuation or accented letters, is left as it is, and the string
' keeps its length. For example, "Bob Ray" becomes "Yly5Izb". Calling it twice restores the
' letters but leaves "5" wherever a space was, because "5" has no mapping back. On error,
' ActiveSub takes ActiveTab's value and ErrorCatch is called instead of the exception leaving the
' Sub.
Partial Module Module1
    Public Sub Scramble_InputNamee()
        Try
            ' Start index for the scan; Mid counts positions from 1, so 1 is the first character.
            Dim Id As Integer = 1
            ' Len returns 0 for an empty string or Nothing, so the loop body never runs and Namee
            ' is left unchanged. The upper bound is read once at loop entry, which is safe because
            ' the Mid statement never changes the length.
            For pos As Integer = Id To Len(Namee)
                ' The ElseIf chain stops at the first match, so each position is rewritten at most
                ' once per pass. A "Z" written at an earlier position is never flipped back,
                ' because the loop only moves forward.
                If Mid(Namee, pos, 1) = "A" Then
                    ' The Mid statement replaces exactly one character at pos in place and keeps
                    ' the rest of Namee unchanged.
                    Mid(Namee, pos, 1) = "Z"
                ElseIf Mid(Namee, pos, 1) = "B" Then
                    Mid(Namee, pos, 1) = "Y"
                ElseIf Mid(Namee, pos, 1) = "C" Then
                    Mid(Namee, pos, 1) = "X"
                ElseIf Mid(Namee, pos, 1) = "D" Then
                    Mid(Namee, pos, 1) = "W"
                ElseIf Mid(Namee, pos, 1) = "E" Then
                    Mid(Namee, pos, 1) = "V"
                ElseIf Mid(Namee, pos, 1) = "F" Then
                    Mid(Namee, pos, 1) = "U"
                ElseIf Mid(Namee, pos, 1) = "G" Then
                    Mid(Namee, pos, 1) = "T"
                ElseIf Mid(Namee, pos, 1) = "H" Then
                    Mid(Namee, pos, 1) = "S"
                ElseIf Mid(Namee, pos, 1) = "I" Then
                    Mid(Namee, pos, 1) = "R"
                ElseIf Mid(Namee, pos, 1) = "J" Then
                    Mid(Namee, pos, 1) = "Q"
                ElseIf Mid(Namee, pos, 1) = "K" Then
                    Mid(Namee, pos, 1) = "P"
                ElseIf Mid(Namee, pos, 1) = "L" Then
                    Mid(Namee, pos, 1) = "O"
                ElseIf Mid(Namee, pos, 1) = "M" Then
                    Mid(Namee, pos, 1) = "N"
                ElseIf Mid(Namee, pos, 1) = "N" Then
                    Mid(Namee, pos, 1) = "M"
                ElseIf Mid(Namee, pos, 1) = "O" Then
                    Mid(Namee, pos, 1) = "L"
                ElseIf Mid(Namee, pos, 1) = "P" Then
                    Mid(Namee, pos, 1) = "K"
                ElseIf Mid(Namee, pos, 1) = "Q" Then
                    Mid(Namee, pos, 1) = "J"
                ElseIf Mid(Namee, pos, 1) = "R" Then
                    Mid(Namee, pos, 1) = "I"
                ElseIf Mid(Namee, pos, 1) = "S" Then
                    Mid(Namee, pos, 1) = "H"
                ElseIf Mid(Namee, pos, 1) = "T" Then
                    Mid(Namee, pos, 1) = "G"
                ElseIf Mid(Namee, pos, 1) = "U" Then
                    Mid(Namee, pos, 1) = "F"
                ElseIf Mid(Namee, pos, 1) = "V" Then
                    Mid(Namee, pos, 1) = "E"
                ElseIf Mid(Namee, pos, 1) = "W" Then
                    Mid(Namee, pos, 1) = "D"
                ElseIf Mid(Namee, pos, 1) = "X" Then
                    Mid(Namee, pos, 1) = "C"
                ElseIf Mid(Namee, pos, 1) = "Y" Then
                    Mid(Namee, pos, 1) = "B"
                ElseIf Mid(Namee, pos, 1) = "Z" Then
                    Mid(Namee, pos, 1) = "A"
                ElseIf Mid(Namee, pos, 1) = " " Then
                    Mid(Namee, pos, 1) = "5"
                ElseIf Mid(Namee, pos, 1) = "a" Then
                    Mid(Namee, pos, 1) = "z"
                ElseIf Mid(Namee, pos, 1) = "b" Then
                    Mid(Namee, pos, 1) = "y"
                ElseIf Mid(Namee, pos, 1) = "c" Then
                    Mid(Namee, pos, 1) = "x"
                ElseIf Mid(Namee, pos, 1) = "d" Then
                    Mid(Namee, pos, 1) = "w"
                ElseIf Mid(Namee, pos, 1) = "e" Then
                    Mid(Namee, pos, 1) = "v"
                ElseIf Mid(Namee, pos, 1) = "f" Then
                    Mid(Namee, pos, 1) = "u"
                ElseIf Mid(Namee, pos, 1) = "g" Then
                    Mid(Namee, pos, 1) = "t"
                ElseIf Mid(Namee, pos, 1) = "h" Then
                    Mid(Namee, pos, 1) = "s"
                ElseIf Mid(Namee, pos, 1) = "i" Then
                    Mid(Namee, pos, 1) = "r"
                ElseIf Mid(Namee, pos, 1) = "j" Then
                    Mid(Namee, pos, 1) = "q"
                ElseIf Mid(Namee, pos, 1) = "k" Then
                    Mid(Namee, pos, 1) = "p"
                ElseIf Mid(Namee, pos, 1) = "l" Then
                    Mid(Namee, pos, 1) = "o"
                ElseIf Mid(Namee, pos, 1) = "m" Then
                    Mid(Namee, pos, 1) = "n"
                ElseIf Mid(Namee, pos, 1) = "n" Then
                    Mid(Namee, pos, 1) = "m"
                ElseIf Mid(Namee, pos, 1) = "o" Then
                    Mid(Namee, pos, 1) = "l"
                ElseIf Mid(Namee, pos, 1) = "p" Then
                    Mid(Namee, pos, 1) = "k"
                ElseIf Mid(Namee, pos, 1) = "q" Then
                    Mid(Namee, pos, 1) = "j"
                ElseIf Mid(Namee, pos, 1) = "r" Then
                    Mid(Namee, pos, 1) = "i"
                ElseIf Mid(Namee, pos, 1) = "s" Then
                    Mid(Namee, pos, 1) = "h"
                ElseIf Mid(Namee, pos, 1) = "t" Then
                    Mid(Namee, pos, 1) = "g"
                ElseIf Mid(Namee, pos, 1) = "u" Then
                    Mid(Namee, pos, 1) = "f"
                ElseIf Mid(Namee, pos, 1) = "v" Then
                    Mid(Namee, pos, 1) = "e"
                ElseIf Mid(Namee, pos, 1) = "w" Then
                    Mid(Namee, pos, 1) = "d"
                ElseIf Mid(Namee, pos, 1) = "x" Then
                    Mid(Namee, pos, 1) = "c"
                ElseIf Mid(Namee, pos, 1) = "y" Then
                    Mid(Namee, pos, 1) = "b"
                ElseIf Mid(Namee, pos, 1) = "z" Then
                    Mid(Namee, pos, 1) = "a"
                End If
            Next
        Catch
            ' ActiveSub is set before ErrorCatch is called, so any read of ActiveSub inside
            ' ErrorCatch sees ActiveTab's value. Characters already rewritten before the failure
            ' stay changed.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
End Module
