' Builds the title and footer labels of frmPipedata, and extra text columns of the shared
' ActiveDba table, for reducing flanges (Flre1, Flre2), orifice flanges (Orif1_Headers) and a
' flange table indexed by MainSizeAPI (Fl6b2_Headers). Flre1 and Flre2 set the unit texts and
' database name from Units and ASMEClass, call LoadDataBase1, clamp MainSize to the loaded rows,
' check that the row has data, and only then call their header routine and GotoForm. The header
' routines read one ActiveDba row, write derived strings back into later columns of that same row,
' and stack Label4 to Label6 upward from the status strip. Inchsign, WeightFactor and WeightSign
' must be set before a header routine runs, because its weight and length texts read them. Every
' routine copies ActiveTab into ActiveSub and calls ErrorCatch on any exception.
Partial Module Module1

#Region "Flanges"



    Public Sub Fl6b2_Headers()
        Try
            ' The title uses the MainSizeAPI row and the rating chosen through APIRatingIndex, not
            ' ASMEClass and Face as the other header routines do.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSizeAPI, ListCol) & ListUnitsSign & NPS & " " & Title & " " & APIRatingMenuItem(APIRatingIndex)
            ' Weights are stored in kg and scaled by WeightFactor, then rounded to 2 places with
            ' Math.Round's default to-even rule, e.g. a stored 10 in Imperial gives 22.0462, shown
            ' as 22.05.
            TempString = Math.Round(Val(ActiveDba(1, MainSizeAPI, 39)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign
            TempString = Math.Round(Val(ActiveDba(1, MainSizeAPI, 41)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "Studbolts and Nuts Wt =  " & TempString & " " & WeightSign

            ' Columns 44 to 47 are rebuilt from columns 30, 31, 42 and 43 on every call, so repeat
            ' calls don't stack the inch signs.
            ActiveDba(1, MainSizeAPI, 26) = "23*"
            ActiveDba(1, MainSizeAPI, 44) = ActiveDba(1, MainSizeAPI, 30) & Inchsign
            ActiveDba(1, MainSizeAPI, 45) = ActiveDba(1, MainSizeAPI, 31) & Inchsign
            ActiveDba(1, MainSizeAPI, 46) = ActiveDba(1, MainSizeAPI, 42) & Inchsign
            ActiveDba(1, MainSizeAPI, 47) = ActiveDba(1, MainSizeAPI, 43) & Inchsign
            ' Columns 35 and 36 are also overwritten from columns 12 and 14 on each call, so they
            ' follow the current row.
            ActiveDba(1, MainSizeAPI, 35) = ActiveDba(1, MainSizeAPI, 12) & " Holes"
            ActiveDba(1, MainSizeAPI, 36) = ActiveDba(1, MainSizeAPI, 14) & Inchsign & " Dia"
            ActiveDba(1, MainSizeAPI, 37) = "Client Specify"

            ' Label6 sits 8 pixels above the status strip, and Label5 and Label4 are each placed 8
            ' pixels above the label below them, so the block grows upward from the strip.
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSizeAPI, 13) & """ UNC x " & ActiveDba(1, MainSizeAPI, 34) & Inchsign & " Long"
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label5.Text = "RTJ Distance Between Flgs : " & ActiveDba(1, MainSizeAPI, 27) & Inchsign & " (Ring type 'R'), or " &
                    ActiveDba(1, MainSizeAPI, 28) & Inchsign & " (Ring type 'RX')"
            frmPipedata.Label4.Top = frmPipedata.Label5.Top - frmPipedata.Label4.Height - 8
            frmPipedata.Label4.Text = "RTJ Ring No : " & ActiveDba(1, MainSizeAPI, 17)

            frmPipedata.Label7.Text = ActivitySpecLong
            ' Label7 takes the right half of the status strip width, bottom edge 8 pixels above it
            ' and right edge 8 pixels in, e.g. a strip at Left 0 and Width 800 gives Width 400 and
            ' Left 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch ex As Exception
            ' ActiveSub is set before ErrorCatch so the error handler sees which tab was active.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    Public Sub Flre1()
        Try
            ' TabbCount 1 of TabbQty 2 marks this as the first of the two reducing-flange pages;
            ' Flre2 sets TabbCount 2.
            SubTab = "Flre1a"

            SubTab = "Flre1a"
            SubSubTab = "Flre1b"
            SubSubSubTab = "Flre1c"
            TabbCount = 1
            TabbQty = 2

            ' Rows below MinMainSize are never shown on this page; Flre2 uses 8 instead of 6.
            MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' Mid drops the last character of ASMEClass to form the table name; an empty
                ' ASMEClass gives a length of -1, which Mid rejects with an exception that ends in
                ' the Catch.
                DataBaseName1 = "FLG_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            DataFolder1 = "Flan"

            Sensor1 = 3

            ' DataBaseName1, DataFolder1 and Sensor1 are set before this call, and the clamps and
            ' the row check below run after it.
            LoadDataBase1()


            ' MainSize is clamped first to the top row, then to MinMainSize, saving settings and
            ' calling Clicker after each change; e.g. MainSize 3 becomes 6, and if LineQtyDbase1
            ' were below 6 the lower clamp would win.
            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If
            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If

            ' Each main size range maps to one FlreSmallSize, e.g. MainSize 14 gives 8 and 10
            ' gives 6; sizes with no matching line, such as the minimum 6 or anything above 25,
            ' leave FlreSmallSize as it was.
            If MainSize >= 7 And MainSize <= 9 Then FlreSmallSize = 4
            If MainSize = 10 Then FlreSmallSize = 6
            If MainSize >= 11 And MainSize <= 12 Then FlreSmallSize = 7
            If MainSize >= 13 And MainSize <= 15 Then FlreSmallSize = 8
            If MainSize = 16 Then FlreSmallSize = 10
            If MainSize = 17 Then FlreSmallSize = 11
            If MainSize >= 18 And MainSize <= 20 Then FlreSmallSize = 12
            If MainSize >= 21 And MainSize <= 25 Then FlreSmallSize = 13

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Small Size"
            frmPipedata.Btn3.ToolTipText = "ASME Class"
            DesigBtns()

            ChkType = "U_C_Z_M"

            ' Column Sensor1 (3) being blank or "N/A" means the size has no data for this class,
            ' so the routine shows the message and exits before the headers and GotoForm.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Flre1_Headers()

            GotoForm()

        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    ''' <summary>
    ''' Follows the same steps as Flre1 with TabbCount 2, a minimum size of 8, no ChkType, and
    ''' Flre2_Headers instead of Flre1_Headers.
    ''' </summary>
    Public Sub Flre2()
        Try
            SubTab = "Flre2a"

            TabbCount = 2
            TabbQty = 2

            MinMainSize = 8

            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "FLG_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            DataFolder1 = "Flan"

            Sensor1 = 3

            LoadDataBase1()


            If MainSize > LineQtyDbase1 Then
                MainSize = LineQtyDbase1
                SaveSettings()
                Clicker()
            End If
            If MainSize < MinMainSize Then
                MainSize = MinMainSize
                SaveSettings()
                Clicker()
            End If

            If MainSize >= 7 And MainSize <= 9 Then FlreSmallSize = 4
            If MainSize = 10 Then FlreSmallSize = 6
            If MainSize >= 11 And MainSize <= 12 Then FlreSmallSize = 7
            If MainSize >= 13 And MainSize <= 15 Then FlreSmallSize = 8
            If MainSize = 16 Then FlreSmallSize = 10
            If MainSize = 17 Then FlreSmallSize = 11
            If MainSize >= 18 And MainSize <= 20 Then FlreSmallSize = 12
            If MainSize >= 21 And MainSize <= 25 Then FlreSmallSize = 13

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "Small Size"
            frmPipedata.Btn3.ToolTipText = "ASME Class"
            DesigBtns()

            ' A blank or "N/A" availability column stops here, so GotoForm is only reached for
            ' rows with data.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Flre2_Headers()

            GotoForm()

        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Flre1_Headers()
        Try
            ' The title pairs the MainSize row with the SmallSize row of the same table, e.g.
            ' "main x small" followed by title, class and face.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face

            TempString = Math.Round(Val(ActiveDba(1, MainSize, 27)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign

            ' Columns 48 and 49 are rebuilt from columns 20 and 25 on every call; column 49 always
            ' gets a double-quote inch mark, whatever Inchsign holds.
            ActiveDba(1, MainSize, 48) = ActiveDba(1, MainSize, 20) & " Holes"
            ActiveDba(1, MainSize, 49) = ActiveDba(1, MainSize, 25) & "" & """ Dia"
            ' Val after Trim turns the small-size columns 6 and 5 into numbers, stopping at the
            ' first character that can't be read, e.g. " 12.5 " gives 12.5 and text with no
            ' leading digits gives 0.
            ActiveDba(1, MainSize, 60) = Val(Trim(ActiveDba(1, SmallSize, 6)))
            ActiveDba(1, MainSize, 61) = Val(Trim(ActiveDba(1, SmallSize, 5)))
            ActiveDba(1, MainSize, 62) = "Threaded reducing flange"
            ActiveDba(1, MainSize, 63) = "Tapped blind flange"
            ActiveDba(1, MainSize, 64) = Val(Trim(ActiveDba(1, MainSize, 4)))
            ' Columns 30 to 34 receive fixed texts on every call, replacing whatever the loaded
            ' row held there.
            ActiveDba(1, MainSize, 30) = "2 x 0.5in NPT"
            ActiveDba(1, MainSize, 31) = "PCD"
            ActiveDba(1, MainSize, 32) = "Holes"
            ActiveDba(1, MainSize, 33) = "Dia"
            ActiveDba(1, MainSize, 34) = "23*"


            frmPipedata.Label2.Text = ""
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    ''' <summary>
    ''' Matches Flre1_Headers in every step except the fixed text written to column 63.
    ''' </summary>
    Public Sub Flre2_Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & ActiveDba(1, SmallSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 27)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign

            ActiveDba(1, MainSize, 48) = ActiveDba(1, MainSize, 20) & " Holes"
            ActiveDba(1, MainSize, 49) = ActiveDba(1, MainSize, 25) & "" & """ Dia"
            ActiveDba(1, MainSize, 60) = Val(Trim(ActiveDba(1, SmallSize, 6)))
            ActiveDba(1, MainSize, 61) = Val(Trim(ActiveDba(1, SmallSize, 5)))
            ActiveDba(1, MainSize, 62) = "Threaded reducing flange"
            ActiveDba(1, MainSize, 63) = "Drilled blind flange"
            ActiveDba(1, MainSize, 64) = Val(Trim(ActiveDba(1, MainSize, 4)))
            ActiveDba(1, MainSize, 30) = "2 x 0.5in NPT"
            ActiveDba(1, MainSize, 31) = "PCD"
            ActiveDba(1, MainSize, 32) = "Holes"
            ActiveDba(1, MainSize, 33) = "Dia"
            ActiveDba(1, MainSize, 34) = "23*"


            frmPipedata.Label2.Text = ""
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    Public Sub Orif1_Headers()
        Try
            ' The orifice title shows only the main size, with no small size.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 27)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign

            ActiveDba(1, MainSize, 30) = "1/2" & """ NPT (TYP)"
            ActiveDba(1, MainSize, 31) = "PCD"
            ActiveDba(1, MainSize, 34) = "23*"

            ' Columns 35 and 36 are rebuilt from columns 20 and 25 on every call, as in Orif2 and
            ' Orif3, so repeat calls don't stack the suffixes.
            ActiveDba(1, MainSize, 35) = ActiveDba(1, MainSize, 20) & " Holes"
            ActiveDba(1, MainSize, 36) = ActiveDba(1, MainSize, 25) & "" & """ Dia"

            ' FaceIndex offsets into adjacent columns, so each face reads its own bolt weight from
            ' column 39 onward and its own stud length from column 22 onward, e.g. FaceIndex 2
            ' reads columns 41 and 24.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 39 + FaceIndex)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "S/Bolts and Nuts =  " & TempString & " " & WeightSign

            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSize, 21) & """ UNC  (or M" & ActiveDba(1, MainSize, 26) & ")  x " & ActiveDba(1, MainSize, 22 + FaceIndex) & Inchsign & " Long, plus orifice plate thickness"

            ' Label5 and Label4 are still repositioned when the face is not RTJ, but their text is
            ' cleared so they show nothing.
            If Face <> "RTJ" Then frmPipedata.Label5.Text = ""
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            ' The RTJ gap is twice the numeric value of column 16, e.g. 0.19 gives 0.38, followed
            ' by Inchsign.
            If Face = "RTJ" Then frmPipedata.Label5.Text = "RTJ Distance Between Flgs : " & Val(ActiveDba(1, MainSize, 16)) * 2 & Inchsign & ", plus orifice plate thickness"

            If Face <> "RTJ" Then frmPipedata.Label4.Text = ""
            frmPipedata.Label4.Top = frmPipedata.Label5.Top - frmPipedata.Label4.Height - 8
            If Face = "RTJ" Then frmPipedata.Label4.Text = "RTJ Ring No : " & ActiveDba(1, MainSize, 15)

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch ex As Exception
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub




#End Region

End Module
