' Each public sub here prepares one flange, flange adaptor, flange aperture or orifice tab before
' the form shows it, using settings held in module-level state (Units, ASMEClass, Sch, FaceIndex,
' MainSize). Every sub follows the same order: it records the tab identity, picks unit labels and
' the weight factor, builds data source names from the class and schedule, loads the data, clamps
' MainSize, labels and adjusts the buttons, checks the lookup for the current size, and only then
' builds headers and calls GotoForm. Any exception jumps to the shared Catch, which copies
' ActiveTab into ActiveSub before calling ErrorCatch.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Windows.Forms
Imports System.Reflection
Imports System.Drawing.Text


Partial Module Module1

#Region "Flanges"
    ''' <summary>
    ''' Flanges tab five of seven. Its lookup column is fixed at 17, unlike Flan6 and Flan7, which
    ''' shift their column by FaceIndex.
    ''' </summary>
    Public Sub Flan5()
        Try
            SubTab = "Flan5a"
            TabbCount = 5
            TabbQty = 7
            MinMainSize = 6
            If Units = "Imperial" Then
                ' Imperial output gets an inch mark suffix and a weight factor of 2.20462, the
                ' pounds in one kilogram, while metric output keeps factor 1 and "kg".
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                ' Mid with length Len - 1 drops the last character of the class, so "150#" gives
                ' "FLG_Imperial_150" here or "Flg150" in the metric branch. An empty ASMEClass
                ' makes the length -1, Mid raises ArgumentException, and control goes to the
                ' Catch.
                DataBaseName1 = "FLG_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            ' DataBaseName3 always takes the metric-style name, whatever Units holds.
            DataBaseName3 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            DataFolder1 = "Flan"
            Sensor1 = 17
            ' The clamp below reads LineQtyDbase1 only after this load has run, so the load must
            ' stay first.
            LoadDataBase1()

            ' Order matters: the upper bound is applied first and the lower bound second, so if
            ' LineQtyDbase1 is below MinMainSize the result is MinMainSize. With LineQtyDbase1 =
            ' 20 and MainSize = 25, MainSize becomes 20 and then rises to 6 only if it were below
            ' 6. Each change is saved and followed by Clicker.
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

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            frmPipedata.Btn3.ToolTipText = "Face Type"

            DesigBtns()

            ' These class buttons are disabled after DesigBtns has run, so this is the state the
            ' tab leaves them in.
            frmPipedata.Btn2_3.Enabled = False
            frmPipedata.Btn2_5.Enabled = False
            frmPipedata.Btn2_7.Enabled = False

            ChkType = "U_F_C_Z"
            ' Both an empty cell and "N/A" count as no data for this size, class and face; the sub
            ' then shows the message and exits without building headers or switching the form.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Flan5_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Reads two sources, the flange data and the pipe data for the current schedule Sch. Because
    ''' the column is 12 + FaceIndex, a FaceIndex of 2 gives column 14, one higher than Flan7 gives
    ''' for the same FaceIndex.
    ''' </summary>
    Public Sub Flan6()
        Try
            SubTab = "Flan6"
            TabbCount = 6
            TabbQty = 7
            MinMainSize = 6

            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "FLG_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
                ' The pipe name appends Sch unchanged, for example "Pipe_Imperial_STD" or
                ' "PipeSTD".
                DataBaseName2 = "Pipe_Imperial_" & Sch
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
                DataBaseName2 = "Pipe" & Sch
            End If
            DataFolder1 = "Flan"
            Sensor1 = 12 + FaceIndex
            LoadDataBase1()
            DataFolder2 = "Pipe"
            Sensor2 = 4
            ' Only LineQtyDbase1 is used for the size clamp; the pipe source's own range is not
            ' checked here.
            LoadDataBase2()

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

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            frmPipedata.Btn3.ToolTipText = "Schedule"

            DesigBtns()

            ChkType = "U_C_S_Z"
            ' Unlike the other subs, only "N/A" is rejected here and an empty cell passes, but
            ' both the flange and the pipe lookups are tested.
            If ActiveDba(1, MainSize, Sensor1) = "N/A" Or ActiveDba(2, MainSize, Sensor2) = "N/A" Then
                ErrorMessageSizeClass()
                Exit Sub
            End If

            Flan6_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Uses four sources: flange and pipe in the selected units, plus metric-named flange and pipe
    ''' copies in sources three and four.
    ''' </summary>
    Public Sub Flan7()
        Try
            SubTab = "Flan7a"
            TabbCount = 7
            TabbQty = 7
            MinMainSize = 6

            ' Sch is forced to "STD" before any name is built, overwriting whatever schedule was
            ' selected, so every pipe source here is the standard schedule.
            Sch = "STD"

            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "FLG_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
                DataBaseName2 = "Pipe_Imperial_" & Sch
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
                DataBaseName2 = "Pipe" & Sch
            End If

            DataBaseName3 = "Flg" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            DataBaseName4 = "Pipe" & Sch

            DataFolder1 = "Flan"
            DataFolder2 = "Pipe"
            DataFolder3 = "Flan"
            DataFolder4 = "Pipe"

            ' Sources one and three share column 11 + FaceIndex, and sources two and four share
            ' column 4, so paired sources are read at the same position.
            Sensor1 = 11 + FaceIndex
            Sensor2 = 4
            Sensor3 = 11 + FaceIndex
            Sensor4 = 4

            LoadDataBase1()
            LoadDataBase2()
            LoadDataBase3()
            LoadDataBase4()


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

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            frmPipedata.Btn3.ToolTipText = "Face Type"

            DesigBtns()

            ChkType = "U_C_Z"
            ' Only source one is checked for the current size; sources two to four are not
            ' validated before the headers are built.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Flan7_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
#End Region

#Region "Flange Adaptors"
    ''' <summary>
    ''' Adaptor tab one of two. MinMainSize of 27 means any stored size below 27 is raised to 27 on
    ''' entry.
    ''' </summary>
    Public Sub Flaa1()
        Try
            SubTab = "Flaa1a"
            TabbCount = 1
            TabbQty = 2
            MinMainSize = 27

            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Fla_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Fla" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            ' Here the column is set before DataFolder1, the reverse of the flange subs; both are
            ' assignments made before LoadDataBase1, so the order between them has no effect in
            ' this code.
            Sensor1 = 11 + FaceIndex
            DataFolder1 = "Flaa"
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

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            frmPipedata.Btn3.ToolTipText = "Face Type"

            DesigBtns()

            ChkType = "U_F_C_Z"
            ' Classes six and seven are blocked twice: the buttons are disabled and
            ' ASMEClassEnabled keeps the string "False" for those indexes.
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = "False"
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = "False"
            ' With class "150#", the second face-type button is also disabled.
            If ASMEClass = "150#" Then
                frmPipedata.Btn3_2.Enabled = False
            End If
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Flaa1_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Matches Flaa1 step for step, differing only in tab number, SubTab value and header routine.
    ''' </summary>
    Public Sub Flaa2()
        Try
            SubTab = "Flaa2a"
            TabbCount = 2
            TabbQty = 2
            MinMainSize = 27

            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Fla_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Fla" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            Sensor1 = 11 + FaceIndex
            DataFolder1 = "Flaa"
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

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            frmPipedata.Btn3.ToolTipText = "Face Type"

            DesigBtns()

            ChkType = "U_F_C_Z"
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = "False"
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = "False"
            If ASMEClass = "150#" Then
                frmPipedata.Btn3_2.Enabled = False
            End If
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Flaa2_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
#End Region

#Region "Flange, Aperature"
    ''' <summary>
    ''' Aperture tab one of two. No tooltip is given to Btn3 here, unlike the flange and adaptor
    ''' subs.
    ''' </summary>
    Public Sub Flap1()
        Try
            SubTab = "Flap1a"
            TabbCount = 1
            TabbQty = 2
            MinMainSize = 27

            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "FlgAp_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "FlgAp" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            ' The column depends on FaceIndex even though no face-type tooltip is set on this tab.
            Sensor1 = 11 + FaceIndex
            DataFolder1 = "Flap"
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

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"

            DesigBtns()

            ' The empty-or-"N/A" test below shows the size, class and face message even though
            ' ChkType here leaves out the F part.
            ChkType = "U_C_Z"
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = "False"
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = "False"
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Flap1_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as Flap1, changing only TabbCount, SubTab and the header routine.
    ''' </summary>
    Public Sub Flap2()
        Try
            SubTab = "Flap2a"

            TabbCount = 2
            TabbQty = 2
            MinMainSize = 27

            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "FlgAp_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "FlgAp" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            Sensor1 = 11 + FaceIndex
            DataFolder1 = "Flap"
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

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"

            DesigBtns()

            ChkType = "U_C_Z"
            frmPipedata.Btn2_6.Enabled = False
            ASMEClassEnabled(6) = "False"
            frmPipedata.Btn2_7.Enabled = False
            ASMEClassEnabled(7) = "False"
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClassFaceType()
                Exit Sub
            End If

            Flap2_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
#End Region

#Region "Orifice"
    ''' <summary>
    ''' Orifice tab one of three, reading only source one at fixed column 4, with a minimum size of
    ''' 8.
    ''' </summary>
    Public Sub Orif1()
        Try
            SubTab = "Orif1a"

            TabbCount = 1
            TabbQty = 3
            MinMainSize = 8

            If Units = "Imperial" Then
                Inchsign = """"
                WeightFactor = 2.20462
                WeightSign = "lb"
                DataBaseName1 = "Orif_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = ""
                WeightFactor = 1
                WeightSign = "kg"
                DataBaseName1 = "Orif" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If

            Sensor1 = 4
            DataFolder1 = "Orif"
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

            frmPipedata.Btn1.ToolTipText = "Size"
            frmPipedata.Btn2.ToolTipText = "ASME Class"
            frmPipedata.Btn3.ToolTipText = "Face Type"

            DesigBtns()
            ChkType = "U_F_C_Z"
            ' Classes one and three are disabled both on the buttons and in ASMEClassEnabled.
            frmPipedata.Btn2_1.Enabled = False
            ASMEClassEnabled(1) = "False"
            frmPipedata.Btn2_3.Enabled = False
            ASMEClassEnabled(3) = "False"

            ' For "300#" the face-type button and its status label are hidden and SubTab drops its
            ' trailing "a", so this class runs under a different SubTab from other classes.
            If ASMEClass = "300#" Then
                frmPipedata.Btn3.Visible = False
                frmPipedata.StatusStrip_Btn3_Label.Visible = False
                SubTab = "Orif1"
            End If

            ' An empty or "N/A" cell shows the size and class message, not the face-type one, and
            ' the sub exits before building headers.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
                ErrorMessageSizeClass()
                Exit Sub
            End If

            Orif1_Headers()
            GotoForm()
        Catch
            ActiveSub = ActiveTab
            ErrorCatch()
        End Try
    End Sub
#End Region


End Module
