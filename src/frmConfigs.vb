Public Class frmConfigs
    Private Sub frmConfigs_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' This runs on every way the form closes, including the title bar close button, so the
        ' settings form is no longer marked as open.
        SettingsFormOpen = False
    End Sub

    Private Sub frmConfigs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The size is set before centring, so the offsets below use 660 x 440.
        Me.Width = 660
        Me.Height = 440
        ' This centres the dialog on the main form. For example, a Top of 100 and a Height of 600
        ' gives 100 + 300 - 220 = 180.
        Me.Top = frmPipedata.Top + frmPipedata.Height / 2 - Me.Height / 2
        Me.Left = frmPipedata.Left + frmPipedata.Width / 2 - Me.Width / 2

        ' This removes the designer placeholder items before the unit-specific list is added.
        ComboBox1.Items.Clear()
        ' Units and Fractionize are compared as exact strings. If Units matches none of the cases,
        ' the list stays empty and the label keeps its designer text.
        If Units = "Imperial" And Fractionize = "No" Then
            Label2.Text = "Inches"

            ' Column 3 of Gap holds the inch value and column 2 the millimetre value, both indexed
            ' by the same GapIndex.
            ComboBox1.Text = Gap(GapIndex, 3)
            Dim items1() As String = {"1", "1.5", "2", "2.5", "3", "4", "6", "8"}
            ComboBox1.Items.AddRange(items1)
        End If
        If Units = "Imperial" And Fractionize = "Yes" Then
            Label2.Text = "Inches"
            ComboBox1.Text = Gap(GapIndex, 3)
            ' These are the same eight steps as the decimal inch list, written as fractions.
            Dim items3() As String = {"1", "1+1/2", "2", "2+1/2", "3", "4", "6", "8"}
            ComboBox1.Items.AddRange(items3)
        End If
        If Units = "Metric" Then
            Label2.Text = "Millimeters"
            ComboBox1.Text = Gap(GapIndex, 2)
            ' This list has the same number of entries as the inch lists, so an index stays valid
            ' when units change.
            Dim items2() As String = {"25", "40", "50", "65", "75", "100", "150", "200"}
            ComboBox1.Items.AddRange(items2)
        End If

        DesigConfigsLabels()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        If ConfigsOption1 = True Then
            If Units = "Imperial" Then      'IF units are in inches  and you change units to metric under the tab
                If ActiveTab = "Piwt1" Then     'convert inches values to new Units if user is on the weight tab
                    Convert_WT_Inch_to_Metric()
                End If
                TempTab = ActiveTab     'save values on the other tabs with imperial numbers
                ActiveTab = "Fxly1"
                LoadSettings()
                Length = 100000
                SaveSettings()
                ActiveTab = "Fxly2"
                LoadSettings()
                Length = 100000
                SaveSettings()
                ActiveTab = TempTab     'change length and save
                LoadSettings()
            End If
            DimFactor = 1
        Else    'Convert from inches to whaterver units you want to convert to
            If Units = "Metric" Then
                If ActiveTab = "Piwt1" Then     'Convert from metric to inches
                    Convert_WT_Metric_to_Inch()
                End If
                TempTab = ActiveTab
                ActiveTab = "Fxly1"
                LoadSettings()
                Length = 4000
                SaveSettings()
                ActiveTab = "Fxly2"
                LoadSettings()
                Length = 4000
                SaveSettings()
                ActiveTab = TempTab
                LoadSettings()
            End If

            Units = "Imperial"
        End If
        If ConfigsOption3 = True Then   'This is Pipe size chhanges inches to milimeters
            If ListUnits = "Millimeters" And ActiveTab = "Piwt1" Then
                Convert_Metric_to_Inch()
            End If
            ListUnits = "Inches"
            DimFactor = 25.4
            NPS = "NPS"
            DN = ""
            SaveSettings()
        Else        ' This is milimeters changes to inches first
            If ListUnits = "Inches" And ActiveTab = "Piwt1" Then
                Convert_Inch_to_Metric()
            End If
            ListUnits = "Millimeters"
            NPS = ""
            DN = "DN"
            SaveSettings()
        End If

        If ConfigsOption5 = True Then
            If DegUnits = "Fahrenheit" Then     'if your changing degrees to celsius, but length units to imperial and original units were imperial before the change
                '---------------------Internal Temp map during load button---------------------------------

                TempTab = ActiveTab     'save values on the other tabs with imperial numbers
                ActiveTab = "Fxly1"
                LoadSettings()
                DesTemp = (DesTemp - 32) / 1.8
                AmbTemp = (AmbTemp - 32) / 1.8
                SaveSettings()
                ActiveTab = "Fxly2"
                LoadSettings()
                DesTemp = (DesTemp - 32) / 1.8
                AmbTemp = (AmbTemp - 32) / 1.8
                SaveSettings()
                ActiveTab = TempTab     'change length and save
                LoadSettings()
                SaveSettings()

            End If
            DegUnits = "Celsius"
        Else        ' This is F
            If DegUnits = "Celsius" Then

                TempTab = ActiveTab     'save values on the other tabs with imperial numbers
                ActiveTab = "Fxly1"
                LoadSettings()
                DesTemp = DesTemp * 1.8 + 32
                AmbTemp = AmbTemp * 1.8 + 32
                SaveSettings()
                ActiveTab = "Fxly2"
                LoadSettings()
                DesTemp = DesTemp * 1.8 + 32
                AmbTemp = AmbTemp * 1.8 + 32
                SaveSettings()
                ActiveTab = TempTab     'change length and save
                LoadSettings()
                SaveSettings()

            End If
            DegUnits = "Fahrenheit"
        End If

        SaveSettings()
        ActiveComboStyle = ""

        SaveConfigs()           'save current settings
        LoadConfigs()

        Clicker()       'this normalizes the entries
        SettingsFormOpen = False
        Me.Close()
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs)
        SettingsFormOpen = False
        Me.Close()
    End Sub


    Private Sub Label3_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub PictureBox9_Click(sender As Object, e As EventArgs)
        SettingsFormOpen = False
    End Sub

    Private Sub Label13_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub Close_Click(sender As Object, e As EventArgs)
        SettingsFormOpen = False
        Me.Close()
    End Sub

    Private Sub BtnApply_Click(sender As Object, e As EventArgs)
        If ConfigsOption1 = True Then
            If Units = "Imperial" Then      'IF units are in inches  and you change units to metric under the tab
                If ActiveTab = "Piwt1" Then     'convert inches values to new Units if user is on the weight tab
                    Convert_WT_Inch_to_Metric()
                End If
                TempTab = ActiveTab     'save values on the other tabs with imperial numbers
                ActiveTab = "Fxly1"
                LoadSettings()
                Length = 100000
                SaveSettings()
                ActiveTab = "Fxly2"
                LoadSettings()
                Length = 100000
                SaveSettings()
                ActiveTab = TempTab     'change length and save
                LoadSettings()
                '---------------------Internal Temp map during load button---------------------------------

                TempTab = ActiveTab     'save values on the other tabs with imperial numbers
                ActiveTab = "Fxly1"
                LoadSettings()
                DesTemp = (DesTemp - 32) / 1.8
                AmbTemp = (AmbTemp - 32) / 1.8
                SaveSettings()
                ActiveTab = "Fxly2"
                LoadSettings()
                DesTemp = (DesTemp - 32) / 1.8
                AmbTemp = (AmbTemp - 32) / 1.8
                SaveSettings()
                ActiveTab = TempTab     'change length and save
                LoadSettings()
                SaveSettings()

            End If
            Units = "Metric"
            DimFactor = 1
        Else
            If Units = "Metric" Then
                If ActiveTab = "Piwt1" Then
                    Convert_WT_Metric_to_Inch()
                End If
                TempTab = ActiveTab
                ActiveTab = "Fxly1"
                LoadSettings()
                Length = 4000
                SaveSettings()
                ActiveTab = "Fxly2"
                LoadSettings()
                Length = 4000
                SaveSettings()
                ActiveTab = TempTab
                LoadSettings()
                TempTab = ActiveTab     'save values on the other tabs with imperial numbers
                ActiveTab = "Fxly1"
                LoadSettings()
                DesTemp = (DesTemp - 32) / 1.8
                AmbTemp = (AmbTemp - 32) / 1.8
                SaveSettings()
                ActiveTab = "Fxly2"
                LoadSettings()
                DesTemp = (DesTemp - 32) / 1.8
                AmbTemp = (AmbTemp - 32) / 1.8
                SaveSettings()
                ActiveTab = TempTab     'change length and save
                LoadSettings()
                SaveSettings()

            End If

            Units = "Imperial"
        End If
        If ConfigsOption3 = True Then   'This is Pipe size chhanges inches to milimeters
            If ListUnits = "Millimeters" And ActiveTab = "Piwt1" Then
                Convert_Metric_to_Inch()
            End If
            ListUnits = "Inches"
            DimFactor = 25.4
            NPS = "NPS"
            DN = ""
            SaveSettings()
        Else        ' This is milimeters changes to inches first
            If ListUnits = "Inches" And ActiveTab = "Piwt1" Then
                Convert_Inch_to_Metric()
            End If
            ListUnits = "Millimeters"
            NPS = ""
            DN = "DN"
            SaveSettings()
        End If

        If ConfigsOption5 = True Then
            If DegUnits = "Fahrenheit" Then     'if your changing degrees to celsius, but length units to imperial and original units were imperial before the change
                '---------------------Internal Temp map during load button---------------------------------

                TempTab = ActiveTab     'save values on the other tabs with imperial numbers
                ActiveTab = "Fxly1"
                LoadSettings()
                DesTemp = (DesTemp - 32) / 1.8
                AmbTemp = (AmbTemp - 32) / 1.8
                SaveSettings()
                ActiveTab = "Fxly2"
                LoadSettings()
                DesTemp = (DesTemp - 32) / 1.8
                AmbTemp = (AmbTemp - 32) / 1.8
                SaveSettings()
                ActiveTab = TempTab     'change length and save
                LoadSettings()
                SaveSettings()

            End If
            DegUnits = "Celsius"
        Else        ' This is F
            If DegUnits = "Celsius" Then

                TempTab = ActiveTab     'save values on the other tabs with imperial numbers
                ActiveTab = "Fxly1"
                LoadSettings()
                DesTemp = DesTemp * 1.8 + 32
                AmbTemp = AmbTemp * 1.8 + 32
                SaveSettings()
                ActiveTab = "Fxly2"
                LoadSettings()
                DesTemp = DesTemp * 1.8 + 32
                AmbTemp = AmbTemp * 1.8 + 32
                SaveSettings()
                ActiveTab = TempTab     'change length and save
                LoadSettings()
                SaveSettings()

            End If
            DegUnits = "Fahrenheit"
        End If

        SaveSettings()
        ActiveComboStyle = ""

        SaveConfigs()           'save current settings
        LoadConfigs()

        Clicker()       'this normalizes the entries
        SettingsFormOpen = False
        Me.Close()
    End Sub

    Private Sub Close2_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Close1_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Apply handler. Every change the dialog makes happens here, so Close leaves the stored
    ''' settings as they were. The blocks run in order: fraction flag, metric, imperial, then pipe
    ''' size units.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click      'This is the apply button
        ' This must come before the two unit blocks. The imperial block below also runs when
        ' Fractionize is "Yes", and the metric block resets it to "No".
        If Inch_Fractions.Checked = True Then       'changes bewteen inch fractions and non fraction inch
            Fractionize = "Yes"
        Else
            Fractionize = "No"
        End If

        If ISO_Metric.Checked = True Then               'converting inches into milimeters
            ' The conversion only runs when the stored units actually change, so pressing Apply
            ' twice with metric selected does not convert the values twice.
            If Units = "Imperial" Then      'IF units are in inches  and you change units to metric under the tab
                ' The Piwt1 values are converted only when Piwt1 is the active tab.
                If ActiveTab = "Piwt1" Then     'convert inches values to new Units if user is on the weight tab
                    Convert_WT_Inch_to_Metric()
                End If
                ' LoadSettings and SaveSettings here follow ActiveTab. The user's tab is kept in
                ' TempTab and restored before the last LoadSettings, so the form shows that tab's
                ' values again.
                TempTab = ActiveTab     'save values on the other tabs with imperial numbers
                ActiveTab = "Fxly1"
                LoadSettings()
                ' Length on both Fxly tabs is reset to a fixed value rather than converted.
                Length = 100000
                SaveSettings()
                ActiveTab = "Fxly2"
                LoadSettings()
                Length = 100000
                SaveSettings()
                ActiveTab = TempTab     'change length and save
                LoadSettings()
                '--------------------Convert Fahrenheit units to Celsius Internally---------------------------

                DesTemp = (DesTemp - 32) / 1.8
                AmbTemp = (AmbTemp - 32) / 1.8
                TempTab = ActiveTab     'save values on the other tabs with imperial numbers
                ' No LoadSettings runs between these saves, so Fxly1 and Fxly2 are saved with the
                ' temperatures just converted from the active tab.
                ActiveTab = "Fxly1"
                SaveSettings()

                ActiveTab = "Fxly2"
                SaveSettings()

                ActiveTab = TempTab     'change length and save
                LoadSettings()
                SaveSettings()

                '-----------------------------------------------------------------------------------------------

            End If
            DegUnits = "Celsius"
            Units = "Metric"
            GapIndex = GapIndex
            ' This can be overwritten below: with NPS selected, DimFactor ends at 25.4 even in
            ' metric.
            DimFactor = 1
            ' Fraction display only applies to inches. Setting it to "No" here also keeps the
            ' imperial block below from running.
            Fractionize = "No"

        End If

        ' Inch fractions count as imperial even when US_Customary_Units is not checked.
        If US_Customary_Units.Checked = True Or Fractionize = "Yes" Then
            If Units = "Metric" Then        'This just saves the new units into the text file
                If ActiveTab = "Piwt1" Then         'This is weight only we have to do the conversion for it internally abd not mathamatically by changing the values of the numbers on the form
                    Convert_WT_Metric_to_Inch()      'subroutine to change these numbers to inch in the Tab Weight only tab numbers
                End If
                TempTab = ActiveTab 'This saves the numbers int he inch tab there in non weight tabs
                ActiveTab = "Fxly1"
                LoadSettings()
                ' This is a fixed default length for the imperial case, not a converted value.
                Length = 4000
                SaveSettings()
                ActiveTab = "Fxly2"
                LoadSettings()
                Length = 4000
                SaveSettings()
                ActiveTab = TempTab
                LoadSettings()
                '--------------------Convert Celsius units to Fahrenheit Internally---------------------------

                DesTemp = DesTemp * 1.8 + 32
                AmbTemp = AmbTemp * 1.8 + 32
                TempTab = ActiveTab     'save values on the other tabs with imperial numbers
                ' As in the metric block, both Fxly tabs receive the temperatures converted from
                ' the active tab.
                ActiveTab = "Fxly1"
                SaveSettings()

                ActiveTab = "Fxly2"
                SaveSettings()

                ActiveTab = TempTab     'change length and save
                LoadSettings()
                SaveSettings()

                '-----------------------------------------------------------------------------------------------

            End If
            DegUnits = "Fahrenheit"
            Units = "Imperial"
        End If

        If NPS_Inches.Checked Then       'This ii inches being used
            If ListUnits = "Millimeters" And ActiveTab = "Piwt1" Then   'If you are on the weignt only page and the units are changing you have to write a sub to convert to units
                Convert_Metric_to_Inch()
            End If
            Dim UnitsChanged As Boolean = ListUnits <> "Inches"
            ListUnits = "Inches"
            ' 25.4 millimetres per inch.
            DimFactor = 25.4
            NPS = "NPS"
            DN = ""
            ' The Fswa tab pipe sizes are reset when ListUnits changes. Here they are set to 2 and 1
            ' in inches.
            If UnitsChanged Then
                TempTab = ActiveTab
                ActiveTab = "Fswa1"
                PipeNominalBore2 = 2
                PipeReducedSize = 1
                SaveSettings()
                ActiveTab = "Fswa2"
                PipeNominalBore2 = 2
                PipeReducedSize = 1
                SaveSettings()
                ActiveTab = TempTab
                SaveSettings()
            End If
        End If

        If DN_Millimeters.Checked Then
            If ListUnits = "Inches" And ActiveTab = "Piwt1" Then
                Convert_Inch_to_Metric()
            End If
            Dim UnitsChanged As Boolean = ListUnits <> "Millimeters"
            ListUnits = "Millimeters"
            NPS = ""
            DN = "DN"
            If UnitsChanged Then
                TempTab = ActiveTab
                ' The millimetre counterparts are 50 and 25.
                ActiveTab = "Fswa1"
                PipeNominalBore2 = 50
                PipeReducedSize = 25
                SaveSettings()
                ActiveTab = "Fswa2"
                PipeNominalBore2 = 50
                PipeReducedSize = 25
                SaveSettings()
                ActiveTab = TempTab
                SaveSettings()
            End If
        End If

        ' This saves the active tab again after all the tab switching, with the final unit values.
        SaveSettings()
        ActiveComboStyle = ""

        ' Saving and then reloading makes the in-memory configuration match what was just written.
        SaveConfigs()           'save current settings
        LoadConfigs()

        ' Clicker runs after LoadConfigs so it works with the reloaded settings.
        Clicker()       'this normalizes the entries
        ' FormClosing also clears this flag. Setting it here keeps it correct before Close
        ' returns.
        SettingsFormOpen = False
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        SettingsFormOpen = False
        Me.Close()
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub RadioButton1_CheckedChanged_1(sender As Object, e As EventArgs) Handles ISO_Metric.CheckedChanged
        A = A

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' SelectedIndex is 0-based while GapIndex is stored 1-based, so the first item gives 1. No
        ' selection (-1) gives 0.
        GapIndex = ComboBox1.SelectedIndex + 1
    End Sub

    Private Sub RadioButton1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs)
        A = A
    End Sub

    Private Sub RadioButton7_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub US_Customary_Units_CheckedChanged(sender As Object, e As EventArgs) Handles US_Customary_Units.CheckedChanged

    End Sub

    Private Sub ISO_Metric_CheckedChanged(sender As Object, e As EventArgs) Handles ISO_Metric.CheckedChanged

    End Sub

    Private Sub US_Customary_Units_Click(sender As Object, e As EventArgs) Handles US_Customary_Units.Click

    End Sub
End Class
