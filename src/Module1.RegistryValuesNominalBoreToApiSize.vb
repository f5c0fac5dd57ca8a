' Persists a set of the module's working values to one per-user registry key, with one pair of
' routines per value, so the values carry over between runs. Each Load routine reads the registry
' value whose name matches its variable and assigns the result to that variable. Each Save routine
' writes the variable's current value back under the same name. The two routines in a pair must
' use the same key path and value name, or a saved value will never be read back. Every routine
' handles failure the same way: it records its own name in ActiveSub and then calls ErrorCatch.
Partial Module Module1

#Region "Set Registry - Main"

    Sub LoadPipeNominalBore()
        Try
            ' GetValue returns the "" default when the Tabs key exists but has no PipeNominalBore
            ' value, so a first run yields an empty string; if the whole key is missing it returns
            ' Nothing instead. The Object result is converted to the variable's type on
            ' assignment, and a failed conversion throws into the Catch before PipeNominalBore is
            ' changed.
            PipeNominalBore = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "PipeNominalBore", "")

        Catch
            ' ActiveSub is assigned before ErrorCatch runs because it is the only record this
            ' Catch leaves of which routine failed.
            ActiveSub = "LoadPipeNominalBore"
            Call ErrorCatch()

        End Try

    End Sub
    Sub SavePipeNominalBore()
        Try
            ' SetValue creates the Tabs key if it does not exist yet and picks the registry value
            ' kind from the runtime type of PipeNominalBore; a Nothing value makes SetValue throw,
            ' which lands in the Catch.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "PipeNominalBore", PipeNominalBore)

        Catch
            ActiveSub = "SavePipeNominalBore"
            Call ErrorCatch()

        End Try

    End Sub

    ''' <summary>
    ''' This routine uses the value name PipeNominalBore2, separate from PipeNominalBore, so the two
    ''' bores are stored and loaded independently.
    ''' </summary>
    Sub LoadPipeNominalBore2()
        Try
            PipeNominalBore2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "PipeNominalBore2", "")

        Catch
            ActiveSub = "LoadPipeNominalBore2"
            Call ErrorCatch()

        End Try

    End Sub
    Sub SavePipeNominalBore2()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "PipeNominalBore2", PipeNominalBore2)

        Catch
            ActiveSub = "SavePipeNominalBore2"
            Call ErrorCatch()

        End Try

    End Sub

    ''' <summary>
    ''' If AmbTemp held a Double such as 21.5 when it was saved, SetValue stored it as the string
    ''' "21.5", so this read returns a String that is converted back to the variable's type on
    ''' assignment.
    ''' </summary>
    Sub LoadAmbTemp()
        Try
            AmbTemp = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "AmbTemp", "")

        Catch
            ActiveSub = "LoadAmbTemp"
            Call ErrorCatch()

        End Try

    End Sub
    Sub SaveAmbTemp()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "AmbTemp", AmbTemp)

        Catch
            ActiveSub = "SaveAmbTemp"
            Call ErrorCatch()

        End Try

    End Sub

    Sub LoadDesTemp()
        Try
            DesTemp = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "DesTemp", "")

        Catch
            ActiveSub = "LoadDesTemp"
            Call ErrorCatch()

        End Try

    End Sub
    Sub SaveDesTemp()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "DesTemp", DesTemp)

        Catch
            ActiveSub = "SaveDesTemp"
            Call ErrorCatch()

        End Try

    End Sub

    ''' <summary>
    ''' A Length saved as an Integer, say 12, is stored as a DWORD and comes back here as a boxed
    ''' Integer 12; a missing value comes back as the "" default instead.
    ''' </summary>
    Sub LoadLength()
        Try
            Length = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "Length", "")

        Catch
            ActiveSub = "LoadLength"
            Call ErrorCatch()

        End Try

    End Sub
    Sub SaveLength()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "Length", Length)

        Catch
            ActiveSub = "SaveLength"
            Call ErrorCatch()

        End Try

    End Sub

    Sub LoadAPIRatingIndex()
        Try
            APIRatingIndex = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "APIRatingIndex", "")

        Catch
            ActiveSub = "LoadAPIRatingIndex"
            Call ErrorCatch()

        End Try

    End Sub
    ''' <summary>
    ''' This routine writes under APIRatingIndex, the same name LoadAPIRatingIndex reads, so a
    ''' changed index is picked up at the next load.
    ''' </summary>
    Sub SaveAPIRatingIndex()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "APIRatingIndex", APIRatingIndex)

        Catch
            ActiveSub = "SaveAPIRatingIndex"
            Call ErrorCatch()

        End Try

    End Sub

    Sub LoadDinClass()
        Try
            DinClass = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "DinClass", "")

        Catch
            ActiveSub = "LoadDinClass"
            Call ErrorCatch()

        End Try

    End Sub
    Sub SaveDinClass()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "DinClass", DinClass)

        Catch
            ActiveSub = "SaveDinClass"
            Call ErrorCatch()

        End Try

    End Sub

    ''' <summary>
    ''' As in every Load routine here, a registry read failure such as denied access goes to the
    ''' Catch rather than returning the default.
    ''' </summary>
    Sub LoadTable()
        Try
            Table = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "Table", "")

        Catch
            ActiveSub = "LoadTable"
            Call ErrorCatch()

        End Try

    End Sub
    Sub SaveTable()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "Table", Table)

        Catch
            ActiveSub = "SaveTable"
            Call ErrorCatch()

        End Try

    End Sub

    ''' <summary>
    ''' MainSizeGrtj1 to MainSizeGrtj3 are three distinct value names, and each Load reads only its
    ''' own, so saving one leaves the other two untouched.
    ''' </summary>
    Sub LoadMainSizeGrtj1()
        Try
            MainSizeGrtj1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "MainSizeGrtj1", "")

        Catch
            ActiveSub = "LoadMainSizeGrtj1"
            Call ErrorCatch()

        End Try

    End Sub
    Sub SaveMainSizeGrtj1()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "MainSizeGrtj1", MainSizeGrtj1)

        Catch
            ActiveSub = "SaveMainSizeGrtj1"
            Call ErrorCatch()

        End Try

    End Sub

    Sub LoadMainSizeGrtj2()
        Try
            MainSizeGrtj2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "MainSizeGrtj2", "")

        Catch
            ActiveSub = "LoadMainSizeGrtj2"
            Call ErrorCatch()

        End Try

    End Sub
    Sub SaveMainSizeGrtj2()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "MainSizeGrtj2", MainSizeGrtj2)

        Catch
            ActiveSub = "SaveMainSizeGrtj2"
            Call ErrorCatch()

        End Try

    End Sub

    Sub LoadMainSizeGrtj3()
        Try
            MainSizeGrtj3 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "MainSizeGrtj3", "")

        Catch
            ActiveSub = "LoadMainSizeGrtj3"
            Call ErrorCatch()

        End Try

    End Sub
    Sub SaveMainSizeGrtj3()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "MainSizeGrtj3", MainSizeGrtj3)

        Catch
            ActiveSub = "SaveMainSizeGrtj3"
            Call ErrorCatch()

        End Try

    End Sub

    Sub LoadMainSizeBS()
        Try
            MainSizeBS = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "MainSizeBS", "")

        Catch
            ActiveSub = "LoadMainSizeBS"
            Call ErrorCatch()

        End Try

    End Sub
    Sub SaveMainSizeBS()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "MainSizeBS", MainSizeBS)

        Catch
            ActiveSub = "SaveMainSizeBS"
            Call ErrorCatch()

        End Try

    End Sub

    ''' <summary>
    ''' ISO_NutSize and UNC_NutSize are kept under separate names, so loading one never overwrites
    ''' the other.
    ''' </summary>
    Sub LoadISO_NutSize()
        Try
            ISO_NutSize = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "ISO_NutSize", "")

        Catch
            ActiveSub = "LoadISO_NutSize"
            Call ErrorCatch()

        End Try

    End Sub
    Sub SaveISO_NutSize()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "ISO_NutSize", ISO_NutSize)

        Catch
            ActiveSub = "SaveISO_NutSize"
            Call ErrorCatch()

        End Try

    End Sub

    Sub LoadUNC_NutSize()
        Try
            UNC_NutSize = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "UNC_NutSize", "")

        Catch
            ActiveSub = "LoadUNC_NutSize"
            Call ErrorCatch()

        End Try

    End Sub
    Sub SaveUNC_NutSize()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "UNC_NutSize", UNC_NutSize)

        Catch
            ActiveSub = "SaveUNC_NutSize"
            Call ErrorCatch()

        End Try

    End Sub

    ''' <summary>
    ''' This is the last pair in the region; any added value would take the same shape, with the key
    ''' path and value name matching its partner routine exactly.
    ''' </summary>
    Sub LoadMainSizeAPI()
        Try
            MainSizeAPI = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "MainSizeAPI", "")

        Catch
            ActiveSub = "LoadMainSizeAPI"
            Call ErrorCatch()

        End Try

    End Sub
    ''' <summary>
    ''' If MainSizeAPI is Nothing at save time, SetValue throws and nothing is written, so the
    ''' registry keeps whatever was stored before.
    ''' </summary>
    Sub SaveMainSizeAPI()
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\Tabs", "MainSizeAPI", MainSizeAPI)

        Catch
            ActiveSub = "SaveMainSizeAPI"
            Call ErrorCatch()

        End Try

    End Sub


#End Region

End Module
