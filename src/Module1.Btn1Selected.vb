' Turns a pick made under the first button of frmPipedata into a stored setting. Btn1's tooltip
' text decides which setting changes, and the shared ItemSelected index, counted from 1, decides
' the value. That value is a fixed code, an offset from a per-setting minimum size, or the label
' of the matching Btn1_n sub-button. Size branches call their own Save routine straight after
' storing the new value, then SaveSettings and Clicker run once whatever branch matched.
Partial Module Module1

#Region "Refresh data when 1st button is selected"

    ''' <summary>
    ''' ItemSelected and the shared module state must be set before this is called. Tooltips are
    ''' matched with a plain = comparison, so they must match exactly, case included. The tooltip
    ''' literals are all distinct, so at most one branch runs per call. A tooltip that matches none
    ''' still leads to SaveSettings and Clicker.
    ''' </summary>
    Sub Btn1Selected()
        Try

            ' The colour is set before any branch, so it changes even when a later step throws.
            frmPipedata.Btn1.ForeColor = System.Drawing.Color.White

            If frmPipedata.Btn1.ToolTipText = "ASME Material Group" Then
                ' Only items 1 to 3 are mapped; any other index leaves MatGroup at its previous
                ' value.
                If ItemSelected = 1 Then
                    MatGroup = "1"
                End If
                If ItemSelected = 2 Then
                    MatGroup = "2"
                End If

                If ItemSelected = 3 Then
                    MatGroup = "3"
                End If
            End If

            If frmPipedata.Btn1.ToolTipText = "Pipe 1 Size" Then
                ' The list position is used as an offset from MinMainSize. With MinMainSize 4 and
                ' ItemSelected 3, MainSize becomes 4 + 3 - 1 = 6. No upper bound is checked here.
                MainSize = MinMainSize + ItemSelected - 1
            End If

            If frmPipedata.Btn1.ToolTipText = "API Size" Then
                MainSizeAPI = MinMainSizeAPI + ItemSelected - 1
                ' The save runs after MainSizeAPI is updated, so it stores the new size rather
                ' than the old one.
                SaveMainSizeAPI()
            End If

            If frmPipedata.Btn1.ToolTipText = "Size" Then
                MainSize = MinMainSize + ItemSelected - 1
                TempListUnitsSign = ListUnitsSign
                If Mid(ActiveTab, 1, 4) = "Grtj" Then
                    ListUnitsSign = ""
                End If
                ListUnitsSign = TempListUnitsSign
                SaveMainSize()
            End If

            If frmPipedata.Btn1.ToolTipText = "R Ring Size" Then
                ' Each ring type keeps its own size and minimum, so R, RX and BX picks never
                ' overwrite one another or MainSize.
                MainSizeGrtj1 = MinMainSizeGrtj1 + ItemSelected - 1
                TempListUnitsSign = ListUnitsSign
                ListUnitsSign = ""
                ListUnitsSign = TempListUnitsSign
                SaveMainSizeGrtj1()
            End If

            If frmPipedata.Btn1.ToolTipText = "RX Ring Size" Then
                MainSizeGrtj2 = MinMainsizeGrtj2 + ItemSelected - 1
                TempListUnitsSign = ListUnitsSign
                ListUnitsSign = ""
                ListUnitsSign = TempListUnitsSign
                SaveMainSizeGrtj2()
            End If

            If frmPipedata.Btn1.ToolTipText = "BX Ring Size" Then
                MainSizeGrtj3 = MinMainsizeGrtj3 + ItemSelected - 1
                TempListUnitsSign = ListUnitsSign
                ListUnitsSign = ""
                ListUnitsSign = TempListUnitsSign
                SaveMainSizeGrtj3()
            End If

            If frmPipedata.Btn1.ToolTipText = "BS Flange Size" Then
                ' The BS flange size has its own minimum, so the same ItemSelected gives a
                ' different size here than under "Size" when the two minimums differ.
                MainSizeBS = MinMainSizeBS + ItemSelected - 1
                TempListUnitsSign = ListUnitsSign
                If Mid(ActiveTab, 1, 4) = "Flbs" Then
                    ListUnitsSign = ""
                End If
                ListUnitsSign = TempListUnitsSign
                SaveMainSizeBS()
            End If

            If frmPipedata.Btn1.ToolTipText = "ISO Nut Size" Then
                ' ISO and UNC nut sizes are kept in separate variables, each offset from its own
                ' minimum.
                ISO_NutSize = MinISO_NutSize + ItemSelected - 1
                TempListUnitsSign = ListUnitsSign
                If Mid(ActiveTab, 1, 4) = "Nuts" Then
                    ListUnitsSign = ""
                End If
                ListUnitsSign = TempListUnitsSign
                SaveISO_NutSize()
            End If

            If frmPipedata.Btn1.ToolTipText = "UNC Nut Size" Then
                UNC_NutSize = MinUNC_NutSize + ItemSelected - 1
                TempListUnitsSign = ListUnitsSign
                If Mid(ActiveTab, 1, 4) = "Nuts" Then
                    ListUnitsSign = ""
                End If
                ListUnitsSign = TempListUnitsSign
                SaveUNC_NutSize()
            End If

            If frmPipedata.Btn1.ToolTipText = "Nominal Bore" Then
                If ItemSelected = 1 Then
                    ' The bore is taken as the text shown on the picked sub-button Btn1_n. Only
                    ' indexes 1 to 44 are mapped; any other index keeps the previous bore.
                    PipeNominalBore = frmPipedata.Btn1_1.Text
                End If
                If ItemSelected = 2 Then
                    PipeNominalBore = frmPipedata.Btn1_2.Text
                End If
                If ItemSelected = 3 Then
                    PipeNominalBore = frmPipedata.Btn1_3.Text
                End If
                If ItemSelected = 4 Then
                    PipeNominalBore = frmPipedata.Btn1_4.Text
                End If
                If ItemSelected = 5 Then
                    PipeNominalBore = frmPipedata.Btn1_5.Text
                End If

                If ItemSelected = 6 Then
                    PipeNominalBore = frmPipedata.Btn1_6.Text
                End If
                If ItemSelected = 7 Then
                    PipeNominalBore = frmPipedata.Btn1_7.Text
                End If
                If ItemSelected = 8 Then
                    PipeNominalBore = frmPipedata.Btn1_8.Text
                End If
                If ItemSelected = 9 Then
                    PipeNominalBore = frmPipedata.Btn1_9.Text
                End If
                If ItemSelected = 10 Then
                    PipeNominalBore = frmPipedata.Btn1_10.Text
                End If


                If ItemSelected = 11 Then
                    PipeNominalBore = frmPipedata.Btn1_11.Text
                End If
                If ItemSelected = 12 Then
                    PipeNominalBore = frmPipedata.Btn1_12.Text
                End If
                If ItemSelected = 13 Then
                    PipeNominalBore = frmPipedata.Btn1_13.Text
                End If
                If ItemSelected = 14 Then
                    PipeNominalBore = frmPipedata.Btn1_14.Text
                End If
                If ItemSelected = 15 Then
                    PipeNominalBore = frmPipedata.Btn1_15.Text
                End If


                If ItemSelected = 16 Then
                    PipeNominalBore = frmPipedata.Btn1_16.Text
                End If
                If ItemSelected = 17 Then
                    PipeNominalBore = frmPipedata.Btn1_17.Text
                End If
                If ItemSelected = 18 Then
                    PipeNominalBore = frmPipedata.Btn1_18.Text
                End If
                If ItemSelected = 19 Then
                    PipeNominalBore = frmPipedata.Btn1_19.Text
                End If
                If ItemSelected = 20 Then
                    PipeNominalBore = frmPipedata.Btn1_20.Text
                End If


                If ItemSelected = 21 Then
                    PipeNominalBore = frmPipedata.Btn1_21.Text
                End If
                If ItemSelected = 22 Then
                    PipeNominalBore = frmPipedata.Btn1_22.Text
                End If
                If ItemSelected = 23 Then
                    PipeNominalBore = frmPipedata.Btn1_23.Text
                End If
                If ItemSelected = 24 Then
                    PipeNominalBore = frmPipedata.Btn1_24.Text
                End If
                If ItemSelected = 25 Then
                    PipeNominalBore = frmPipedata.Btn1_25.Text
                End If


                If ItemSelected = 26 Then
                    PipeNominalBore = frmPipedata.Btn1_26.Text
                End If
                If ItemSelected = 27 Then
                    PipeNominalBore = frmPipedata.Btn1_27.Text
                End If
                If ItemSelected = 28 Then
                    PipeNominalBore = frmPipedata.Btn1_28.Text
                End If
                If ItemSelected = 29 Then
                    PipeNominalBore = frmPipedata.Btn1_29.Text
                End If
                If ItemSelected = 30 Then
                    PipeNominalBore = frmPipedata.Btn1_30.Text
                End If


                If ItemSelected = 31 Then
                    PipeNominalBore = frmPipedata.Btn1_31.Text
                End If
                If ItemSelected = 32 Then
                    PipeNominalBore = frmPipedata.Btn1_32.Text
                End If
                If ItemSelected = 33 Then
                    PipeNominalBore = frmPipedata.Btn1_33.Text
                End If
                If ItemSelected = 34 Then
                    PipeNominalBore = frmPipedata.Btn1_34.Text
                End If
                If ItemSelected = 35 Then
                    PipeNominalBore = frmPipedata.Btn1_35.Text
                End If


                If ItemSelected = 36 Then
                    PipeNominalBore = frmPipedata.Btn1_36.Text
                End If
                If ItemSelected = 37 Then
                    PipeNominalBore = frmPipedata.Btn1_37.Text
                End If
                If ItemSelected = 38 Then
                    PipeNominalBore = frmPipedata.Btn1_38.Text
                End If
                If ItemSelected = 39 Then
                    PipeNominalBore = frmPipedata.Btn1_39.Text
                End If
                If ItemSelected = 40 Then
                    PipeNominalBore = frmPipedata.Btn1_40.Text
                End If

                If ItemSelected = 41 Then
                    PipeNominalBore = frmPipedata.Btn1_41.Text
                End If
                If ItemSelected = 42 Then
                    PipeNominalBore = frmPipedata.Btn1_42.Text
                End If
                If ItemSelected = 43 Then
                    PipeNominalBore = frmPipedata.Btn1_43.Text
                End If
                If ItemSelected = 44 Then
                    PipeNominalBore = frmPipedata.Btn1_44.Text
                End If


                If ListUnits = "Inches" Then
                    ' In inch mode the last character of the label is dropped, so a 3-character
                    ' label keeps its first 2. An empty label gives Mid a negative length, which
                    ' throws and is handled by the Catch block.
                    PipeNominalBore = Mid(PipeNominalBore, 1, Len(PipeNominalBore) - 1)
                End If
                If ActiveTab = "Fswa1" Or ActiveTab = "Fswa2" Then
                    ' This copy comes after the trim, so on the Fswa1 and Fswa2 tabs both bore
                    ' values hold the same trimmed text.
                    PipeNominalBore2 = PipeNominalBore
                End If
            End If


            If frmPipedata.Btn1.ToolTipText = "Fluid" Then
                ' Indexes other than 1 and 2 leave Fluid unchanged.
                If ItemSelected = 1 Then
                    Fluid = "Water"
                End If
                If ItemSelected = 2 Then
                    Fluid = "Medium Oil"
                End If
            End If

            If frmPipedata.Btn1.ToolTipText = "ASME Class" Then
                ' List positions 1 to 7 map in order to the classes below; any other index keeps
                ' the previous class.
                If ItemSelected = 1 Then
                    ASMEClass = "150#"
                End If
                If ItemSelected = 2 Then
                    ASMEClass = "300#"
                End If
                If ItemSelected = 3 Then
                    ASMEClass = "400#"
                End If
                If ItemSelected = 4 Then
                    ASMEClass = "600#"
                End If
                If ItemSelected = 5 Then
                    ASMEClass = "900#"
                End If
                If ItemSelected = 6 Then
                    ASMEClass = "1500#"
                End If
                If ItemSelected = 7 Then
                    ASMEClass = "2500#"
                End If
            End If
            PipeNominalBore = PipeNominalBore
            ' This runs after every branch, so settings are saved once per call with whichever
            ' value changed.
            SaveSettings()
            ' Clicker is reached only when SaveSettings returns without error.
            Clicker()
        Catch
            ' Any exception above, including one from a Save routine, jumps here and skips
            ' SaveSettings and Clicker. ActiveSub is set to the current tab before ErrorCatch is
            ' called.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


#End Region



End Module
