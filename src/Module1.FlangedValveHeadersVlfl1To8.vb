' Fills the caption labels of frmPipedata for the flanged valve table row picked by MainSize,
' using one subroutine per table layout. Each routine builds a heading in Label1 and a weight line
' in Label2, taking a column of ActiveDba(1, MainSize, …), scaling it by WeightFactor and rounding
' it to two decimals. It then clears or fills the note labels Label3 to Label6. Label7 shows
' ActivitySpecLong, anchored over the right half of StatusStrip1. TempString is shared scratch
' space that is overwritten in order within each routine. Any exception stops the remaining label
' updates, sets ActiveSub to ActiveTab and calls ErrorCatch.
Partial Module Module1

    Public Sub Vlfl1Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            ' Val reads the leading number of the column-11 text and gives 0 for text such as
            ' "N/A". For example, "10.456" with WeightFactor 1 is shown as 10.46.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 11)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Valve Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            ' Label6 sits 8 pixels above the status strip, and Label5 is stacked 8 pixels above
            ' Label6. Label6 must therefore be placed before Label5's Top is computed.
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "Weight based on 'SLB' valves"


            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label5.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            ' Label7 takes half the strip width, and its right edge is held 8 pixels inside the
            ' strip's right edge. With Left 0 and Width 800, it gets Width 400 and Left 392.
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ' An exception on any line skips every later label update, so labels may keep text
            ' from the view shown earlier. ActiveSub is set before ErrorCatch runs.
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    ''' <summary>
    ''' This matches Vlfl1Headers, except that Label5 is cleared but not moved.
    ''' </summary>
    Public Sub Vlfl2Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 11)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Valve Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "Weight based on 'SLB' valves"
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    Public Sub Vlfl3Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            ' The literal "N/A" in column 12 is shown as-is with a trailing space. Otherwise Val
            ' would turn it into a weight of 0.
            If ActiveDba(1, MainSize, 12) = "N/A" Then
                TempString = "N/A "
            Else
                TempString = Math.Round(Val(ActiveDba(1, MainSize, 12)) * WeightFactor, 2)
            End If

            ' This label reads "Weight" rather than "Valve Weight", unlike the other routines.
            frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
            TempString = Math.Round((Val(ActiveDba(1, MainSize, 12)) * 0.8) * WeightFactor, 2)

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            ' Label6 is moved to the bottom position but left empty.
            frmPipedata.Label6.Text = ""

            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    Public Sub Vlfl4Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 11)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Valve Weight = " & TempString & WeightSign
            ' This writes into the shared table row. Column 13 is overwritten with the column
            ' chosen by FaceIndex, so a FaceIndex of 1 copies column 3. Anything that reads column
            ' 13 afterwards sees this face-dependent value, and it must run before that row is
            ' displayed.
            ActiveDba(1, MainSize, 13) = ActiveDba(1, MainSize, 2 + FaceIndex)

            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "Control Dimensions are Approximate"
            ' Label7 is blanked here and is not repositioned.
            frmPipedata.Label7.Text = ""
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    ''' <summary>
    ''' This matches Vlfl2Headers apart from the wording of the Label6 note.
    ''' </summary>
    Public Sub Vlfl5Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 11)) * WeightFactor, 2)

            frmPipedata.Label2.Text = "Valve Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            frmPipedata.Label6.Text = "Weight based on 'SLB' check valves"
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub

    Public Sub Vlfl6Headers()
        Try
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass & " " & Face
            ' The weight comes from column 12 here, not column 11, and with no "N/A" check an
            ' unreadable entry shows as 0.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 12)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Valve Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ""

            ' Label7 is empty but is still given its bottom-right size and position.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    Public Sub Vlfl7Headers()
        Try
            ' The heading leaves out Face, unlike the layouts above.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            ' The weight is in column 16, because columns 11, 12 and 17 hold the bolt data used
            ' below.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 16)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Valve Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            ' The length from column 18 reaches FormatDim and ImperialiseWereNecessary only by way
            ' of TempString, since neither takes an argument. TempString must therefore hold the
            ' raw value before these calls and is read only after both have run.
            TempString = ActiveDba(1, MainSize, 18)
            FormatDim()
            ImperialiseWereNecessary()
            TempString = TempString & Inchsign

            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            ' The note gives the stud count from column 11, the size from column 17, the UNC
            ' alternative from column 12 and the formatted length. The doubled quote inserts a
            ' literal inch mark.
            frmPipedata.Label6.Text = "Stud Bolts: " & ActiveDba(1, MainSize, 11) & "qty x " & ActiveDba(1, MainSize, 17) & "  (or " & ActiveDba(1, MainSize, 12) & """ UNC)  x " & TempString & " Long"

            ' Label5 and then Label4 are stacked upward from Label6, 8 pixels apart, so each Top
            ' depends on the label below it already being placed.
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label5.Text = "Only the face-to-face dimension is standardized by ASME"
            frmPipedata.Label4.Top = frmPipedata.Label5.Top - frmPipedata.Label4.Height - 8
            frmPipedata.Label4.Text = "Steel Offset Seat Style"
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub


    Public Sub Vlfl8Headers()
        Try
            ' This uses the same heading and weight columns as Vlfl7Headers, without Face.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 16)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Valve Weight = " & TempString & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""

            TempString = ActiveDba(1, MainSize, 18)
            FormatDim()
            ImperialiseWereNecessary()
            TempString = TempString & Inchsign

            frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
            ' The bolt note uses the same columns 11, 17 and 12 as the stud bolt note, but gives
            ' no length.
            frmPipedata.Label6.Text = "Bolts: " & ActiveDba(1, MainSize, 11) & "qty x " & ActiveDba(1, MainSize, 17) & "  (or " & ActiveDba(1, MainSize, 12) & """ UNC)"
            ' The same bottom-up stacking applies here: Label6 must be placed before Label5, and
            ' Label5 before Label4.
            frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
            frmPipedata.Label5.Text = "Only the face-to-face dimension is standardized by ASME"
            frmPipedata.Label4.Top = frmPipedata.Label5.Top - frmPipedata.Label4.Height - 8
            frmPipedata.Label4.Text = "Steel Offset Seat Style"
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
End Module
