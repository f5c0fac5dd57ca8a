Partial Module Module1

    Public Sub GetTitle()
    End Sub

    Public Sub AddChecks()
    End Sub

    Public Sub PaintBtn1()
    End Sub

End Module
