''' <summary>
''' Edits one pipe-data value in a small dialog, picking which one by the shared string ActiveData.
''' On load it reads the current value from shared variables, converting corrosion allowance and
''' flow rate to display units, and shows it in TextBox1. Button4 parses the text back, range-checks
''' temperatures and anchor distances by unit system, writes the shared variable, then calls
''' SaveSettings, Clicker and Close in that order. Any exception skips those three calls, shows a
''' unit-specific message and leaves the dialog open. Button3 closes without saving, and the other
''' click handlers here have no Handles clause.
''' </summary>
Public Class frmDataInput_Fxly

    ''' <summary>
    ''' Centers the dialog over frmPipedata, then sets the caption and starting text from
    ''' ActiveData. ActiveData must match one of the eight strings below exactly, or the caption and
    ''' text box stay empty.
    ''' </summary>
    Private Sub frmDataInputFxly_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Centers the dialog over frmPipedata. For example, a parent at Top 100 with Height 600
        ' and a dialog of Height 200 gives 100 + 300 - 100 = 300.
        Me.Top = frmPipedata.Top + (frmPipedata.Height / 2) - (Me.Height * 0.5)
        Me.Left = frmPipedata.Left + (frmPipedata.Width / 2) - (Me.Width * 0.5)


        ' Temperatures are shown rounded to whole degrees, which matches the Int truncation used
        ' when they are saved.
        If ActiveData = "Ambient Temperature" Then
            Me.Text = "Ambient Temperature " & Chr(176) & TempSign
            TextBox1.Text = Math.Round(AmbTemp, 0)


        End If

        If ActiveData = "Design Temperature" Then
            Me.Text = "Design Temperature " & Chr(176) & TempSign
            TextBox1.Text = Math.Round(DesTemp, 0)

        End If

        If ActiveData = "DistanceToAnchor" Then

            If Units = "Metric" Then
                Me.Text = "Distance To Anchor mm"

            Else

                Me.Text = "Distance To Anchor Inches"
            End If


            ' Both distance modes share the one Length variable, so the dialog always shows
            ' whatever distance was stored last, whichever mode it is in.
            TextBox1.Text = Length

        End If

        If ActiveData = "DistanceBetweenAnchors" Then

            If Units = "Metric" Then
                Me.Text = "Distance Between Anchors mm"

            Else

                Me.Text = "Distance Between Anchors Inches"
            End If

            TextBox1.Text = Length

        End If

        ' The wall thickness and pipe size inputs. Corrosion allowance is kept in inches and flow
        ' rate in gpm, so both are shown here in the units in use.
        If ActiveData = "Design Pressure" Then
            Me.Text = "Design Pressure " & PressureSign
            TextBox1.Text = DesignPressure
        End If
        If ActiveData = "Corrosion Allowance" Then
            Me.Text = "Corrosion Allowance"
            ' InvDimFactor here and the division by it in Button4_Click form an inverse pair. For
            ' example, with a factor of 2, a stored 0.1 shows as 0.2, and entering 0.2 stores 0.1
            ' again.
            TextBox1.Text = Val(CorrosionAllowance) * InvDimFactor
        End If
        If ActiveData = "Mill Tolerance" Then
            Me.Text = "Mill Tolerance %"
            TextBox1.Text = Val(MillTolerance)
        End If
        If ActiveData = "Flow Rate" Then
            Me.Text = "Flow Rate " & FlowRateSign
            ' The display is rounded to two places, but saving divides the shown text, so an
            ' unedited round trip can shift the value. For example, Flowrate 1 with a converter of
            ' 0.333 shows 0.33 and saves back as about 0.991.
            TextBox1.Text = Math.Round(Val(Flowrate) * FlowrateConverter, 2)
        End If

    End Sub


    ''' <summary>
    ''' Has the same body as the first part of Button4_Click but no Handles clause, and it lacks the
    ''' pressure, corrosion, tolerance and flow cases.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)

        Try

            If ActiveData = "Ambient Temperature" Then
                ' Int rounds toward negative infinity, so 12.7 becomes 12 and -3.5 becomes -4.
                ' Empty or non-numeric text throws here and goes to the Catch block.
                AmbTemp = Int(TextBox1.Text)
                ' And binds tighter than Or, so this reads as (Fahrenheit and above 700) or
                ' (Fahrenheit and below -100). For example, 750 in Fahrenheit sets AmbTemp to an
                ' empty string, while 750 in Celsius is caught by the next line instead.
                If DegUnits = "Fahrenheit" And AmbTemp > 700 Or DegUnits = "Fahrenheit" And AmbTemp < -100 Then AmbTemp = ""
                If DegUnits = "Celsius" And AmbTemp > 400 Or DegUnits = "Celsius" And AmbTemp < -80 Then AmbTemp = ""
            End If

            If ActiveData = "Design Temperature" Then
                DesTemp = Int(TextBox1.Text)
                If DegUnits = "Fahrenheit" And DesTemp > 700 Or DegUnits = "Fahrenheit" And DesTemp < -100 Then DesTemp = ""
                If DegUnits = "Celsius" And DesTemp > 400 Or DegUnits = "Celsius" And DesTemp < -80 Then DesTemp = ""
            End If

            If ActiveData = "DistanceToAnchor" Then

                ' Non-numeric text throws either at this assignment or at the numeric comparisons
                ' below, so it never reaches SaveSettings.
                Length = TextBox1.Text

                If Units = "Metric" And Length > 100000 Or Units = "Metric" And Length < 500 Then

                    Length = ""

                End If

                ' Only the exact strings "Metric" and "Imperial" trigger a range check. Any other
                ' Units value stores the text unchecked.
                If Units = "Imperial" And Length > 4000 Or Units = "Imperial" And Length < 20 Then

                    Length = ""

                End If


            End If

            If ActiveData = "DistanceBetweenAnchors" Then
                Length = TextBox1.Text

                If Units = "Metric" And Length > 200000 Or Units = "Metric" And Length < 1000 Then

                    Length = ""

                End If

                If Units = "Imperial" And Length > 8000 Or Units = "Imperial" And Length < 40 Then

                    Length = ""

                End If


            End If

            ' SaveSettings and Clicker run only after every assignment above has succeeded. Close
            ' comes last, so a throw from either call still lands in Catch with the dialog open.
            SaveSettings()

            Clicker()

            Me.Close()


        Catch

            ' Each message needs both ActiveData and the unit string to match exactly. With any
            ' other DegUnits or Units value, the Catch block shows nothing.
            If ActiveData = "Ambient Temperature" And DegUnits = "Fahrenheit" Or ActiveData = "Design Temperature" And DegUnits = "Fahrenheit" Then MsgBox("Please enter a numerical value between -100 and +700")

            If ActiveData = "Ambient Temperature" And DegUnits = "Celsius" Or ActiveData = "Design Temperature" And DegUnits = "Celsius" Then MsgBox("Please enter a numerical value between -80 and +400")

            If ActiveData = "DistanceToAnchor" And Units = "Metric" Then MsgBox("Please enter a numerical value between 500 and 100000 mm")

            If ActiveData = "DistanceToAnchor" And Units = "Imperial" Then MsgBox("Please enter a numerical value between 20 and 4000 Inches")

            If ActiveData = "DistanceBetweenAnchors" And Units = "Metric" Then MsgBox("Please enter a numerical value between 1000 and 200000 mm")

            If ActiveData = "DistanceBetweenAnchors" And Units = "Imperial" Then MsgBox("Please enter a numerical value between 40 and 8000 Inches")

        End Try


    End Sub


    ''' <summary>
    ''' Closes the dialog without touching any shared value, but it has no Handles clause.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs)

        Me.Close()

    End Sub


    Private Sub BtnClose_Click(sender As Object, e As EventArgs)

        Me.Close()

    End Sub


    ''' <summary>
    ''' Repeats Button1_Click line for line and also has no Handles clause.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs)

        Try


            If ActiveData = "Ambient Temperature" Then
                AmbTemp = Int(TextBox1.Text)
                If DegUnits = "Fahrenheit" And AmbTemp > 700 Or DegUnits = "Fahrenheit" And AmbTemp < -100 Then AmbTemp = ""
                If DegUnits = "Celsius" And AmbTemp > 400 Or DegUnits = "Celsius" And AmbTemp < -80 Then AmbTemp = ""
            End If


            If ActiveData = "Design Temperature" Then
                DesTemp = Int(TextBox1.Text)
                If DegUnits = "Fahrenheit" And DesTemp > 700 Or DegUnits = "Fahrenheit" And DesTemp < -100 Then DesTemp = ""
                If DegUnits = "Celsius" And DesTemp > 400 Or DegUnits = "Celsius" And DesTemp < -80 Then DesTemp = ""
            End If

            If ActiveData = "DistanceToAnchor" Then
                Length = TextBox1.Text

                If Units = "Metric" And Length > 100000 Or Units = "Metric" And Length < 500 Then

                    Length = ""

                End If

                If Units = "Imperial" And Length > 4000 Or Units = "Imperial" And Length < 20 Then

                    Length = ""

                End If


            End If

            If ActiveData = "DistanceBetweenAnchors" Then
                Length = TextBox1.Text

                If Units = "Metric" And Length > 200000 Or Units = "Metric" And Length < 1000 Then

                    Length = ""

                End If

                If Units = "Imperial" And Length > 8000 Or Units = "Imperial" And Length < 40 Then

                    Length = ""

                End If


            End If

            SaveSettings()

            Clicker()

            Me.Close()


        Catch

            If ActiveData = "Ambient Temperature" And DegUnits = "Fahrenheit" Or ActiveData = "Design Temperature" And DegUnits = "Fahrenheit" Then MsgBox("Please enter a numerical value between -100 and +700")

            If ActiveData = "Ambient Temperature" And DegUnits = "Celsius" Or ActiveData = "Design Temperature" And DegUnits = "Celsius" Then MsgBox("Please enter a numerical value between -80 and +400")

            If ActiveData = "DistanceToAnchor" And Units = "Metric" Then MsgBox("Please enter a numerical value between 500 and 100000 mm")

            If ActiveData = "DistanceToAnchor" And Units = "Imperial" Then MsgBox("Please enter a numerical value between 20 and 4000 Inches")

            If ActiveData = "DistanceBetweenAnchors" And Units = "Metric" Then MsgBox("Please enter a numerical value between 1000 and 200000 mm")

            If ActiveData = "DistanceBetweenAnchors" And Units = "Imperial" Then MsgBox("Please enter a numerical value between 40 and 8000 Inches")

        End Try


    End Sub


    ''' <summary>
    ''' Cancel path: closes the dialog without assigning anything or calling SaveSettings.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The wired save handler, and the only one that also writes Design Pressure, Corrosion
    ''' Allowance, Mill Tolerance and Flow Rate.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Try


            If ActiveData = "Ambient Temperature" Then
                AmbTemp = Int(TextBox1.Text)
                If DegUnits = "Fahrenheit" And AmbTemp > 700 Or DegUnits = "Fahrenheit" And AmbTemp < -100 Then AmbTemp = ""
                If DegUnits = "Celsius" And AmbTemp > 400 Or DegUnits = "Celsius" And AmbTemp < -80 Then AmbTemp = ""
            End If


            If ActiveData = "Design Temperature" Then
                DesTemp = Int(TextBox1.Text)
                If DegUnits = "Fahrenheit" And DesTemp > 700 Or DegUnits = "Fahrenheit" And DesTemp < -100 Then DesTemp = ""
                If DegUnits = "Celsius" And DesTemp > 400 Or DegUnits = "Celsius" And DesTemp < -80 Then DesTemp = ""
            End If

            If ActiveData = "DistanceToAnchor" Then
                Length = TextBox1.Text

                ' Distance To Anchor accepts 500 to 100000 mm or 20 to 4000 inches, half the span
                ' of Distance Between Anchors below.
                If Units = "Metric" And Length > 100000 Or Units = "Metric" And Length < 500 Then

                    Length = ""

                End If

                If Units = "Imperial" And Length > 4000 Or Units = "Imperial" And Length < 20 Then

                    Length = ""

                End If


            End If

            If ActiveData = "DistanceBetweenAnchors" Then
                Length = TextBox1.Text

                If Units = "Metric" And Length > 200000 Or Units = "Metric" And Length < 1000 Then

                    Length = ""

                End If

                If Units = "Imperial" And Length > 8000 Or Units = "Imperial" And Length < 40 Then

                    Length = ""

                End If


            End If

            ' Non-numeric text throws here, except for Mill Tolerance, which is read with Val.
            If ActiveData = "Design Pressure" Then DesignPressure = TextBox1.Text
            ' The text is converted to a number by the division and brought back to stored units,
            ' undoing the multiplication done in the Load handler.
            If ActiveData = "Corrosion Allowance" Then CorrosionAllowance = TextBox1.Text / InvDimFactor
            If ActiveData = "Mill Tolerance" Then MillTolerance = TextBox1.Text
            ' A FlowrateConverter of zero makes this division throw or give a non-finite result,
            ' depending on how the shared variables are typed.
            If ActiveData = "Flow Rate" Then Flowrate = TextBox1.Text / FlowrateConverter

            ' This is reached only when every branch above completed without an exception.
            SaveSettings()

            Clicker()

            Me.Close()


        Catch

            If ActiveData = "Ambient Temperature" And DegUnits = "Fahrenheit" Or ActiveData = "Design Temperature" And DegUnits = "Fahrenheit" Then MsgBox("Please enter a numerical value between -100 and +700")

            If ActiveData = "Ambient Temperature" And DegUnits = "Celsius" Or ActiveData = "Design Temperature" And DegUnits = "Celsius" Then MsgBox("Please enter a numerical value between -80 and +400")

            If ActiveData = "DistanceToAnchor" And Units = "Metric" Then MsgBox("Please enter a numerical value between 500 and 100000 mm")

            If ActiveData = "DistanceToAnchor" And Units = "Imperial" Then MsgBox("Please enter a numerical value between 20 and 4000 Inches")

            If ActiveData = "DistanceBetweenAnchors" And Units = "Metric" Then MsgBox("Please enter a numerical value between 1000 and 200000 mm")

            If ActiveData = "DistanceBetweenAnchors" And Units = "Imperial" Then MsgBox("Please enter a numerical value between 40 and 8000 Inches")

            ' Mill Tolerance is not named in any message, so a failure in that mode keeps the
            ' dialog open without a prompt.
            If ActiveData = "Design Pressure" Or ActiveData = "Corrosion Allowance" Or ActiveData = "Flow Rate" Then MsgBox("Please enter a numerical value")

        End Try


    End Sub


End Class
