Partial Module Module1

    ''' <summary>
    ''' Builds the 19-character KeyCode (dddd-dddd-dddd-dddd) from the registration details the
    ''' program holds (Namee, Company and the user the trial is kept for, UserName), in the pattern
    ''' of MakeKeyCodePipedataPlus: each letter counts through the alphabet in a cycle of nine
    ''' (A=9, B=1 … I=8, J=9 …), a space gives 8, and any other character leaves that seed digit
    ''' unchanged. The details are repeated to fill the sixteen digits. Check compares it with
    ''' InputKeyCode.
    ''' </summary>
    Public Sub MakeKeyCode()
        Try
            Dim Seed As String = "5647837829154637"
            Dim Source As String = UCase(Namee & Company & UserName)
            For I As Integer = 1 To 16
                Dim Ch As String = If(Source = "", "", Mid(Source, ((I - 1) Mod Len(Source)) + 1, 1))
                If Ch >= "A" And Ch <= "Z" Then Mid(Seed, I, 1) = CStr(((Asc(Ch) - Asc("A") + 8) Mod 9) + 1)
                If Ch = " " Then Mid(Seed, I, 1) = "8"
            Next
            KeyCode = Mid(Seed, 1, 4) & "-" & Mid(Seed, 5, 4) & "-" & Mid(Seed, 9, 4) & "-" & Mid(Seed, 13, 4)
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
