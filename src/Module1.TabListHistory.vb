Partial Module Module1
    ''' <summary>
    ''' Mirrors TabListTab(1..10) into the registry, and with eleven tabs drops the oldest both
    ''' there and in memory. Under On Error Resume Next a failed write moves on to the next line
    ''' without any report.
    ''' </summary>
    Sub SaveTablist()
        'save tab list
        On Error Resume Next
        ' All ten slots are written whatever the count, so slots past TabListQty store whatever
        ' the array holds there; a blank one ends the list when LoadTabList counts it. A count of
        ' 0 or below also lands here.
        If TabListQty < 11 Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist1", TabListTab(1))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist2", TabListTab(2))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist3", TabListTab(3))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist4", TabListTab(4))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist5", TabListTab(5))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist6", TabListTab(6))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist7", TabListTab(7))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist8", TabListTab(8))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist9", TabListTab(9))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist10", TabListTab(10))
        End If
        ' Stored slots move down one, so slot 2 becomes Tablist1 and the oldest tab is dropped. A
        ' count above 11 writes nothing.
        If TabListQty = 11 Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist1", TabListTab(2))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist2", TabListTab(3))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist3", TabListTab(4))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist4", TabListTab(5))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist5", TabListTab(6))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist6", TabListTab(7))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist7", TabListTab(8))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist8", TabListTab(9))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist9", TabListTab(10))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist10", TabListTab(11))
            ' The same one-step shift is applied to the array so memory matches what was just
            ' stored. TabListTab(11) is left as it was and still equals the new slot 10.
            For countB As Integer = 1 To 10
                TabListTab(countB) = TabListTab(countB + 1)
            Next
            ' The newest tab now sits in stored slot 10, so the index points there.
            TabListQty = 10
            TablistIndex = 10
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds TabListTab and TabListQty from the registry. When it finishes, TabListQty is
    ''' between 1 and 10, because an empty list is seeded.
    ''' </summary>
    Sub LoadTabList()
        Dim countA As Integer
        For countA = 1 To 10
            TabListTab(countA) = ""
        Next
        ' The value names are spelled as SaveTablist writes them. A missing value
        ' returns the empty default.
        TabListTab(1) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist1", "")
        ' If the TabList key itself does not exist, GetValue returns Nothing rather than the ""
        ' default, for this read and the ones after it.
        TabListTab(2) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist2", "")
        TabListTab(3) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist3", "")
        TabListTab(4) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist4", "")
        TabListTab(5) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist5", "")
        TabListTab(6) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist6", "")
        TabListTab(7) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist7", "")
        TabListTab(8) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist8", "")
        TabListTab(9) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist9", "")
        TabListTab(10) = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "Tablist10", "")
        ' Only filled slots before the first blank are counted. With slots 1 to 3 filled and slot
        ' 4 blank, the count is 3.
        For countA = 1 To 10
            ' VB compares Nothing as equal to "", so a slot read back as Nothing also counts as
            ' blank here.
            If TabListTab(countA) = "" Then
                TabListQty = countA - 1
                Exit For
            Else
                ' Set on each filled slot. It stays 10 only when no blank is found.
                TabListQty = 10
            End If
        Next
        ' An empty list starts with one default tab and stores it as selected.
        If TabListQty = 0 Then
            TabListQty = 1
            ' Matches the code form GetTitle builds, the "Flan" prefix and tab number 1. It is
            ' stored before SaveTablist, whose count-below-11 branch then writes it to Tablist1.
            TabListTab(1) = "Flan1"
            SaveTablist()
            ' Set before SaveTabListIndex, which stores the current TablistIndex.
            TablistIndex = 1
            SaveTabListIndex()
        End If
    End Sub

    Sub SaveTabListIndex()
        ' SetValue picks the registry value type from the run-time type of TablistIndex. A failure
        ' is reported through ErrorCatch, with the active tab's name passed in ActiveSub.
        Try : My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "TablistIndex", TablistIndex)
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try

    End Sub

    Sub LoadTabListIndex()
        Dim TabIndex
        ' TabIndex is untyped, so the read itself cannot fail on type. The conversion happens on
        ' the assignment below, still inside the Try.
        Try : TabIndex = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Belmenex\Pipedata-Pro 15.0\TabList", "TablistIndex", "")
            ' A missing index reads back as an empty string, which cannot convert to Integer. It
            ' goes to the Catch and leaves TablistIndex unchanged.
            TablistIndex = TabIndex
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try

    End Sub

End Module
