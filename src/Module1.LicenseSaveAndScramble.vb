' Stores license details under the current user's registry and applies simple character
' substitutions to the key code and company text held in module-level variables. SaveNormalLicense
' and SaveUnRegisteredLicense write registry values, AdjudicateNormalLicense turns a pass flag
' into the startup result, and the two Scramble_ routines rewrite InputKeyCode and Company in
' place. Every routine catches any exception, records a name in ActiveSub and hands off to
' ErrorCatch, so callers never see the exception. Callers must check shared globals such as
' StartUpCheckGood rather than rely on a failure.
Partial Module Module1

    Public Sub SaveNormalLicense()
        Try
            ' ScrambledString is shared with Scramble, so it is filled before the call. The value
            ' written is whatever ScrambledString holds after Scramble returns.
            ScrambledString = InputKeyCode
            Scramble()

            ' Registry.SetValue creates the Credentials key if it is absent and stores the String
            ' as a string value.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Credentials", "LicenseKey", ScrambledString)
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub SaveUnRegisteredLicense()
        Try
            ' The registry gets fixed, already-substituted Name and Company strings, while the
            ' in-memory globals below get plain "Unregistered". If any write throws, the later
            ' writes and all three assignments are skipped.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Credentials", "Name", "Vezofzgrlm5nlwv")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Credentials", "Company", "Girzo7kvirlw")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Credentials", "KeyCode", "Unregistered")
            KeyCode = "Unregistered"
            Namee = "Unregistered"
            Company = "Unregistered"
        Catch
            ' This routine records its own name, where the others record ActiveTab.
            ActiveSub = "SaveUnRegisteredLicense"
            ErrorCatch()
        End Try
    End Sub
    Public Sub AdjudicateNormalLicense()
        Try
            ' Only an exact "Yes" sets the flag. Any other value leaves StartUpCheckGood as it
            ' was, because nothing here sets it to False.
            If KeyCodePass = "Yes" Then StartUpCheckGood = True
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub Scramble_InputKeyCode()
        Try
            ' Len is an Integer position counter that shadows the Len function inside this
            ' routine.
            Dim Len As Integer
            ' Only positions 1 to 9 are examined. Mid returns an empty string past the end, so
            ' shorter codes just stop matching, and characters after the ninth are left unchanged.
            For Len = 1 To 9
                ' Each digit d becomes 9 minus d, so the digit mapping undoes itself, while "-"
                ' becomes "p" one way. The ElseIf chain changes each position at most once per
                ' pass. For example, "12-34" becomes "87p65".
                If Mid(InputKeyCode, Len, 1) = "0" Then
                    Mid(InputKeyCode, Len, 1) = "9"
                ElseIf Mid(InputKeyCode, Len, 1) = "1" Then
                    Mid(InputKeyCode, Len, 1) = "8"
                ElseIf Mid(InputKeyCode, Len, 1) = "2" Then
                    Mid(InputKeyCode, Len, 1) = "7"
                ElseIf Mid(InputKeyCode, Len, 1) = "3" Then
                    Mid(InputKeyCode, Len, 1) = "6"
                ElseIf Mid(InputKeyCode, Len, 1) = "4" Then
                    Mid(InputKeyCode, Len, 1) = "5"
                ElseIf Mid(InputKeyCode, Len, 1) = "5" Then
                    Mid(InputKeyCode, Len, 1) = "4"
                ElseIf Mid(InputKeyCode, Len, 1) = "6" Then
                    Mid(InputKeyCode, Len, 1) = "3"
                ElseIf Mid(InputKeyCode, Len, 1) = "7" Then
                    Mid(InputKeyCode, Len, 1) = "2"
                ElseIf Mid(InputKeyCode, Len, 1) = "8" Then
                    Mid(InputKeyCode, Len, 1) = "1"
                ElseIf Mid(InputKeyCode, Len, 1) = "9" Then
                    Mid(InputKeyCode, Len, 1) = "0"
                ElseIf Mid(InputKeyCode, Len, 1) = "-" Then
                    Mid(InputKeyCode, Len, 1) = "p"
                End If
            Next
            ' The wrapper is added after the substitution, so "87p65" is stored as "M87p65qV".
            ' Calling this twice shifts the digits right by one and adds a second wrapper.
            InputKeyCode = "M" & InputKeyCode & "qV"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    Public Sub Scramble_Company()
        Try
            ' Len of Nothing is 0, so an unset Company skips the loop. The Mid statement never
            ' changes the length, so the bound stays valid.
            For Pos As Integer = 1 To Len(Company)
                ' Each letter is mirrored within its own case (A↔Z, B↔Y, a↔z) and a space becomes
                ' "7". The ElseIf chain is needed: with separate Ifs, "A" would become "Z" and
                ' then be turned straight back to "A". For example, "Ab C" becomes "Zy7X".
                If Mid(Company, Pos, 1) = "A" Then
                    Mid(Company, Pos, 1) = "Z"
                ElseIf Mid(Company, Pos, 1) = "B" Then
                    Mid(Company, Pos, 1) = "Y"
                ElseIf Mid(Company, Pos, 1) = "C" Then
                    Mid(Company, Pos, 1) = "X"
                ElseIf Mid(Company, Pos, 1) = "D" Then
                    Mid(Company, Pos, 1) = "W"
                ElseIf Mid(Company, Pos, 1) = "E" Then
                    Mid(Company, Pos, 1) = "V"
                ElseIf Mid(Company, Pos, 1) = "F" Then
                    Mid(Company, Pos, 1) = "U"
                ElseIf Mid(Company, Pos, 1) = "G" Then
                    Mid(Company, Pos, 1) = "T"
                ElseIf Mid(Company, Pos, 1) = "H" Then
                    Mid(Company, Pos, 1) = "S"
                ElseIf Mid(Company, Pos, 1) = "I" Then
                    Mid(Company, Pos, 1) = "R"
                ElseIf Mid(Company, Pos, 1) = "J" Then
                    Mid(Company, Pos, 1) = "Q"
                ElseIf Mid(Company, Pos, 1) = "K" Then
                    Mid(Company, Pos, 1) = "P"
                ElseIf Mid(Company, Pos, 1) = "L" Then
                    Mid(Company, Pos, 1) = "O"
                ElseIf Mid(Company, Pos, 1) = "M" Then
                    Mid(Company, Pos, 1) = "N"
                ElseIf Mid(Company, Pos, 1) = "N" Then
                    Mid(Company, Pos, 1) = "M"
                ElseIf Mid(Company, Pos, 1) = "O" Then
                    Mid(Company, Pos, 1) = "L"
                ElseIf Mid(Company, Pos, 1) = "P" Then
                    Mid(Company, Pos, 1) = "K"
                ElseIf Mid(Company, Pos, 1) = "Q" Then
                    Mid(Company, Pos, 1) = "J"
                ElseIf Mid(Company, Pos, 1) = "R" Then
                    Mid(Company, Pos, 1) = "I"
                ElseIf Mid(Company, Pos, 1) = "S" Then
                    Mid(Company, Pos, 1) = "H"
                ElseIf Mid(Company, Pos, 1) = "T" Then
                    Mid(Company, Pos, 1) = "G"
                ElseIf Mid(Company, Pos, 1) = "U" Then
                    Mid(Company, Pos, 1) = "F"
                ElseIf Mid(Company, Pos, 1) = "V" Then
                    Mid(Company, Pos, 1) = "E"
                ElseIf Mid(Company, Pos, 1) = "W" Then
                    Mid(Company, Pos, 1) = "D"
                ElseIf Mid(Company, Pos, 1) = "X" Then
                    Mid(Company, Pos, 1) = "C"
                ElseIf Mid(Company, Pos, 1) = "Y" Then
                    Mid(Company, Pos, 1) = "B"
                ElseIf Mid(Company, Pos, 1) = "Z" Then
                    Mid(Company, Pos, 1) = "A"
                ElseIf Mid(Company, Pos, 1) = " " Then
                    Mid(Company, Pos, 1) = "7"
                ElseIf Mid(Company, Pos, 1) = "a" Then
                    Mid(Company, Pos, 1) = "z"
                ElseIf Mid(Company, Pos, 1) = "b" Then
                    Mid(Company, Pos, 1) = "y"
                ElseIf Mid(Company, Pos, 1) = "c" Then
                    Mid(Company, Pos, 1) = "x"
                ElseIf Mid(Company, Pos, 1) = "d" Then
                    Mid(Company, Pos, 1) = "w"
                ElseIf Mid(Company, Pos, 1) = "e" Then
                    Mid(Company, Pos, 1) = "v"
                ElseIf Mid(Company, Pos, 1) = "f" Then
                    Mid(Company, Pos, 1) = "u"
                ElseIf Mid(Company, Pos, 1) = "g" Then
                    Mid(Company, Pos, 1) = "t"
                ElseIf Mid(Company, Pos, 1) = "h" Then
                    Mid(Company, Pos, 1) = "s"
                ElseIf Mid(Company, Pos, 1) = "i" Then
                    Mid(Company, Pos, 1) = "r"
                ElseIf Mid(Company, Pos, 1) = "j" Then
                    Mid(Company, Pos, 1) = "q"
                ElseIf Mid(Company, Pos, 1) = "k" Then
                    Mid(Company, Pos, 1) = "p"
                ElseIf Mid(Company, Pos, 1) = "l" Then
                    Mid(Company, Pos, 1) = "o"
                ElseIf Mid(Company, Pos, 1) = "m" Then
                    Mid(Company, Pos, 1) = "n"
                ElseIf Mid(Company, Pos, 1) = "n" Then
                    Mid(Company, Pos, 1) = "m"
                ElseIf Mid(Company, Pos, 1) = "o" Then
                    Mid(Company, Pos, 1) = "l"
                ElseIf Mid(Company, Pos, 1) = "p" Then
                    Mid(Company, Pos, 1) = "k"
                ElseIf Mid(Company, Pos, 1) = "q" Then
                    Mid(Company, Pos, 1) = "j"
                ElseIf Mid(Company, Pos, 1) = "r" Then
                    Mid(Company, Pos, 1) = "i"
                ElseIf Mid(Company, Pos, 1) = "s" Then
                    Mid(Company, Pos, 1) = "h"
                ElseIf Mid(Company, Pos, 1) = "t" Then
                    Mid(Company, Pos, 1) = "g"
                ElseIf Mid(Company, Pos, 1) = "u" Then
                    Mid(Company, Pos, 1) = "f"
                ElseIf Mid(Company, Pos, 1) = "v" Then
                    Mid(Company, Pos, 1) = "e"
                ElseIf Mid(Company, Pos, 1) = "w" Then
                    Mid(Company, Pos, 1) = "d"
                ElseIf Mid(Company, Pos, 1) = "x" Then
                    Mid(Company, Pos, 1) = "c"
                ElseIf Mid(Company, Pos, 1) = "y" Then
                    Mid(Company, Pos, 1) = "b"
                ElseIf Mid(Company, Pos, 1) = "z" Then
                    ' Digits, punctuation and non-ASCII letters match no branch and pass through
                    ' unchanged.
                    Mid(Company, Pos, 1) = "a"
                End If

            Next
        Catch
            ' The error is reported under ActiveTab, and Company may be left partly substituted up
            ' to the failing position.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    End Module
