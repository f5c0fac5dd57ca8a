' Fills the header labels of frmPipedata for five listing kinds, reading the ActiveDba row at
' MainSize and writing some derived text back into that row. Every Sub relies on shared module
' state set beforehand: DN, MainSize, ListCol, FaceIndex, Face, WeightFactor, WeightSign, Inchsign
' and ActivitySpecLong. Each Sub puts the title in Label1 and scaled weights in Label2 and Label3.
' It then places the stud bolt text in Label6 just above StatusStrip1 and puts Label7 on the
' strip's right half. The Orif subs round weights to two decimals, while the Flaa and Flap subs
' round to the nearest 5 and call FormatDim after each rounding. On any exception, ActiveSub takes
' ActiveTab and ErrorCatch runs.
Partial Module Module1

    Public Sub Orif2_Headers()
        ' Sets the beginning of the main labels for listings
        Try
            ' ListCol picks which column of the row supplies the size number placed between DN and
            ' the units sign.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            ' Val turns a blank or non-numeric cell into 0, so a missing weight shows as 0 rather
            ' than failing. A value of 12.3456 with WeightFactor 1 shows as 12.35.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 27)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign
            '--------------------------------------------------------------------------------------------------
            ActiveDba(1, MainSize, 30) = "1/2"" NPT (TYP)"  'Nipple 1
            ActiveDba(1, MainSize, 31) = "PCD"          'Nipple 2
            ActiveDba(1, MainSize, 32) = "Holes"            'Nipple 3
            ActiveDba(1, MainSize, 33) = "Dia"           'Nipple 4
            ActiveDba(1, MainSize, 34) = "23*"       'Nipple 5
            ' Columns 35 and 36 are rebuilt from columns 20 and 25 on every call, so calling again
            ' does not stack suffixes. A 20 of "8" gives "8 Holes".
            ActiveDba(1, MainSize, 35) = ActiveDba(1, MainSize, 20) & " Holes"
            ActiveDba(1, MainSize, 36) = ActiveDba(1, MainSize, 25) & """ Dia"

            ' The bolt weight column moves with the face: FaceIndex 0 reads column 39, and
            ' FaceIndex 1 reads column 40.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 39 + FaceIndex)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "S/Bolts and Nuts =  " & TempString & " " & WeightSign

            '--------------------------------------------------------------------------------------------------
            ' Start bottom left text label
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            ' The stud length also depends on the face and comes from column 22 + FaceIndex.
            ' Column 26 supplies the metric thread size.
            frmPipedata.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSize, 21) & """ UNC  (or M" & ActiveDba(1, MainSize, 26) & ")  x " & ActiveDba(1, MainSize, 22 + FaceIndex) & Inchsign & " Long, plus orifice plate thickness"
            ' Label5 and Label4 are emptied so that RTJ text left over from a Flaa listing does
            ' not remain on screen.
            frmPipedata.Label5.Text = ""
            frmPipedata.Label4.Text = ""

            ' Label with Condition message (standards variations)
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            ' Label7 takes half the strip width and is right-aligned with an 8 pixel margin. With
            ' a strip at Left 0 and Width 800, Label7 gets Width 400 and Left 392.
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch
            ' Any failure in the steps above lands here. Labels already set keep their new text,
            ' and columns already written keep their new values.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same steps as Orif2_Headers, statement for statement, on the same columns.
    ''' </summary>
    Public Sub Orif3_Headers()
        ' Sets the beginning of the main labels for listings
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 27)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Flange Wt =  " & TempString & " " & WeightSign
            '--------------------------------------------------------------------------------------------------
            ActiveDba(1, MainSize, 30) = "1/2"" NPT (TYP)"  'Nipple 1
            ActiveDba(1, MainSize, 31) = "PCD"          'Nipple 2
            ActiveDba(1, MainSize, 32) = "Holes"            'Nipple 3
            ActiveDba(1, MainSize, 33) = "Dia"           'Nipple 4
            ActiveDba(1, MainSize, 34) = "23*"       'Nipple 5
            ActiveDba(1, MainSize, 35) = ActiveDba(1, MainSize, 20) & " Holes"
            ActiveDba(1, MainSize, 36) = ActiveDba(1, MainSize, 25) & """ Dia"

            TempString = Math.Round(Val(ActiveDba(1, MainSize, 39 + FaceIndex)) * WeightFactor, 2)
            frmPipedata.Label3.Text = "S/Bolts and Nuts =  " & TempString & " " & WeightSign

            '--------------------------------------------------------------------------------------------------
            ' Start bottom left text label
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSize, 21) & """ UNC  (or M" & ActiveDba(1, MainSize, 26) & ")  x " & ActiveDba(1, MainSize, 22 + FaceIndex) & Inchsign & " Long, plus orifice plate thickness"
            frmPipedata.Label5.Text = ""
            frmPipedata.Label4.Text = ""

            ' Label with Condition message (standards variations)
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Flaa1_Headers()
        ' Sets the beginning of the main labels for listings
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            AnyString = ActiveDba(1, MainSize, 27)
            AnyString2 = WeightFactor
            ' Val reads a blank or non-numeric cell in column 27 as 0. The result is rounded to
            ' the nearest 5: 123 / 5 = 24.6, which rounds to 25, giving 125. Math.Round rounds
            ' halves to even, so 62.5 / 5 = 12.5 rounds to 12, giving 60.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 27)) * WeightFactor) / 5) * 5
            ' FormatDim runs after each rounded weight is stored in TempString and before that
            ' weight is shown.
            FormatDim()
            frmPipedata.Label2.Text = "Flange Wt = " & TempString & " " & WeightSign
            ' The bolt weight uses the same nearest-5 rounding. For example, 38 / 5 = 7.6, which
            ' rounds to 8, giving 40.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 39 + FaceIndex)) * WeightFactor) / 5) * 5
            FormatDim()
            frmPipedata.Label3.Text = "S/Bolts and Nuts = " & TempString & " " & WeightSign

            ' The Flaa layout stores the hole and diameter text in columns 42 and 43 instead of 35
            ' and 36.
            ActiveDba(1, MainSize, 42) = ActiveDba(1, MainSize, 20) & " Holes"
            ActiveDba(1, MainSize, 43) = ActiveDba(1, MainSize, 25) & """ Dia"
            '--------------------------------------------------------------------------------------------------
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSize, 21) & """ UNC  (or M" & ActiveDba(1, MainSize, 26) & ")  x " & ActiveDba(1, MainSize, 22 + FaceIndex) & Inchsign & " Long"
            ' The RTJ and non-RTJ branches are complementary, so Label5 and Label4 are always
            ' either filled or cleared.
            If Face <> "RTJ" Then frmPipedata.Label5.Text = ""
            ' Label5 stacks 8 pixels above Label6, and Label4 stacks 8 pixels above Label5. These
            ' Top assignments must stay in this order because each one reads the Top set before
            ' it.
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            ' For RTJ faces, column 16 gives the distance between flanges and column 15 gives the
            ' ring number.
            If Face = "RTJ" Then frmPipedata.Label5.Text = "RTJ Distance Between Flgs : " & ActiveDba(1, MainSize, 16) & Inchsign
            If Face <> "RTJ" Then frmPipedata.Label4.Text = ""
            frmPipedata.Label4.Top = frmPipedata.Label5.Top - frmPipedata.Label4.Height - 8
            If Face = "RTJ" Then frmPipedata.Label4.Text = "RTJ Ring No : " & ActiveDba(1, MainSize, 15)

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Flaa2_Headers()
        ' Sets the beginning of the main labels for listings
        Try
            ' Apart from the flange weight column, this follows Flaa1_Headers step for step.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            ' Unlike Flaa1_Headers, the flange weight comes from column 29.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 29)) * WeightFactor) / 5) * 5
            FormatDim()
            frmPipedata.Label2.Text = "Flange Wt = " & TempString & " " & WeightSign
            ActiveDba(1, MainSize, 42) = ActiveDba(1, MainSize, 20) & " Holes"
            ActiveDba(1, MainSize, 43) = ActiveDba(1, MainSize, 25) & """ Dia"

            TempString = Math.Round((Val(ActiveDba(1, MainSize, 39 + FaceIndex)) * WeightFactor) / 5) * 5
            FormatDim()
            frmPipedata.Label3.Text = "S/Bolts and Nuts = " & TempString & " " & WeightSign
            '--------------------------------------------------------------------------------------------------
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSize, 21) & """ UNC  (or M" & ActiveDba(1, MainSize, 26) & ")  x " & ActiveDba(1, MainSize, 22 + FaceIndex) & Inchsign & " Long"
            If Face <> "RTJ" Then frmPipedata.Label5.Text = ""
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            If Face = "RTJ" Then frmPipedata.Label5.Text = "RTJ Distance Between Flgs : " & ActiveDba(1, MainSize, 16) & Inchsign
            If Face <> "RTJ" Then frmPipedata.Label4.Text = ""
            frmPipedata.Label4.Top = frmPipedata.Label5.Top - frmPipedata.Label4.Height - 8
            If Face = "RTJ" Then frmPipedata.Label4.Text = "RTJ Ring No : " & ActiveDba(1, MainSize, 15)

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Flap1_Headers()
        ' Sets the beginning of the main labels for listings
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            ' The Flap row uses its own column layout: flange weight in 16, bolt weight in 21,
            ' holes in 7, hole diameter in 9, bolt size in 8, metric size in 18 and length in 10.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 16)) * WeightFactor) / 5) * 5
            FormatDim()
            frmPipedata.Label2.Text = "Flange Wt = " & TempString & " " & WeightSign
            ' No FaceIndex offset is used here, so the bolt weight and length read the same column
            ' whatever the face.
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 21)) * WeightFactor) / 5) * 5
            FormatDim()
            frmPipedata.Label3.Text = "S/Bolts and Nuts = " & TempString & " " & WeightSign
            ' The derived hole and diameter text overwrite columns 19 and 20 of the row.
            ActiveDba(1, MainSize, 19) = ActiveDba(1, MainSize, 7) & " Holes"
            ActiveDba(1, MainSize, 20) = ActiveDba(1, MainSize, 9) & """ Dia"
            '--------------------------------------------------------------------------------------------------
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "StudBolt Size : " & ActiveDba(1, MainSize, 8) & """ UNC  (or M" & ActiveDba(1, MainSize, 18) & ")  x " & ActiveDba(1, MainSize, 10) & Inchsign & " Long"
            frmPipedata.Label5.Text = ""
            ' Flap listings have no RTJ lines, so Label5 and Label4 are always cleared.
            frmPipedata.Label4.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' Errors follow the same path as in the other subs: ActiveSub records ActiveTab before
            ' ErrorCatch runs.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

End Module
