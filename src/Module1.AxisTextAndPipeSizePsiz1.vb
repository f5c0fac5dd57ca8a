Partial Module Module1

    ''' <summary>
    ''' Writes axis labels for the current ASMEClass and Units into the MainSize row of ActiveDba.
    ''' Only the ten class and unit pairs below match; any other string leaves the row untouched.
    ''' </summary>
    Sub ConfigureAxisText()

        ' Each If below tests one exact ASMEClass and Units pair, so at most one block runs per
        ' call. A class written any other way, such as "150" without the # sign, matches none of
        ' them.
        Try
            ' Imperial writes four pressure steps (slots 10 to 13) and metric writes six (slots 10
            ' to 15), so in imperial slots 14 and 15 keep whatever they held before. Each branch
            ' uses one fixed step, e.g. 300# imperial gives 300, 600, 900 and 1200.
            If ASMEClass = "150#" And Units = "Imperial" Then
                ' For 150# imperial the pressure labels step by 100, from 100 in slot 10 to 400 in
                ' slot 13. Slots 10 and 11 are also overwritten by Psiz1_Headers.
                ActiveDba(1, MainSize, 10) = "100 " & PressureSign
                ActiveDba(1, MainSize, 11) = "200 " & PressureSign
                ActiveDba(1, MainSize, 12) = "300 " & PressureSign
                ActiveDba(1, MainSize, 13) = "400 " & PressureSign

                ' Chr(176) is the degree sign. The zero label carries no unit, and the temperature
                ' row is the same in every branch.
                ActiveDba(1, MainSize, 20) = "0"
                ' The temperature numbers are fixed text, and only TempSign sets their unit. So
                ' slot 21 reads 100 with the degree sign whether TempSign is C or F.
                ActiveDba(1, MainSize, 21) = "100" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 22) = "200" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 23) = "300" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 24) = "400" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 25) = "500" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 26) = "600" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 27) = "700" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 28) = "800" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 29) = "900" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 30) = "1000" & Chr(176) & TempSign
            End If
            If ASMEClass = "150#" And Units = "Metric" Then
                ' For 150# metric the six pressure labels step by 5, so slot 15 ends at 6 x 5 =
                ' 30.
                ActiveDba(1, MainSize, 10) = "5 " & PressureSign
                ActiveDba(1, MainSize, 11) = "10 " & PressureSign
                ActiveDba(1, MainSize, 12) = "15 " & PressureSign
                ActiveDba(1, MainSize, 13) = "20 " & PressureSign
                ActiveDba(1, MainSize, 14) = "25 " & PressureSign
                ActiveDba(1, MainSize, 15) = "30 " & PressureSign


                ' The metric temperature row is the same 0 to 1000 scale in steps of 100 as the
                ' imperial one, written again in full in this branch.
                ActiveDba(1, MainSize, 20) = "0"
                ActiveDba(1, MainSize, 21) = "100" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 22) = "200" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 23) = "300" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 24) = "400" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 25) = "500" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 26) = "600" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 27) = "700" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 28) = "800" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 29) = "900" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 30) = "1000" & Chr(176) & TempSign
            End If
            If ASMEClass = "300#" And Units = "Imperial" Then
                ' For 300# imperial the pressure labels step by 300, so the fourth slot, 13, reads
                ' 4 x 300 = 1200.
                ActiveDba(1, MainSize, 10) = "300 " & PressureSign
                ActiveDba(1, MainSize, 11) = "600 " & PressureSign
                ActiveDba(1, MainSize, 12) = "900 " & PressureSign
                ActiveDba(1, MainSize, 13) = "1200 " & PressureSign

                ActiveDba(1, MainSize, 20) = "0"
                ActiveDba(1, MainSize, 21) = "100" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 22) = "200" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 23) = "300" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 24) = "400" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 25) = "500" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 26) = "600" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 27) = "700" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 28) = "800" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 29) = "900" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 30) = "1000" & Chr(176) & TempSign
            End If
            If ASMEClass = "300#" And Units = "Metric" Then
                ' For 300# metric the pressure labels step by 20, from 20 in slot 10 to 120 in
                ' slot 15.
                ActiveDba(1, MainSize, 10) = "20 " & PressureSign
                ActiveDba(1, MainSize, 11) = "40 " & PressureSign
                ActiveDba(1, MainSize, 12) = "60 " & PressureSign
                ActiveDba(1, MainSize, 13) = "80 " & PressureSign
                ActiveDba(1, MainSize, 14) = "100 " & PressureSign
                ActiveDba(1, MainSize, 15) = "120 " & PressureSign


                ActiveDba(1, MainSize, 20) = "0"
                ActiveDba(1, MainSize, 21) = "100" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 22) = "200" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 23) = "300" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 24) = "400" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 25) = "500" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 26) = "600" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 27) = "700" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 28) = "800" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 29) = "900" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 30) = "1000" & Chr(176) & TempSign
            End If

            If ASMEClass = "600#" And Units = "Imperial" Then
                ' For 600# imperial the pressure labels step by 500, from 500 up to 2000 in slot
                ' 13.
                ActiveDba(1, MainSize, 10) = "500 " & PressureSign
                ActiveDba(1, MainSize, 11) = "1000 " & PressureSign
                ActiveDba(1, MainSize, 12) = "1500 " & PressureSign
                ActiveDba(1, MainSize, 13) = "2000 " & PressureSign

                ActiveDba(1, MainSize, 20) = "0"
                ActiveDba(1, MainSize, 21) = "100" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 22) = "200" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 23) = "300" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 24) = "400" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 25) = "500" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 26) = "600" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 27) = "700" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 28) = "800" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 29) = "900" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 30) = "1000" & Chr(176) & TempSign
            End If
            If ASMEClass = "600#" And Units = "Metric" Then
                ' For 600# metric the pressure labels step by 40, so slot 15 reads 6 x 40 = 240.
                ActiveDba(1, MainSize, 10) = "40 " & PressureSign
                ActiveDba(1, MainSize, 11) = "80 " & PressureSign
                ActiveDba(1, MainSize, 12) = "120 " & PressureSign
                ActiveDba(1, MainSize, 13) = "160 " & PressureSign
                ActiveDba(1, MainSize, 14) = "200 " & PressureSign
                ActiveDba(1, MainSize, 15) = "240 " & PressureSign


                ActiveDba(1, MainSize, 20) = "0"
                ActiveDba(1, MainSize, 21) = "100" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 22) = "200" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 23) = "300" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 24) = "400" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 25) = "500" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 26) = "600" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 27) = "700" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 28) = "800" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 29) = "900" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 30) = "1000" & Chr(176) & TempSign
            End If
            If ASMEClass = "900#" And Units = "Imperial" Then
                ' For 900# imperial the pressure labels step by 750, so slot 13 reads 4 x 750 =
                ' 3000.
                ActiveDba(1, MainSize, 10) = "750 " & PressureSign
                ActiveDba(1, MainSize, 11) = "1500 " & PressureSign
                ActiveDba(1, MainSize, 12) = "2250 " & PressureSign
                ActiveDba(1, MainSize, 13) = "3000 " & PressureSign

                ActiveDba(1, MainSize, 20) = "0"
                ActiveDba(1, MainSize, 21) = "100" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 22) = "200" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 23) = "300" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 24) = "400" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 25) = "500" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 26) = "600" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 27) = "700" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 28) = "800" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 29) = "900" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 30) = "1000" & Chr(176) & TempSign
            End If
            If ASMEClass = "900#" And Units = "Metric" Then
                ' For 900# metric the pressure labels step by 50, from 50 up to 300.
                ActiveDba(1, MainSize, 10) = "50 " & PressureSign
                ActiveDba(1, MainSize, 11) = "100 " & PressureSign
                ActiveDba(1, MainSize, 12) = "150 " & PressureSign
                ActiveDba(1, MainSize, 13) = "200 " & PressureSign
                ActiveDba(1, MainSize, 14) = "250 " & PressureSign
                ActiveDba(1, MainSize, 15) = "300 " & PressureSign


                ActiveDba(1, MainSize, 20) = "0"
                ActiveDba(1, MainSize, 21) = "100" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 22) = "200" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 23) = "300" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 24) = "400" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 25) = "500" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 26) = "600" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 27) = "700" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 28) = "800" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 29) = "900" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 30) = "1000" & Chr(176) & TempSign
            End If
            If ASMEClass = "1500#" And Units = "Imperial" Then
                ' For 1500# imperial the pressure labels step by 1500, ending at 4 x 1500 = 6000
                ' in slot 13.
                ActiveDba(1, MainSize, 10) = "1500 " & PressureSign
                ActiveDba(1, MainSize, 11) = "3000 " & PressureSign
                ActiveDba(1, MainSize, 12) = "4500 " & PressureSign
                ActiveDba(1, MainSize, 13) = "6000 " & PressureSign

                ActiveDba(1, MainSize, 20) = "0"
                ActiveDba(1, MainSize, 21) = "100" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 22) = "200" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 23) = "300" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 24) = "400" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 25) = "500" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 26) = "600" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 27) = "700" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 28) = "800" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 29) = "900" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 30) = "1000" & Chr(176) & TempSign
            End If
            If ASMEClass = "1500#" And Units = "Metric" Then
                ' For 1500# metric the pressure labels step by 100, ending at 600 in slot 15.
                ActiveDba(1, MainSize, 10) = "100 " & PressureSign
                ActiveDba(1, MainSize, 11) = "200 " & PressureSign
                ActiveDba(1, MainSize, 12) = "300 " & PressureSign
                ActiveDba(1, MainSize, 13) = "400 " & PressureSign
                ActiveDba(1, MainSize, 14) = "500 " & PressureSign
                ActiveDba(1, MainSize, 15) = "600 " & PressureSign


                ActiveDba(1, MainSize, 20) = "0"
                ActiveDba(1, MainSize, 21) = "100" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 22) = "200" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 23) = "300" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 24) = "400" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 25) = "500" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 26) = "600" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 27) = "700" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 28) = "800" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 29) = "900" & Chr(176) & TempSign
                ActiveDba(1, MainSize, 30) = "1000" & Chr(176) & TempSign
            End If


        Catch
            ' Reached when MainSize is outside ActiveDba's bounds or ActiveDba is not allocated.
            ' Labels written before the failure stay in place.
            ActiveSub = ActiveTab
            ' ActiveSub is set to ActiveTab just before ErrorCatch, as in every other Catch in
            ' this module. A later slot that was not reached keeps its old text.
            ErrorCatch()
        End Try

    End Sub
    ''' <summary>
    ''' Loads the standard pipe table and shows the pipe size estimate for the MainSize row.
    ''' </summary>
    Sub Psiz1()
        ' The table globals are set first, then the table is loaded, MainSize is clamped, the
        ' buttons are set, the size row is checked, and only then are the headers drawn and
        ' GotoForm called.
        Try
            SubTab = "Pwal1a"
            TabbCount = 1
            TabbQty = 1
            MinMainSize = 3
            ' With these two values, ViewDataBase1 builds the path "DataBase/Pipe/PipeSTD.csv" for
            ' the same table.
            DataBaseName1 = "PipeSTD"
            DataFolder1 = "Pipe"
            ' Sensor1 names the column that the blank or N/A check below reads, so it has to be
            ' set before that check.
            Sensor1 = 4

            ' The clamp that follows compares MainSize with LineQtyDbase1, so it runs only after
            ' this load. Before the load, LineQtyDbase1 may still describe an earlier table.
            LoadDataBase1()

            ' Clamps MainSize when the loaded table has fewer lines than the saved size, then
            ' saves and refreshes.
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()

            ' Giving Btn1 to Btn3 tooltips other than their own names makes DesigBtns fill and
            ' show them. Btn4 to Btn6 are not touched here, so whether they show depends on the
            ' tooltip text they already hold.
            frmPipedata.Btn1.ToolTipText = "Fluid"
            frmPipedata.Btn2.ToolTipText = "Material"
            frmPipedata.Btn3.ToolTipText = "Flow Rate"
            ' DesigBtns runs before the size check, so the buttons and status strip labels are
            ' refreshed even when the sub leaves early with the size message.
            DesigBtns()
            ' A size whose Sensor1 column (4) is blank or "N/A" has no data to size from, so the
            ' sub leaves before Psiz1_Headers and GotoForm run. An element that is Nothing also
            ' matches "" under VB string comparison.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeSchedule() : Exit Sub

            ' The headers write slots 10 and 11 of the MainSize row. They run after the clamp and
            ' the check, so MainSize is a row of the loaded table that has data in the Sensor1
            ' column.
            Psiz1_Headers()
            ' GotoForm is called only after every label and slot is set, and it is skipped
            ' whenever the size check exits first.
            GotoForm()

        Catch
            ' Errors raised in Psiz1_Headers also arrive here, so ActiveSub is set to ActiveTab
            ' before ErrorCatch runs.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Has no Try of its own, so exceptions go to the caller; for Psiz1 that is its Catch.
    ''' </summary>
    Sub Psiz1_Headers()


        ' Only Label1, Label2 and Label7 are written here. Label3 to Label6 keep whatever text the
        ' last tab left in them.
        frmPipedata.Label1.Text = "Pipe Size Ready Reckoner"

        ' PsizVelocity and PsizDia are read only after this call.
        PsizCalculate()

        ' Str writes the Object product as text with a point as decimal separator, e.g. 2 * 1.5
        ' gives " 3". FormatDim runs next, with TempString already set.
        TempString = Str(PsizVelocity * VelocityConverter)

        ' FormatDim turns the Str text back into a number with Val and rounds it in place. For
        ' example, a product of 2.624672 becomes " 2.624672" and then 2.62.
        FormatDim()
        ' Math.Round drops trailing zeros, so a velocity of 2.5 shows as 2.5 and not 2.50.
        frmPipedata.Label2.Text = "Optimum Velocity " & TempString & " " & ViscositySign

        ' TempString is reused for the diameter, so the velocity text survives only in Label2.
        ' InvDimFactor converts PsizDia the same way VelocityConverter converts the velocity.
        TempString = Str(PsizDia * InvDimFactor)
        ' This second rounding sets the diameter to 2 decimals before it is stored in slot 10 with
        ' the inch sign.
        FormatDim()

        ' This reuses slots 10 and 11, the first two pressure label slots of ConfigureAxisText, so
        ' whichever of the two runs last sets them.
        ActiveDba(1, MainSize, 10) = TempString & Inchsign

        ' Slot 11 holds a fixed caption that goes with the diameter value in slot 10.
        ActiveDba(1, MainSize, 11) = "Minimum Inside Diameter"

        ' The text is set before the layout lines, and Label7 follows the same placement as in the
        ' flange headers.
        frmPipedata.Label7.Text = ActivitySpecLong
        ' Places Label7 8 pixels above the status strip, half the strip's width, right-aligned
        ' with an 8 pixel margin. With Left 0 and Width 801, 801 / 2 is 400.5 and rounds to even
        ' 400 on assignment, so Left is 0 + 801 - 400 - 8 = 393.
        frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
        ' Width takes an integer, so an odd strip width loses the half pixel, as in the example
        ' above. Left is then worked out from this rounded width.
        frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
        frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8


    End Sub

End Module
