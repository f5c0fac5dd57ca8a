' Holds start-up and settings helpers for the main form. One routine derives a key code from the
' user and company names by mapping letters to digits. The others keep the window's bounds and the
' selected tab in values under the current user's registry settings key. LoadSizeAndLocation
' repairs bad or missing bounds by calling SaveSizeAndLocation, so both depend on the same
' module-level bounds variables. Each routine handles its own failure by recording ActiveTab in
' ActiveSub and calling ErrorCatch, so no exception reaches the caller.
Partial Module Module1


    ''' <summary>
    ''' Builds KeyCode as three digits, a hyphen and five digits. The digits come from the first
    ''' three characters of Namee and the first five of Company.
    ''' </summary>
    Public Sub MakeKeyCodePipedataPlus()
        Try
            ' These default digits stay in any position whose character is not a letter or space,
            ' or whose position lies past the end of the name. That is because assigning to Mid
            ' overwrites in place and never changes the string's length.
            ScrambledKeyCodeChkString = "564"
            ScrambledKeyCodeChkString2 = "83782"
            ' Upper-casing lets lower-case input match the letter table below.
            ChkNamee = UCase(Namee)
            ChkNamee2 = UCase(Company)
            For I As Integer = 1 To 3
                If Mid(ChkNamee, I, 1) = "A" Then Mid(ScrambledKeyCodeChkString, I, 1) = "9"
                If Mid(ChkNamee, I, 1) = "B" Then Mid(ScrambledKeyCodeChkString, I, 1) = "1"
                If Mid(ChkNamee, I, 1) = "C" Then Mid(ScrambledKeyCodeChkString, I, 1) = "2"
                If Mid(ChkNamee, I, 1) = "D" Then Mid(ScrambledKeyCodeChkString, I, 1) = "3"
                If Mid(ChkNamee, I, 1) = "E" Then Mid(ScrambledKeyCodeChkString, I, 1) = "4"
                If Mid(ChkNamee, I, 1) = "F" Then Mid(ScrambledKeyCodeChkString, I, 1) = "5"
                If Mid(ChkNamee, I, 1) = "G" Then Mid(ScrambledKeyCodeChkString, I, 1) = "6"
                If Mid(ChkNamee, I, 1) = "H" Then Mid(ScrambledKeyCodeChkString, I, 1) = "7"
                If Mid(ChkNamee, I, 1) = "I" Then Mid(ScrambledKeyCodeChkString, I, 1) = "8"
                If Mid(ChkNamee, I, 1) = "J" Then Mid(ScrambledKeyCodeChkString, I, 1) = "9"
                If Mid(ChkNamee, I, 1) = "K" Then Mid(ScrambledKeyCodeChkString, I, 1) = "1"
                If Mid(ChkNamee, I, 1) = "L" Then Mid(ScrambledKeyCodeChkString, I, 1) = "2"
                If Mid(ChkNamee, I, 1) = "M" Then Mid(ScrambledKeyCodeChkString, I, 1) = "3"
                If Mid(ChkNamee, I, 1) = "N" Then Mid(ScrambledKeyCodeChkString, I, 1) = "4"
                If Mid(ChkNamee, I, 1) = "O" Then Mid(ScrambledKeyCodeChkString, I, 1) = "5"
                If Mid(ChkNamee, I, 1) = "P" Then Mid(ScrambledKeyCodeChkString, I, 1) = "6"
                If Mid(ChkNamee, I, 1) = "Q" Then Mid(ScrambledKeyCodeChkString, I, 1) = "7"
                If Mid(ChkNamee, I, 1) = "R" Then Mid(ScrambledKeyCodeChkString, I, 1) = "8"
                If Mid(ChkNamee, I, 1) = "S" Then Mid(ScrambledKeyCodeChkString, I, 1) = "9"
                If Mid(ChkNamee, I, 1) = "T" Then Mid(ScrambledKeyCodeChkString, I, 1) = "1"
                If Mid(ChkNamee, I, 1) = "U" Then Mid(ScrambledKeyCodeChkString, I, 1) = "2"
                If Mid(ChkNamee, I, 1) = "V" Then Mid(ScrambledKeyCodeChkString, I, 1) = "3"
                If Mid(ChkNamee, I, 1) = "W" Then Mid(ScrambledKeyCodeChkString, I, 1) = "4"
                If Mid(ChkNamee, I, 1) = "X" Then Mid(ScrambledKeyCodeChkString, I, 1) = "5"
                If Mid(ChkNamee, I, 1) = "Y" Then Mid(ScrambledKeyCodeChkString, I, 1) = "6"
                If Mid(ChkNamee, I, 1) = "Z" Then Mid(ScrambledKeyCodeChkString, I, 1) = "7"
                If Mid(ChkNamee, I, 1) = " " Then Mid(ScrambledKeyCodeChkString, I, 1) = "8"
            Next

            ' Same table applied to the company name over five positions. For example, "Acme"
            ' gives A=9, C=2, M=3 and E=4, and position 5 keeps the default "2", giving "92342".
            ' With "Bob" the key is "151-92342".
            For I As Integer = 1 To 5
                If Mid(ChkNamee2, I, 1) = "A" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "9"
                If Mid(ChkNamee2, I, 1) = "B" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "1"
                If Mid(ChkNamee2, I, 1) = "C" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "2"
                If Mid(ChkNamee2, I, 1) = "D" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "3"
                If Mid(ChkNamee2, I, 1) = "E" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "4"
                If Mid(ChkNamee2, I, 1) = "F" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "5"
                If Mid(ChkNamee2, I, 1) = "G" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "6"
                If Mid(ChkNamee2, I, 1) = "H" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "7"
                If Mid(ChkNamee2, I, 1) = "I" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "8"
                If Mid(ChkNamee2, I, 1) = "J" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "9"
                If Mid(ChkNamee2, I, 1) = "K" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "1"
                If Mid(ChkNamee2, I, 1) = "L" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "2"
                If Mid(ChkNamee2, I, 1) = "M" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "3"
                If Mid(ChkNamee2, I, 1) = "N" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "4"
                If Mid(ChkNamee2, I, 1) = "O" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "5"
                If Mid(ChkNamee2, I, 1) = "P" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "6"
                If Mid(ChkNamee2, I, 1) = "Q" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "7"
                If Mid(ChkNamee2, I, 1) = "R" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "8"
                If Mid(ChkNamee2, I, 1) = "S" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "9"
                If Mid(ChkNamee2, I, 1) = "T" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "1"
                If Mid(ChkNamee2, I, 1) = "U" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "2"
                If Mid(ChkNamee2, I, 1) = "V" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "3"
                If Mid(ChkNamee2, I, 1) = "W" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "4"
                If Mid(ChkNamee2, I, 1) = "X" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "5"
                If Mid(ChkNamee2, I, 1) = "Y" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "6"
                If Mid(ChkNamee2, I, 1) = "Z" Then Mid(ScrambledKeyCodeChkString2, I, 1) = "7"
                If Mid(ChkNamee2, I, 1) = " " Then Mid(ScrambledKeyCodeChkString2, I, 1) = "8"
            Next

            ScrambledKeyCodeChkString = Trim(ScrambledKeyCodeChkString)
            KeyCode = Mid(ScrambledKeyCodeChkString, 1, 3) & "-" & Mid(ScrambledKeyCodeChkString2, 1, 5)
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub CreateSettingsFolder()
        Try
            ' CreateSubKey opens the key when it already exists, so calling this on every start is
            ' harmless.
            My.Computer.Registry.CurrentUser.CreateSubKey("Software\Belmenex\Pipedata-Pro 15.0\")
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub GetAppPath()
        Try
            ' A is a shared module-level variable, and its previous value is overwritten here.
            A = Application.ExecutablePath

            ' Mid returns a shorter string for paths under nine characters, so the test simply
            ' fails rather than raising an error.
            If Mid(A, 1, 9) = "C:\Active" Then
                LocalPathActive = True
            Else
                LocalPathActive = False
            End If
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Registry.SetValue creates the SizeAndLocation key if it is missing, so this works even
    ''' before CreateSettingsFolder has run.
    ''' </summary>
    Public Sub SaveSizeAndLocation()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\SizeAndLocation", "Top", frmPipedataTop)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\SizeAndLocation", "Left", frmPipedataLeft)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\SizeAndLocation", "Width", frmPipedataWidth)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\SizeAndLocation", "Height", frmPipedataHeight)
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub LoadSizeAndLocation()
        Try
            frmPipedataTop = 0
            ' GetValue returns the default 0 when the value is missing.
            frmPipedataTop = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\SizeAndLocation", "Top", 0)
            ' These three default to an empty string rather than 0, so only Top is used to detect
            ' a first run.
            frmPipedataLeft = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\SizeAndLocation", "Left", "")
            frmPipedataWidth = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\SizeAndLocation", "Width", "")
            frmPipedataHeight = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\SizeAndLocation", "Height", "")

            ' A zero Top means no saved bounds, so a default 1120 by 840 window at 400,180 is
            ' written back at once.
            If frmPipedataTop = 0 Then
                frmPipedataTop = 180
                frmPipedataLeft = 400
                frmPipedataWidth = 1120
                frmPipedataHeight = 840
                SaveSizeAndLocation()
            End If

            ' Any edge under 10 or size under 120 by 84 zeroes all four values and saves them. The
            ' next load then sees Top = 0 and restores the defaults. For example, a saved Top of 5
            ' is cleared now and becomes 180 on the following start.
            If frmPipedataTop < 10 Or frmPipedataLeft < 10 Or frmPipedataWidth < 120 Or frmPipedataHeight < 84 Then
                frmPipedataTop = 0
                frmPipedataLeft = 0
                frmPipedataWidth = 0
                frmPipedataHeight = 0
                SaveSizeAndLocation()
            End If
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub LoadActiveTab()
        Try
            ActiveTab = ActiveTab
            ' A missing key gives Nothing and a missing value gives "". Both compare equal to ""
            ' below.
            ActiveTab = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "ActiveTab", "")

            ' Falls back to "Flan1" and persists it, so later reads find a value.
            If ActiveTab = "" Then
                ActiveTab = "Flan1"
                SaveActiveTab()
            End If
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the last tab chosen inside the sector named by ActiveSubSector, from a subkey of Tabs
    ''' with that name. ActiveSubSector must be set before the call.
    ''' </summary>
    Public Sub LoadActiveSubSector()
        Try
            WhiteBlock()

            ActiveTab = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs\" & ActiveSubSector, "ActiveSubSector", "")

            ' The fallback is the sector's first tab, so "Flan" gives "Flan1". Unlike
            ' LoadActiveTab, this fallback is not written to the registry.
            If ActiveTab = "" Then ActiveTab = ActiveSubSector & "1"
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Resets the fore colour of the combo box and the six numbered buttons on frmPipedata to
    ''' white.
    ''' </summary>
    Public Sub AllBtnsWhite()
        Try
            frmPipedata.Combo1.ForeColor = Color.White
            frmPipedata.Btn1.ForeColor = Color.White
            frmPipedata.Btn2.ForeColor = Color.White
            frmPipedata.Btn3.ForeColor = Color.White
            frmPipedata.Btn4.ForeColor = Color.White
            frmPipedata.Btn5.ForeColor = Color.White
            frmPipedata.Btn6.ForeColor = Color.White
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
