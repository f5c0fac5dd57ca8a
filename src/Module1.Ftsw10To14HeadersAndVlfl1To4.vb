' Sets up and labels pipe-data views on frmPipedata, all through module-level state shared with
' the rest of the module. Each FtswN_Headers method reads the ActiveDba row picked by MainSize and
' fills Label1 with a size title and Label2 with a weight. Some of them also copy cells selected
' by SmallSize into fixed columns, and each pins Label7 to the lower right above the status strip.
' Vlfl1 to Vlfl4 choose a valve table by units and ASMEClass, load it, keep MainSize in range and
' check the face-type cell. Only if that cell has data do they call the matching header routine
' and then GotoForm.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Partial Module Module1
    Public Sub Ftsw10_Headers()
        Try
            ' The reducing size comes from row 2, not the MainSize row, in column SmallSize + 4.
            ' Listed mixed fractions become decimals, so "1+1/2" becomes "1.5". Any other text
            ' passes through unchanged.
            A = ActiveDba(1, 2, SmallSize + 4) : Select Case A
                Case "0+1/8" : A = "0.125"
                Case "0+1/4" : A = "0.25"
                Case "0+3/8" : A = "0.375"
                Case "0+1/2" : A = "0.5"
                Case "0+3/4" : A = "0.75"
                Case "1+1/2" : A = "1.5"
                Case "2+1/2" : A = "2.5"
            End Select
            ' The title joins DN, the main size from column ListCol, the unit sign, " x ", the
            ' reducing size A, NPS, Title and Rating.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & A & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' Val gives 0 for blank or non-numeric text, so a missing weight shows as 0. For
            ' example, 10 kg times 2.20462 is 22.0462, which is shown as 22.05.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 4)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            ' These lines write into the shared table. Columns 7 to 9 of the MainSize row take the
            ' cells at SmallSize offsets 4, 12 and 20, which are eight apart. Each call overwrites
            ' them for the current SmallSize.
            ActiveDba(1, MainSize, 7) = ActiveDba(1, MainSize, SmallSize + 4)
            ActiveDba(1, MainSize, 8) = ActiveDba(1, MainSize, SmallSize + 12)
            ActiveDba(1, MainSize, 9) = ActiveDba(1, MainSize, SmallSize + 20)
            ' Labels 3 to 6 are cleared so text from an earlier view does not remain.
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = "ASME Unadopted"
            ' Label7 sits 8 pixels above the status strip, is half its width and ends 8 pixels
            ' from its right edge. With a strip at left 0 and width 800, the width is 400 and the
            ' left edge is 392.
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub
    Public Sub Ftsw11_Headers()
        Try
            ' Unlike Ftsw10, this table has no "2+1/2" mapping, so that text would appear as it
            ' is.
            A = ActiveDba(1, 2, SmallSize + 4) : Select Case A
                Case "0+1/8" : A = "0.125"
                Case "0+1/4" : A = "0.25"
                Case "0+3/8" : A = "0.375"
                Case "0+1/2" : A = "0.5"
                Case "0+3/4" : A = "0.75"
                Case "1+1/2" : A = "1.5"
            End Select
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & A & ListUnitsSign & NPS & " " & Title & " " & Rating
            ' The weight for this table is read from column 6.
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 6)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            ' Only two columns are copied here: offsets 4 and 14 go into columns 15 and 16.
            ActiveDba(1, MainSize, 15) = ActiveDba(1, MainSize, SmallSize + 4)
            ActiveDba(1, MainSize, 16) = ActiveDba(1, MainSize, SmallSize + 14)
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = "ASME Unadopted"
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub
    Public Sub Ftsw12_Headers()
        Try
            ' This table keeps the reducing size at offset SmallSize + 2.
            A = ActiveDba(1, 2, SmallSize + 2) : Select Case A
                Case "0+1/8" : A = "0.125"
                Case "0+1/4" : A = "0.25"
                Case "0+3/8" : A = "0.375"
                Case "0+1/2" : A = "0.5"
                Case "0+3/4" : A = "0.75"
                Case "1+1/2" : A = "1.5"
            End Select
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & " x " & A & ListUnitsSign & NPS & " " & Title & " " & Rating
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 4)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            ' Columns 37 to 39 take the cells at offsets 2, 12 and 22, which are ten apart.
            ActiveDba(1, MainSize, 37) = ActiveDba(1, MainSize, SmallSize + 2)
            ActiveDba(1, MainSize, 38) = ActiveDba(1, MainSize, SmallSize + 12)
            ActiveDba(1, MainSize, 39) = ActiveDba(1, MainSize, SmallSize + 22)
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = "ASME Unadopted"
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub
    Public Sub Ftsw13_Headers()
        Try
            ' The title has no reducing size, and the weight comes from column 5.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            TempString = Math.Round(Val(ActiveDba(1, MainSize, 5)) * WeightFactor, 2)
            frmPipedata.Label2.Text = "Weight =  " & TempString & " " & WeightSign
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = "ASME Unadopted"
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub
    Public Sub Ftsw14_Headers()
        Try
            ' No weight is shown, and Label7 shows ActivitySpecLong instead of the fixed caption.
            frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & Rating
            frmPipedata.Label2.Text = ""
            frmPipedata.Label3.Text = ""
            frmPipedata.Label4.Text = ""
            frmPipedata.Label5.Text = ""
            frmPipedata.Label6.Text = ""
            frmPipedata.Label7.Text = ActivitySpecLong
            frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
            frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
            frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Vlfl1 assigns its tab names in a different letter order from Vlfl2 and Vlfl3. TabbCount
    ''' gives this view's position among TabbQty views.
    ''' </summary>
    Public Sub Vlfl1()
        Try
            SubTab = "Vlfl1b" : SubSubTab = "Vlfl1a" : SubSubSubTab = "Vlfl1c"
            TabbCount = 1 : TabbQty = 8 : MinMainSize = 4
            ' The Imperial branch sets the inch sign and the kg-to-lb factor, and its table name
            ' uses an "_Imperial_" infix. The metric name joins the class with no separator. Both
            ' names drop the last character of ASMEClass, and an empty ASMEClass makes Mid's
            ' length -1, which throws and reaches the Catch.
            If Units = "Imperial" Then
                Inchsign = Chr(34) : WeightFactor = 2.20462 : WeightSign = "lb" : DataBaseName1 = "Vlv1_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg" : DataBaseName1 = "Vlv1" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            ' Sensor1 is the column checked below; FaceIndex 0 gives column 2.
            DataFolder1 = "Vlfl" : Sensor1 = 2 + FaceIndex : LoadDataBase1()
            ' With single-line If, every statement after Then is conditional, so settings are
            ' saved and Clicker runs only when MainSize changes. The maximum is applied first and
            ' the minimum second. If the table has fewer rows than MinMainSize, MainSize ends at
            ' MinMainSize.
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size" : frmPipedata.Btn2.ToolTipText = "ASME Class" : frmPipedata.Btn3.ToolTipText = "Face Type"
            DesigBtns()
            ' ChkType is set to "U_F_C_Z". The third ASME class choice is turned off both on its
            ' button and in ASMEClassEnabled.
            ChkType = "U_F_C_Z" : frmPipedata.Btn2_3.Enabled = False : ASMEClassEnabled(3) = False
            ' An empty or "N/A" face cell means no data for this size, class and face. The routine
            ' reports the error and leaves before the headers are drawn or the form is shown.
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClassFaceType() : Exit Sub
            ' The header routine needs the loaded table and the adjusted MainSize, so it must run
            ' after the steps above.
            Vlfl1Headers()
            GotoForm()
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub
    ''' <summary>
    ''' Vlfl2 has no Try block, so an exception here goes to its caller instead of ErrorCatch. Its
    ''' smallest allowed size index is 6, where Vlfl1 allows 4.
    ''' </summary>
    Public Sub Vlfl2()
        SubTab = "Vlfl2a" : SubSubTab = "Vlfl2b" : SubSubSubTab = "Vlfl2c"
        TabbCount = 2 : TabbQty = 8 : MinMainSize = 6
        If Units = "Imperial" Then
            Inchsign = Chr(34) : WeightFactor = 2.20462 : WeightSign = "lb" : DataBaseName1 = "Vlv2_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
        Else
            Inchsign = "" : WeightFactor = 1 : WeightSign = "kg" : DataBaseName1 = "Vlv2" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
        End If
        DataFolder1 = "Vlfl" : Sensor1 = 2 + FaceIndex : LoadDataBase1()
        If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
        If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
        frmPipedata.Btn1.ToolTipText = "Size" : frmPipedata.Btn2.ToolTipText = "ASME Class" : frmPipedata.Btn3.ToolTipText = "Face Type"
        DesigBtns()
        ChkType = "U_F_C_Z" : frmPipedata.Btn2_3.Enabled = False : ASMEClassEnabled(3) = False
        If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClassFaceType() : Exit Sub
        Vlfl2Headers()
        GotoForm()
    End Sub
    ''' <summary>
    ''' Vlfl3 follows the same steps as Vlfl2 but inside a Try block, using the "Vlv3" tables.
    ''' </summary>
    Public Sub Vlfl3()
        Try
            SubTab = "Vlfl3a" : SubSubTab = "Vlfl3b" : SubSubSubTab = "Vlfl3c"
            TabbCount = 3 : TabbQty = 8 : MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = Chr(34) : WeightFactor = 2.20462 : WeightSign = "lb" : DataBaseName1 = "Vlv3_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg" : DataBaseName1 = "Vlv3" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            DataFolder1 = "Vlfl" : Sensor1 = 2 + FaceIndex : LoadDataBase1()
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size" : frmPipedata.Btn2.ToolTipText = "ASME Class" : frmPipedata.Btn3.ToolTipText = "Face Type"
            DesigBtns()
            ChkType = "U_F_C_Z" : frmPipedata.Btn2_3.Enabled = False : ASMEClassEnabled(3) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClassFaceType() : Exit Sub
            Vlfl3Headers()
            GotoForm()
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub
    Public Sub Vlfl4()
        Try
            ' Only SubTab is set here, so SubSubTab and SubSubSubTab keep whatever values an
            ' earlier routine left.
            SubTab = "Vlfl4a"
            TabbCount = 4 : TabbQty = 8 : MinMainSize = 6
            If Units = "Imperial" Then
                Inchsign = Chr(34) : WeightFactor = 2.20462 : WeightSign = "lb" : DataBaseName1 = "Vlv4_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            Else
                Inchsign = "" : WeightFactor = 1 : WeightSign = "kg" : DataBaseName1 = "Vlv4" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
            End If
            DataFolder1 = "Vlfl" : Sensor1 = 2 + FaceIndex : LoadDataBase1()
            If MainSize > LineQtyDbase1 Then MainSize = LineQtyDbase1 : SaveSettings() : Clicker()
            If MainSize < MinMainSize Then MainSize = MinMainSize : SaveSettings() : Clicker()
            frmPipedata.Btn1.ToolTipText = "Size" : frmPipedata.Btn2.ToolTipText = "ASME Class" : frmPipedata.Btn3.ToolTipText = "Face Type"
            DesigBtns()
            ChkType = "U_F_C_Z" : frmPipedata.Btn2_3.Enabled = False : ASMEClassEnabled(3) = False
            If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then ErrorMessageSizeClassFaceType() : Exit Sub
            ' Vlfl4Headers runs only when the face cell check above has passed.
            Vlfl4Headers()
            GotoForm()
        Catch : ActiveSub = ActiveTab : ErrorCatch()
        End Try
    End Sub
End Module
