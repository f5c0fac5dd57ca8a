Partial Class frmPipedata
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPipedata))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFlanges = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlangeTab1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlangeTab2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlangeTab3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlangeTab4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlangeTab5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlangeTab6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlangeTab7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlangeTab8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlangeTab10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlangeTab9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlangeTab11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFittings = New System.Windows.Forms.ToolStripMenuItem()
        Me.FittingTab1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FittingTab2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FittingTab3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwageAndPipeNipplesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGaskets = New System.Windows.Forms.ToolStripMenuItem()
        Me.GasketTab1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GasketTab2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GasketTab3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuValves = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValveTab1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValveTab2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValveTab3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValveTab4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLineBlanks = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPipe = New System.Windows.Forms.ToolStripMenuItem()
        Me.PipeTab1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PipeTab2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWeldedBranches = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNuts = New System.Windows.Forms.ToolStripMenuItem()
        Me.UNCNutsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ISONutsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStrainers = New System.Windows.Forms.ToolStripMenuItem()
        Me.StrainersTab1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StrainersTab2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StrainersTab3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StrainersTab4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StrainersTab5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuASMEComposite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSpacing = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSafeSpans = New System.Windows.Forms.ToolStripMenuItem()
        Me.RackSpansToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcessAreaSpansToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPipeFlexibility = New System.Windows.Forms.ToolStripMenuItem()
        Me.PipeLoopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DistanceToFirstGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFlangeSafePressure = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWallThicknesCalculator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPipeSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCheckForUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton5 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Combo1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Combo1_Tab1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo1_Tab26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.Btn1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Btn1_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn1_44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Btn2_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn2_44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Btn3_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn3_44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Btn4_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn4_44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn5 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Btn5_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn5_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn5_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn5_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn5_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn5_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn5_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn5_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn5_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn6 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Btn6_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn6_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn6_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn6_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn6_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn6_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn6_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn6_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn6_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripComboBox6 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripTextBox3 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripStatusLabel9 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripStatusLabel10 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip3 = New System.Windows.Forms.StatusStrip()
        Me.StatusStrip_Tab_Label = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_Btn1_Label = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_Btn2_Label = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_Btn3_Label = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_Btn4_Label = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_Btn5_Label = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_Btn6_Label = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDialog2 = New System.Windows.Forms.PrintDialog()
        Me.PrintForm2 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.StatusStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Menu
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.AboutToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(1444, 31)
        Me.MenuStrip1.Stretch = False
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.AutoSize = False
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFlanges, Me.mnuFittings, Me.mnuGaskets, Me.mnuValves, Me.mnuLineBlanks, Me.mnuPipe, Me.mnuWeldedBranches, Me.mnuNuts, Me.mnuStrainers, Me.mnuASMEComposite, Me.mnuSpacing, Me.mnuSafeSpans, Me.mnuPipeFlexibility, Me.mnuFlangeSafePressure, Me.mnuWallThicknesCalculator, Me.mnuPipeSize, Me.mnuCheckForUpdates, Me.ExitToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(94, 31)
        Me.OptionsToolStripMenuItem.Text = "Menu"
        '
        'mnuFlanges
        '
        Me.mnuFlanges.BackColor = System.Drawing.SystemColors.Control
        Me.mnuFlanges.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.mnuFlanges.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FlangeTab1, Me.FlangeTab2, Me.FlangeTab3, Me.FlangeTab4, Me.FlangeTab5, Me.FlangeTab6, Me.FlangeTab7, Me.FlangeTab8, Me.FlangeTab10, Me.FlangeTab9, Me.FlangeTab11})
        Me.mnuFlanges.Image = CType(resources.GetObject("mnuFlanges.Image"), System.Drawing.Image)
        Me.mnuFlanges.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.mnuFlanges.Name = "mnuFlanges"
        Me.mnuFlanges.Size = New System.Drawing.Size(239, 22)
        Me.mnuFlanges.Text = "Flanges"
        '
        'FlangeTab1
        '
        Me.FlangeTab1.Image = CType(resources.GetObject("FlangeTab1.Image"), System.Drawing.Image)
        Me.FlangeTab1.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FlangeTab1.Name = "FlangeTab1"
        Me.FlangeTab1.Size = New System.Drawing.Size(240, 22)
        Me.FlangeTab1.Text = "ASME B16.5 Flanges"
        '
        'FlangeTab2
        '
        Me.FlangeTab2.Image = CType(resources.GetObject("FlangeTab2.Image"), System.Drawing.Image)
        Me.FlangeTab2.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FlangeTab2.Name = "FlangeTab2"
        Me.FlangeTab2.Size = New System.Drawing.Size(240, 22)
        Me.FlangeTab2.Text = "ASME B16.47 Series A Flanges"
        '
        'FlangeTab3
        '
        Me.FlangeTab3.Image = CType(resources.GetObject("FlangeTab3.Image"), System.Drawing.Image)
        Me.FlangeTab3.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FlangeTab3.Name = "FlangeTab3"
        Me.FlangeTab3.Size = New System.Drawing.Size(240, 22)
        Me.FlangeTab3.Text = "ASME B16.47 Series B Flanges"
        '
        'FlangeTab4
        '
        Me.FlangeTab4.Image = CType(resources.GetObject("FlangeTab4.Image"), System.Drawing.Image)
        Me.FlangeTab4.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FlangeTab4.Name = "FlangeTab4"
        Me.FlangeTab4.Size = New System.Drawing.Size(240, 22)
        Me.FlangeTab4.Text = "ASME Orifice Flanges"
        '
        'FlangeTab5
        '
        Me.FlangeTab5.Image = CType(resources.GetObject("FlangeTab5.Image"), System.Drawing.Image)
        Me.FlangeTab5.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FlangeTab5.Name = "FlangeTab5"
        Me.FlangeTab5.Size = New System.Drawing.Size(240, 22)
        Me.FlangeTab5.Text = "API Type 6B Flanges"
        '
        'FlangeTab6
        '
        Me.FlangeTab6.Image = CType(resources.GetObject("FlangeTab6.Image"), System.Drawing.Image)
        Me.FlangeTab6.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FlangeTab6.Name = "FlangeTab6"
        Me.FlangeTab6.Size = New System.Drawing.Size(240, 22)
        Me.FlangeTab6.Text = "API Type 6BX Flanges"
        '
        'FlangeTab7
        '
        Me.FlangeTab7.Image = CType(resources.GetObject("FlangeTab7.Image"), System.Drawing.Image)
        Me.FlangeTab7.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FlangeTab7.Name = "FlangeTab7"
        Me.FlangeTab7.Size = New System.Drawing.Size(240, 22)
        Me.FlangeTab7.Text = "ASME Reducing Flanges"
        '
        'FlangeTab8
        '
        Me.FlangeTab8.Image = CType(resources.GetObject("FlangeTab8.Image"), System.Drawing.Image)
        Me.FlangeTab8.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FlangeTab8.Name = "FlangeTab8"
        Me.FlangeTab8.Size = New System.Drawing.Size(240, 22)
        Me.FlangeTab8.Text = "ASME Compact Flanges"
        '
        'FlangeTab10
        '
        Me.FlangeTab10.Image = CType(resources.GetObject("FlangeTab10.Image"), System.Drawing.Image)
        Me.FlangeTab10.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FlangeTab10.Name = "FlangeTab10"
        Me.FlangeTab10.Size = New System.Drawing.Size(240, 22)
        Me.FlangeTab10.Text = "Hub and Clamp"
        '
        'FlangeTab9
        '
        Me.FlangeTab9.Image = CType(resources.GetObject("FlangeTab9.Image"), System.Drawing.Image)
        Me.FlangeTab9.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FlangeTab9.Name = "FlangeTab9"
        Me.FlangeTab9.Size = New System.Drawing.Size(240, 22)
        Me.FlangeTab9.Text = "EN 1092-1 Flanges"
        '
        'FlangeTab11
        '
        Me.FlangeTab11.Image = CType(resources.GetObject("FlangeTab11.Image"), System.Drawing.Image)
        Me.FlangeTab11.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FlangeTab11.Name = "FlangeTab11"
        Me.FlangeTab11.Size = New System.Drawing.Size(240, 22)
        Me.FlangeTab11.Text = "BS 10 Flanges"
        '
        'mnuFittings
        '
        Me.mnuFittings.BackColor = System.Drawing.SystemColors.Control
        Me.mnuFittings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FittingTab1, Me.FittingTab2, Me.FittingTab3, Me.SwageAndPipeNipplesToolStripMenuItem})
        Me.mnuFittings.Image = CType(resources.GetObject("mnuFittings.Image"), System.Drawing.Image)
        Me.mnuFittings.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.mnuFittings.Name = "mnuFittings"
        Me.mnuFittings.Size = New System.Drawing.Size(239, 22)
        Me.mnuFittings.Text = "Fittings"
        '
        'FittingTab1
        '
        Me.FittingTab1.Image = CType(resources.GetObject("FittingTab1.Image"), System.Drawing.Image)
        Me.FittingTab1.Name = "FittingTab1"
        Me.FittingTab1.Size = New System.Drawing.Size(204, 22)
        Me.FittingTab1.Text = "Buttwelded Fittings"
        '
        'FittingTab2
        '
        Me.FittingTab2.Image = CType(resources.GetObject("FittingTab2.Image"), System.Drawing.Image)
        Me.FittingTab2.Name = "FittingTab2"
        Me.FittingTab2.Size = New System.Drawing.Size(204, 22)
        Me.FittingTab2.Text = "Threaded Fittings"
        '
        'FittingTab3
        '
        Me.FittingTab3.Image = CType(resources.GetObject("FittingTab3.Image"), System.Drawing.Image)
        Me.FittingTab3.Name = "FittingTab3"
        Me.FittingTab3.Size = New System.Drawing.Size(204, 22)
        Me.FittingTab3.Text = "Socketwelded Fittings"
        '
        'SwageAndPipeNipplesToolStripMenuItem
        '
        Me.SwageAndPipeNipplesToolStripMenuItem.Image = CType(resources.GetObject("SwageAndPipeNipplesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SwageAndPipeNipplesToolStripMenuItem.Name = "SwageAndPipeNipplesToolStripMenuItem"
        Me.SwageAndPipeNipplesToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.SwageAndPipeNipplesToolStripMenuItem.Text = "Swage and Pipe Nipples"
        '
        'mnuGaskets
        '
        Me.mnuGaskets.BackColor = System.Drawing.SystemColors.Control
        Me.mnuGaskets.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GasketTab1, Me.GasketTab2, Me.GasketTab3})
        Me.mnuGaskets.Image = CType(resources.GetObject("mnuGaskets.Image"), System.Drawing.Image)
        Me.mnuGaskets.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.mnuGaskets.Name = "mnuGaskets"
        Me.mnuGaskets.Size = New System.Drawing.Size(239, 22)
        Me.mnuGaskets.Text = "Gaskets"
        '
        'GasketTab1
        '
        Me.GasketTab1.Image = CType(resources.GetObject("GasketTab1.Image"), System.Drawing.Image)
        Me.GasketTab1.Name = "GasketTab1"
        Me.GasketTab1.Size = New System.Drawing.Size(205, 22)
        Me.GasketTab1.Text = "Nonmetallic Flat Gaskets"
        '
        'GasketTab2
        '
        Me.GasketTab2.Image = CType(resources.GetObject("GasketTab2.Image"), System.Drawing.Image)
        Me.GasketTab2.Name = "GasketTab2"
        Me.GasketTab2.Size = New System.Drawing.Size(205, 22)
        Me.GasketTab2.Text = "Spiral-Wound Gaskets"
        '
        'GasketTab3
        '
        Me.GasketTab3.Image = CType(resources.GetObject("GasketTab3.Image"), System.Drawing.Image)
        Me.GasketTab3.Name = "GasketTab3"
        Me.GasketTab3.Size = New System.Drawing.Size(205, 22)
        Me.GasketTab3.Text = "Ring-Joint Gaskets"
        '
        'mnuValves
        '
        Me.mnuValves.BackColor = System.Drawing.SystemColors.Control
        Me.mnuValves.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ValveTab1, Me.ValveTab2, Me.ValveTab3, Me.ValveTab4})
        Me.mnuValves.Image = CType(resources.GetObject("mnuValves.Image"), System.Drawing.Image)
        Me.mnuValves.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.mnuValves.Name = "mnuValves"
        Me.mnuValves.Size = New System.Drawing.Size(239, 22)
        Me.mnuValves.Text = "Valves"
        '
        'ValveTab1
        '
        Me.ValveTab1.Image = CType(resources.GetObject("ValveTab1.Image"), System.Drawing.Image)
        Me.ValveTab1.Name = "ValveTab1"
        Me.ValveTab1.Size = New System.Drawing.Size(190, 22)
        Me.ValveTab1.Text = "Flanged Valves"
        '
        'ValveTab2
        '
        Me.ValveTab2.Image = CType(resources.GetObject("ValveTab2.Image"), System.Drawing.Image)
        Me.ValveTab2.Name = "ValveTab2"
        Me.ValveTab2.Size = New System.Drawing.Size(190, 22)
        Me.ValveTab2.Text = "Buttwelded Valves"
        '
        'ValveTab3
        '
        Me.ValveTab3.Image = CType(resources.GetObject("ValveTab3.Image"), System.Drawing.Image)
        Me.ValveTab3.Name = "ValveTab3"
        Me.ValveTab3.Size = New System.Drawing.Size(190, 22)
        Me.ValveTab3.Text = "Threaded Valves"
        '
        'ValveTab4
        '
        Me.ValveTab4.Image = CType(resources.GetObject("ValveTab4.Image"), System.Drawing.Image)
        Me.ValveTab4.Name = "ValveTab4"
        Me.ValveTab4.Size = New System.Drawing.Size(190, 22)
        Me.ValveTab4.Text = "Socketwelded Valves"
        '
        'mnuLineBlanks
        '
        Me.mnuLineBlanks.Image = CType(resources.GetObject("mnuLineBlanks.Image"), System.Drawing.Image)
        Me.mnuLineBlanks.ImageTransparentColor = System.Drawing.Color.Lime
        Me.mnuLineBlanks.Name = "mnuLineBlanks"
        Me.mnuLineBlanks.Size = New System.Drawing.Size(239, 22)
        Me.mnuLineBlanks.Text = "Line Blanks"
        '
        'mnuPipe
        '
        Me.mnuPipe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PipeTab1, Me.PipeTab2})
        Me.mnuPipe.Image = CType(resources.GetObject("mnuPipe.Image"), System.Drawing.Image)
        Me.mnuPipe.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.mnuPipe.Name = "mnuPipe"
        Me.mnuPipe.Size = New System.Drawing.Size(239, 22)
        Me.mnuPipe.Text = "Pipe"
        '
        'PipeTab1
        '
        Me.PipeTab1.Image = CType(resources.GetObject("PipeTab1.Image"), System.Drawing.Image)
        Me.PipeTab1.Name = "PipeTab1"
        Me.PipeTab1.Size = New System.Drawing.Size(197, 22)
        Me.PipeTab1.Text = "Pipe by Schedule"
        '
        'PipeTab2
        '
        Me.PipeTab2.Image = CType(resources.GetObject("PipeTab2.Image"), System.Drawing.Image)
        Me.PipeTab2.Name = "PipeTab2"
        Me.PipeTab2.Size = New System.Drawing.Size(197, 22)
        Me.PipeTab2.Text = "Pipe by Wall Thickness"
        '
        'mnuWeldedBranches
        '
        Me.mnuWeldedBranches.Image = CType(resources.GetObject("mnuWeldedBranches.Image"), System.Drawing.Image)
        Me.mnuWeldedBranches.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.mnuWeldedBranches.Name = "mnuWeldedBranches"
        Me.mnuWeldedBranches.Size = New System.Drawing.Size(239, 22)
        Me.mnuWeldedBranches.Text = "Welded Branches"
        '
        'mnuNuts
        '
        Me.mnuNuts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UNCNutsToolStripMenuItem, Me.ISONutsToolStripMenuItem})
        Me.mnuNuts.Image = CType(resources.GetObject("mnuNuts.Image"), System.Drawing.Image)
        Me.mnuNuts.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.mnuNuts.Name = "mnuNuts"
        Me.mnuNuts.Size = New System.Drawing.Size(239, 22)
        Me.mnuNuts.Text = "Nuts"
        '
        'UNCNutsToolStripMenuItem
        '
        Me.UNCNutsToolStripMenuItem.Image = CType(resources.GetObject("UNCNutsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UNCNutsToolStripMenuItem.Name = "UNCNutsToolStripMenuItem"
        Me.UNCNutsToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.UNCNutsToolStripMenuItem.Text = "UNC Nuts"
        '
        'ISONutsToolStripMenuItem
        '
        Me.ISONutsToolStripMenuItem.Image = CType(resources.GetObject("ISONutsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ISONutsToolStripMenuItem.Name = "ISONutsToolStripMenuItem"
        Me.ISONutsToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.ISONutsToolStripMenuItem.Text = "ISO Nuts"
        '
        'mnuStrainers
        '
        Me.mnuStrainers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StrainersTab1, Me.StrainersTab2, Me.StrainersTab3, Me.StrainersTab4, Me.StrainersTab5})
        Me.mnuStrainers.Image = CType(resources.GetObject("mnuStrainers.Image"), System.Drawing.Image)
        Me.mnuStrainers.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.mnuStrainers.Name = "mnuStrainers"
        Me.mnuStrainers.Size = New System.Drawing.Size(239, 22)
        Me.mnuStrainers.Text = "Strainers"
        '
        'StrainersTab1
        '
        Me.StrainersTab1.Image = CType(resources.GetObject("StrainersTab1.Image"), System.Drawing.Image)
        Me.StrainersTab1.Name = "StrainersTab1"
        Me.StrainersTab1.Size = New System.Drawing.Size(207, 22)
        Me.StrainersTab1.Text = "Y Type Strainer"
        '
        'StrainersTab2
        '
        Me.StrainersTab2.Image = CType(resources.GetObject("StrainersTab2.Image"), System.Drawing.Image)
        Me.StrainersTab2.Name = "StrainersTab2"
        Me.StrainersTab2.Size = New System.Drawing.Size(207, 22)
        Me.StrainersTab2.Text = "Basket Type Strainer"
        '
        'StrainersTab3
        '
        Me.StrainersTab3.Image = CType(resources.GetObject("StrainersTab3.Image"), System.Drawing.Image)
        Me.StrainersTab3.Name = "StrainersTab3"
        Me.StrainersTab3.Size = New System.Drawing.Size(207, 22)
        Me.StrainersTab3.Text = "Witch Hat Type Strainer"
        '
        'StrainersTab4
        '
        Me.StrainersTab4.Image = CType(resources.GetObject("StrainersTab4.Image"), System.Drawing.Image)
        Me.StrainersTab4.Name = "StrainersTab4"
        Me.StrainersTab4.Size = New System.Drawing.Size(207, 22)
        Me.StrainersTab4.Text = "Top Hat Type Strainer"
        '
        'StrainersTab5
        '
        Me.StrainersTab5.Image = CType(resources.GetObject("StrainersTab5.Image"), System.Drawing.Image)
        Me.StrainersTab5.Name = "StrainersTab5"
        Me.StrainersTab5.Size = New System.Drawing.Size(207, 22)
        Me.StrainersTab5.Text = "Bath Tub Type Strainer"
        '
        'mnuASMEComposite
        '
        Me.mnuASMEComposite.Image = CType(resources.GetObject("mnuASMEComposite.Image"), System.Drawing.Image)
        Me.mnuASMEComposite.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.mnuASMEComposite.Name = "mnuASMEComposite"
        Me.mnuASMEComposite.Size = New System.Drawing.Size(239, 22)
        Me.mnuASMEComposite.Text = "ASME Composite"
        '
        'mnuSpacing
        '
        Me.mnuSpacing.Image = CType(resources.GetObject("mnuSpacing.Image"), System.Drawing.Image)
        Me.mnuSpacing.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.mnuSpacing.Name = "mnuSpacing"
        Me.mnuSpacing.Size = New System.Drawing.Size(239, 22)
        Me.mnuSpacing.Text = "Spacing"
        '
        'mnuSafeSpans
        '
        Me.mnuSafeSpans.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RackSpansToolStripMenuItem, Me.ProcessAreaSpansToolStripMenuItem})
        Me.mnuSafeSpans.Image = CType(resources.GetObject("mnuSafeSpans.Image"), System.Drawing.Image)
        Me.mnuSafeSpans.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.mnuSafeSpans.Name = "mnuSafeSpans"
        Me.mnuSafeSpans.Size = New System.Drawing.Size(239, 22)
        Me.mnuSafeSpans.Text = "Safe Spans"
        '
        'RackSpansToolStripMenuItem
        '
        Me.RackSpansToolStripMenuItem.Image = CType(resources.GetObject("RackSpansToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RackSpansToolStripMenuItem.Name = "RackSpansToolStripMenuItem"
        Me.RackSpansToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RackSpansToolStripMenuItem.Text = "Rack Spans"
        '
        'ProcessAreaSpansToolStripMenuItem
        '
        Me.ProcessAreaSpansToolStripMenuItem.Image = CType(resources.GetObject("ProcessAreaSpansToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ProcessAreaSpansToolStripMenuItem.Name = "ProcessAreaSpansToolStripMenuItem"
        Me.ProcessAreaSpansToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ProcessAreaSpansToolStripMenuItem.Text = "Process Area Spans"
        '
        'mnuPipeFlexibility
        '
        Me.mnuPipeFlexibility.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PipeLoopToolStripMenuItem, Me.DistanceToFirstGuideToolStripMenuItem})
        Me.mnuPipeFlexibility.Image = CType(resources.GetObject("mnuPipeFlexibility.Image"), System.Drawing.Image)
        Me.mnuPipeFlexibility.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.mnuPipeFlexibility.Name = "mnuPipeFlexibility"
        Me.mnuPipeFlexibility.Size = New System.Drawing.Size(239, 22)
        Me.mnuPipeFlexibility.Text = "Pipe Flexibility"
        '
        'PipeLoopToolStripMenuItem
        '
        Me.PipeLoopToolStripMenuItem.Image = CType(resources.GetObject("PipeLoopToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PipeLoopToolStripMenuItem.Name = "PipeLoopToolStripMenuItem"
        Me.PipeLoopToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.PipeLoopToolStripMenuItem.Text = "Pipe Loop"
        '
        'DistanceToFirstGuideToolStripMenuItem
        '
        Me.DistanceToFirstGuideToolStripMenuItem.Image = CType(resources.GetObject("DistanceToFirstGuideToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DistanceToFirstGuideToolStripMenuItem.Name = "DistanceToFirstGuideToolStripMenuItem"
        Me.DistanceToFirstGuideToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.DistanceToFirstGuideToolStripMenuItem.Text = "Distance to First Guide"
        '
        'mnuFlangeSafePressure
        '
        Me.mnuFlangeSafePressure.Image = CType(resources.GetObject("mnuFlangeSafePressure.Image"), System.Drawing.Image)
        Me.mnuFlangeSafePressure.ImageTransparentColor = System.Drawing.Color.Lime
        Me.mnuFlangeSafePressure.Name = "mnuFlangeSafePressure"
        Me.mnuFlangeSafePressure.Size = New System.Drawing.Size(239, 22)
        Me.mnuFlangeSafePressure.Text = "Pressure-Temperature Ratings"
        '
        'mnuWallThicknesCalculator
        '
        Me.mnuWallThicknesCalculator.Image = CType(resources.GetObject("mnuWallThicknesCalculator.Image"), System.Drawing.Image)
        Me.mnuWallThicknesCalculator.ImageTransparentColor = System.Drawing.Color.Lime
        Me.mnuWallThicknesCalculator.Name = "mnuWallThicknesCalculator"
        Me.mnuWallThicknesCalculator.Size = New System.Drawing.Size(239, 22)
        Me.mnuWallThicknesCalculator.Text = "Wall Thickness Calculator"
        Me.mnuWallThicknesCalculator.Visible = False
        '
        'mnuPipeSize
        '
        Me.mnuPipeSize.Image = CType(resources.GetObject("mnuPipeSize.Image"), System.Drawing.Image)
        Me.mnuPipeSize.ImageTransparentColor = System.Drawing.Color.Lime
        Me.mnuPipeSize.Name = "mnuPipeSize"
        Me.mnuPipeSize.Size = New System.Drawing.Size(239, 22)
        Me.mnuPipeSize.Text = "Pipe Size Ready Reckoner"
        Me.mnuPipeSize.Visible = False
        '
        'mnuCheckForUpdates
        '
        Me.mnuCheckForUpdates.Image = CType(resources.GetObject("mnuCheckForUpdates.Image"), System.Drawing.Image)
        Me.mnuCheckForUpdates.Name = "mnuCheckForUpdates"
        Me.mnuCheckForUpdates.Size = New System.Drawing.Size(239, 22)
        Me.mnuCheckForUpdates.Text = "Check For Update"
        Me.mnuCheckForUpdates.Visible = False
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        Me.ExitToolStripMenuItem.Visible = False
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.AboutToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 31)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripMenuItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.ImageTransparentColor = System.Drawing.Color.Lime
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(28, 31)
        Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripMenuItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.ImageTransparentColor = System.Drawing.Color.Lime
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(28, 31)
        Me.ToolStripMenuItem2.Text = "ToolStripMenuItem1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Gray
        Me.StatusStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel6, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel7, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 592)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(2, 0, 14, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1444, 23)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel1.Image = CType(resources.GetObject("ToolStripStatusLabel1.Image"), System.Drawing.Image)
        Me.ToolStripStatusLabel1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(70, 18)
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel5.ForeColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(88, 18)
        Me.ToolStripStatusLabel5.Text = "Registered To:"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel6.ForeColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(57, 18)
        Me.ToolStripStatusLabel6.Text = "Company"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(47, 18)
        Me.ToolStripStatusLabel2.Text = "Version"
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
        Me.ToolStripStatusLabel7.Size = New System.Drawing.Size(1104, 18)
        Me.ToolStripStatusLabel7.Spring = True
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(28, 18)
        Me.ToolStripStatusLabel3.Text = "Tab"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel4.ForeColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(34, 18)
        Me.ToolStripStatusLabel4.Text = "Units"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(10, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 25)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(12, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Label3"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(12, 473)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Label6"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(12, 456)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 17)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Label5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(12, 439)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 17)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Label4"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(909, 473)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 25)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Label7"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(102, 22)
        Me.ToolStripMenuItem27.Text = "150#"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(102, 22)
        Me.ToolStripMenuItem28.Text = "300#"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(102, 22)
        Me.ToolStripMenuItem29.Text = "600#"
        '
        'ToolStripDropDownButton5
        '
        Me.ToolStripDropDownButton5.Name = "ToolStripDropDownButton5"
        Me.ToolStripDropDownButton5.Size = New System.Drawing.Size(13, 4)
        '
        'StatusStrip2
        '
        Me.StatusStrip2.AllowItemReorder = True
        Me.StatusStrip2.AutoSize = False
        Me.StatusStrip2.BackColor = System.Drawing.Color.Gray
        Me.StatusStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip2.GripMargin = New System.Windows.Forms.Padding(-10)
        Me.StatusStrip2.ImageScalingSize = New System.Drawing.Size(28, 28)
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.Combo1, Me.ToolStripButton3, Me.ToolStripButton4, Me.Btn1, Me.Btn2, Me.Btn3, Me.Btn4, Me.Btn5, Me.Btn6, Me.ToolStripStatusLabel8, Me.ToolStripComboBox6, Me.ToolStripTextBox3, Me.ToolStripStatusLabel9, Me.ToolStripButton15, Me.ToolStripButton17, Me.ToolStripButton19, Me.ToolStripButton9, Me.ToolStripButton18, Me.ToolStripStatusLabel10})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 55)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusStrip2.ShowItemToolTips = True
        Me.StatusStrip2.Size = New System.Drawing.Size(2000, 34)
        Me.StatusStrip2.SizingGrip = False
        Me.StatusStrip2.TabIndex = 40
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ToolStripButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(33, 33)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.ToolStripButton1.ToolTipText = "First"
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(32, 33)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.ToolStripButton2.ToolTipText = "Back"
        Me.ToolStripButton2.Visible = False
        '
        'Combo1
        '
        Me.Combo1.AutoSize = False
        Me.Combo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Combo1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Combo1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Combo1_Tab1, Me.Combo1_Tab2, Me.Combo1_Tab3, Me.Combo1_Tab4, Me.Combo1_Tab5, Me.Combo1_Tab6, Me.Combo1_Tab7, Me.Combo1_Tab8, Me.Combo1_Tab9, Me.Combo1_Tab10, Me.Combo1_Tab11, Me.Combo1_Tab12, Me.Combo1_Tab13, Me.Combo1_Tab14, Me.Combo1_Tab15, Me.Combo1_Tab16, Me.Combo1_Tab17, Me.Combo1_Tab18, Me.Combo1_Tab19, Me.Combo1_Tab20, Me.Combo1_Tab21, Me.Combo1_Tab22, Me.Combo1_Tab23, Me.Combo1_Tab24, Me.Combo1_Tab25, Me.Combo1_Tab26})
        Me.Combo1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.Image = CType(resources.GetObject("Combo1.Image"), System.Drawing.Image)
        Me.Combo1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Combo1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Combo1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.ShowDropDownArrow = False
        Me.Combo1.Size = New System.Drawing.Size(220, 33)
        Me.Combo1.Text = "Tab"
        Me.Combo1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.Combo1.ToolTipText = "Title"
        '
        'Combo1_Tab1
        '
        Me.Combo1_Tab1.Name = "Combo1_Tab1"
        Me.Combo1_Tab1.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab1.Text = "Combo1_Tab1"
        '
        'Combo1_Tab2
        '
        Me.Combo1_Tab2.Name = "Combo1_Tab2"
        Me.Combo1_Tab2.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab2.Text = "Combo1_Tab2"
        '
        'Combo1_Tab3
        '
        Me.Combo1_Tab3.ImageTransparentColor = System.Drawing.Color.Red
        Me.Combo1_Tab3.Name = "Combo1_Tab3"
        Me.Combo1_Tab3.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab3.Text = "Combo1_Tab3"
        '
        'Combo1_Tab4
        '
        Me.Combo1_Tab4.Name = "Combo1_Tab4"
        Me.Combo1_Tab4.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab4.Text = "Combo1_Tab4"
        '
        'Combo1_Tab5
        '
        Me.Combo1_Tab5.Name = "Combo1_Tab5"
        Me.Combo1_Tab5.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab5.Text = "Combo1_Tab5"
        '
        'Combo1_Tab6
        '
        Me.Combo1_Tab6.Name = "Combo1_Tab6"
        Me.Combo1_Tab6.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab6.Text = "Combo1_Tab6"
        '
        'Combo1_Tab7
        '
        Me.Combo1_Tab7.Name = "Combo1_Tab7"
        Me.Combo1_Tab7.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab7.Text = "Combo1_Tab7"
        '
        'Combo1_Tab8
        '
        Me.Combo1_Tab8.Name = "Combo1_Tab8"
        Me.Combo1_Tab8.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab8.Text = "Combo1_Tab8"
        '
        'Combo1_Tab9
        '
        Me.Combo1_Tab9.Name = "Combo1_Tab9"
        Me.Combo1_Tab9.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab9.Text = "Combo1_Tab9"
        '
        'Combo1_Tab10
        '
        Me.Combo1_Tab10.Name = "Combo1_Tab10"
        Me.Combo1_Tab10.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab10.Text = "Combo1_Tab10"
        '
        'Combo1_Tab11
        '
        Me.Combo1_Tab11.Name = "Combo1_Tab11"
        Me.Combo1_Tab11.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab11.Text = "Combo1_Tab11"
        '
        'Combo1_Tab12
        '
        Me.Combo1_Tab12.Name = "Combo1_Tab12"
        Me.Combo1_Tab12.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab12.Text = "Combo1_Tab12"
        '
        'Combo1_Tab13
        '
        Me.Combo1_Tab13.Name = "Combo1_Tab13"
        Me.Combo1_Tab13.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab13.Text = "Combo1_Tab13"
        '
        'Combo1_Tab14
        '
        Me.Combo1_Tab14.Name = "Combo1_Tab14"
        Me.Combo1_Tab14.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab14.Text = "Combo1_Tab14"
        '
        'Combo1_Tab15
        '
        Me.Combo1_Tab15.Name = "Combo1_Tab15"
        Me.Combo1_Tab15.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab15.Text = "Combo1_Tab15"
        '
        'Combo1_Tab16
        '
        Me.Combo1_Tab16.Name = "Combo1_Tab16"
        Me.Combo1_Tab16.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab16.Text = "Combo1_Tab16"
        '
        'Combo1_Tab17
        '
        Me.Combo1_Tab17.Name = "Combo1_Tab17"
        Me.Combo1_Tab17.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab17.Text = "Combo1_Tab17"
        '
        'Combo1_Tab18
        '
        Me.Combo1_Tab18.Name = "Combo1_Tab18"
        Me.Combo1_Tab18.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab18.Text = "Combo1_Tab18"
        '
        'Combo1_Tab19
        '
        Me.Combo1_Tab19.Name = "Combo1_Tab19"
        Me.Combo1_Tab19.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab19.Text = "Combo1_Tab19"
        '
        'Combo1_Tab20
        '
        Me.Combo1_Tab20.Name = "Combo1_Tab20"
        Me.Combo1_Tab20.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab20.Text = "Combo1_Tab20"
        '
        'Combo1_Tab21
        '
        Me.Combo1_Tab21.Name = "Combo1_Tab21"
        Me.Combo1_Tab21.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab21.Text = "Combo1_Tab21"
        '
        'Combo1_Tab22
        '
        Me.Combo1_Tab22.Name = "Combo1_Tab22"
        Me.Combo1_Tab22.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab22.Text = "Combo1_Tab22"
        '
        'Combo1_Tab23
        '
        Me.Combo1_Tab23.Name = "Combo1_Tab23"
        Me.Combo1_Tab23.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab23.Text = "Combo1_Tab23"
        '
        'Combo1_Tab24
        '
        Me.Combo1_Tab24.Name = "Combo1_Tab24"
        Me.Combo1_Tab24.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab24.Text = "Combo1_Tab24"
        '
        'Combo1_Tab25
        '
        Me.Combo1_Tab25.Name = "Combo1_Tab25"
        Me.Combo1_Tab25.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab25.Text = "Combo1_Tab25"
        '
        'Combo1_Tab26
        '
        Me.Combo1_Tab26.Name = "Combo1_Tab26"
        Me.Combo1_Tab26.Size = New System.Drawing.Size(171, 22)
        Me.Combo1_Tab26.Text = "Combo1_Tab26"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.AutoSize = False
        Me.ToolStripButton3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Lime
        Me.ToolStripButton3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStripButton3.Size = New System.Drawing.Size(32, 33)
        Me.ToolStripButton3.Text = "ToolStripButton3"
        Me.ToolStripButton3.ToolTipText = "Forward"
        Me.ToolStripButton3.Visible = False
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.AutoSize = False
        Me.ToolStripButton4.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStripButton4.Size = New System.Drawing.Size(32, 33)
        Me.ToolStripButton4.Text = "ToolStripButton4"
        Me.ToolStripButton4.ToolTipText = "Last"
        Me.ToolStripButton4.Visible = False
        '
        'Btn1
        '
        Me.Btn1.AutoSize = False
        Me.Btn1.BackColor = System.Drawing.Color.White
        Me.Btn1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Btn1_1, Me.Btn1_2, Me.Btn1_3, Me.Btn1_4, Me.Btn1_5, Me.Btn1_6, Me.Btn1_7, Me.Btn1_8, Me.Btn1_9, Me.Btn1_10, Me.Btn1_11, Me.Btn1_12, Me.Btn1_13, Me.Btn1_14, Me.Btn1_15, Me.Btn1_16, Me.Btn1_17, Me.Btn1_18, Me.Btn1_19, Me.Btn1_20, Me.Btn1_21, Me.Btn1_22, Me.Btn1_23, Me.Btn1_24, Me.Btn1_25, Me.Btn1_26, Me.Btn1_27, Me.Btn1_28, Me.Btn1_29, Me.Btn1_30, Me.Btn1_31, Me.Btn1_32, Me.Btn1_33, Me.Btn1_34, Me.Btn1_35, Me.Btn1_36, Me.Btn1_37, Me.Btn1_38, Me.Btn1_39, Me.Btn1_40, Me.Btn1_41, Me.Btn1_42, Me.Btn1_43, Me.Btn1_44})
        Me.Btn1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn1.ForeColor = System.Drawing.Color.White
        Me.Btn1.Image = CType(resources.GetObject("Btn1.Image"), System.Drawing.Image)
        Me.Btn1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1.ImageTransparentColor = System.Drawing.Color.Maroon
        Me.Btn1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.Btn1.ShowDropDownArrow = False
        Me.Btn1.Size = New System.Drawing.Size(80, 33)
        Me.Btn1.Text = "Btn1"
        Me.Btn1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.Btn1.ToolTipText = "Size"
        '
        'Btn1_1
        '
        Me.Btn1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Btn1_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Btn1_1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_1.ImageTransparentColor = System.Drawing.Color.White
        Me.Btn1_1.Name = "Btn1_1"
        Me.Btn1_1.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_1.Text = "Btn1_1"
        '
        'Btn1_2
        '
        Me.Btn1_2.BackColor = System.Drawing.SystemColors.Control
        Me.Btn1_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Btn1_2.CheckOnClick = True
        Me.Btn1_2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn1_2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_2.Name = "Btn1_2"
        Me.Btn1_2.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_2.Text = "Btn1_2"
        '
        'Btn1_3
        '
        Me.Btn1_3.BackColor = System.Drawing.SystemColors.Control
        Me.Btn1_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Btn1_3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn1_3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_3.Name = "Btn1_3"
        Me.Btn1_3.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_3.Text = "Btn1_3"
        '
        'Btn1_4
        '
        Me.Btn1_4.BackColor = System.Drawing.SystemColors.Control
        Me.Btn1_4.Checked = True
        Me.Btn1_4.CheckOnClick = True
        Me.Btn1_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Btn1_4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn1_4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_4.Name = "Btn1_4"
        Me.Btn1_4.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_4.Text = "Btn1_4"
        '
        'Btn1_5
        '
        Me.Btn1_5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_5.Name = "Btn1_5"
        Me.Btn1_5.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_5.Text = "Btn1_5"
        '
        'Btn1_6
        '
        Me.Btn1_6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_6.Name = "Btn1_6"
        Me.Btn1_6.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_6.Text = "Btn1_6"
        '
        'Btn1_7
        '
        Me.Btn1_7.Checked = True
        Me.Btn1_7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Btn1_7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_7.ImageTransparentColor = System.Drawing.Color.White
        Me.Btn1_7.Name = "Btn1_7"
        Me.Btn1_7.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_7.Text = "Btn1_7"
        '
        'Btn1_8
        '
        Me.Btn1_8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_8.Name = "Btn1_8"
        Me.Btn1_8.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_8.Text = "Btn1_8"
        '
        'Btn1_9
        '
        Me.Btn1_9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_9.Name = "Btn1_9"
        Me.Btn1_9.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_9.Text = "Btn1_9"
        '
        'Btn1_10
        '
        Me.Btn1_10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_10.Name = "Btn1_10"
        Me.Btn1_10.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_10.Text = "Btn1_10"
        '
        'Btn1_11
        '
        Me.Btn1_11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_11.Name = "Btn1_11"
        Me.Btn1_11.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_11.Text = "Btn1_11"
        '
        'Btn1_12
        '
        Me.Btn1_12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_12.Name = "Btn1_12"
        Me.Btn1_12.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_12.Text = "Btn1_12"
        '
        'Btn1_13
        '
        Me.Btn1_13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_13.Name = "Btn1_13"
        Me.Btn1_13.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_13.Text = "Btn1_13"
        '
        'Btn1_14
        '
        Me.Btn1_14.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_14.Name = "Btn1_14"
        Me.Btn1_14.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_14.Text = "Btn1_14"
        '
        'Btn1_15
        '
        Me.Btn1_15.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_15.Name = "Btn1_15"
        Me.Btn1_15.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_15.Text = "Btn1_15"
        '
        'Btn1_16
        '
        Me.Btn1_16.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_16.Name = "Btn1_16"
        Me.Btn1_16.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_16.Text = "Btn1_16"
        '
        'Btn1_17
        '
        Me.Btn1_17.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_17.Name = "Btn1_17"
        Me.Btn1_17.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_17.Text = "Btn1_17"
        '
        'Btn1_18
        '
        Me.Btn1_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn1_18.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_18.Name = "Btn1_18"
        Me.Btn1_18.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_18.Text = "Btn1_18"
        '
        'Btn1_19
        '
        Me.Btn1_19.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_19.Name = "Btn1_19"
        Me.Btn1_19.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_19.Text = "Btn1_19"
        '
        'Btn1_20
        '
        Me.Btn1_20.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_20.Name = "Btn1_20"
        Me.Btn1_20.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_20.Text = "Btn1_20"
        '
        'Btn1_21
        '
        Me.Btn1_21.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_21.Name = "Btn1_21"
        Me.Btn1_21.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_21.Text = "Btn1_21"
        '
        'Btn1_22
        '
        Me.Btn1_22.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_22.Name = "Btn1_22"
        Me.Btn1_22.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_22.Text = "Btn1_22"
        '
        'Btn1_23
        '
        Me.Btn1_23.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_23.Name = "Btn1_23"
        Me.Btn1_23.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_23.Text = "Btn1_23"
        '
        'Btn1_24
        '
        Me.Btn1_24.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_24.Name = "Btn1_24"
        Me.Btn1_24.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_24.Text = "Btn1_24"
        '
        'Btn1_25
        '
        Me.Btn1_25.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_25.Name = "Btn1_25"
        Me.Btn1_25.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_25.Text = "Btn1_25"
        '
        'Btn1_26
        '
        Me.Btn1_26.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_26.Name = "Btn1_26"
        Me.Btn1_26.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_26.Text = "Btn1_26"
        '
        'Btn1_27
        '
        Me.Btn1_27.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_27.Name = "Btn1_27"
        Me.Btn1_27.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_27.Text = "Btn1_27"
        '
        'Btn1_28
        '
        Me.Btn1_28.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_28.Name = "Btn1_28"
        Me.Btn1_28.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_28.Text = "Btn1_28"
        '
        'Btn1_29
        '
        Me.Btn1_29.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_29.Name = "Btn1_29"
        Me.Btn1_29.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_29.Text = "Btn1_29"
        '
        'Btn1_30
        '
        Me.Btn1_30.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_30.Name = "Btn1_30"
        Me.Btn1_30.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_30.Text = "Btn1_30"
        '
        'Btn1_31
        '
        Me.Btn1_31.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_31.Name = "Btn1_31"
        Me.Btn1_31.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_31.Text = "Btn1_31"
        '
        'Btn1_32
        '
        Me.Btn1_32.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_32.Name = "Btn1_32"
        Me.Btn1_32.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_32.Text = "Btn1_32"
        '
        'Btn1_33
        '
        Me.Btn1_33.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_33.Name = "Btn1_33"
        Me.Btn1_33.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_33.Text = "Btn1_33"
        '
        'Btn1_34
        '
        Me.Btn1_34.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_34.Name = "Btn1_34"
        Me.Btn1_34.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_34.Text = "Btn1_34"
        '
        'Btn1_35
        '
        Me.Btn1_35.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_35.Name = "Btn1_35"
        Me.Btn1_35.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_35.Text = "Btn1_35"
        '
        'Btn1_36
        '
        Me.Btn1_36.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_36.Name = "Btn1_36"
        Me.Btn1_36.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_36.Text = "Btn1_36"
        '
        'Btn1_37
        '
        Me.Btn1_37.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_37.Name = "Btn1_37"
        Me.Btn1_37.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_37.Text = "Btn1_37"
        '
        'Btn1_38
        '
        Me.Btn1_38.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_38.Name = "Btn1_38"
        Me.Btn1_38.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_38.Text = "Btn1_38"
        '
        'Btn1_39
        '
        Me.Btn1_39.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_39.Name = "Btn1_39"
        Me.Btn1_39.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_39.Text = "Btn1_39"
        '
        'Btn1_40
        '
        Me.Btn1_40.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_40.Name = "Btn1_40"
        Me.Btn1_40.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_40.Text = "Btn1_40"
        '
        'Btn1_41
        '
        Me.Btn1_41.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_41.Name = "Btn1_41"
        Me.Btn1_41.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_41.Text = "Btn1_41"
        '
        'Btn1_42
        '
        Me.Btn1_42.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_42.Name = "Btn1_42"
        Me.Btn1_42.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_42.Text = "Btn1_42"
        '
        'Btn1_43
        '
        Me.Btn1_43.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_43.Name = "Btn1_43"
        Me.Btn1_43.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_43.Text = "Btn1_43"
        '
        'Btn1_44
        '
        Me.Btn1_44.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn1_44.Name = "Btn1_44"
        Me.Btn1_44.Size = New System.Drawing.Size(128, 22)
        Me.Btn1_44.Text = "Btn1_44"
        '
        'Btn2
        '
        Me.Btn2.AutoSize = False
        Me.Btn2.BackColor = System.Drawing.Color.Silver
        Me.Btn2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Btn2_1, Me.Btn2_2, Me.Btn2_3, Me.Btn2_4, Me.Btn2_5, Me.Btn2_6, Me.Btn2_7, Me.Btn2_8, Me.Btn2_9, Me.Btn2_10, Me.Btn2_11, Me.Btn2_12, Me.Btn2_13, Me.Btn2_14, Me.Btn2_15, Me.Btn2_16, Me.Btn2_17, Me.Btn2_18, Me.Btn2_19, Me.Btn2_20, Me.Btn2_21, Me.Btn2_22, Me.Btn2_23, Me.Btn2_24, Me.Btn2_25, Me.Btn2_26, Me.Btn2_27, Me.Btn2_28, Me.Btn2_29, Me.Btn2_30, Me.Btn2_31, Me.Btn2_32, Me.Btn2_33, Me.Btn2_34, Me.Btn2_35, Me.Btn2_36, Me.Btn2_37, Me.Btn2_38, Me.Btn2_39, Me.Btn2_40, Me.Btn2_41, Me.Btn2_42, Me.Btn2_43, Me.Btn2_44})
        Me.Btn2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn2.ForeColor = System.Drawing.Color.White
        Me.Btn2.Image = CType(resources.GetObject("Btn2.Image"), System.Drawing.Image)
        Me.Btn2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2.ImageTransparentColor = System.Drawing.Color.White
        Me.Btn2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Btn2.Name = "Btn2"
        Me.Btn2.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.Btn2.Size = New System.Drawing.Size(50, 33)
        Me.Btn2.Text = "Btn2"
        Me.Btn2.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.Btn2.ToolTipText = "Size"
        '
        'Btn2_1
        '
        Me.Btn2_1.BackColor = System.Drawing.SystemColors.Control
        Me.Btn2_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Btn2_1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_1.ImageTransparentColor = System.Drawing.Color.White
        Me.Btn2_1.Name = "Btn2_1"
        Me.Btn2_1.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_1.Text = "Btn2_1"
        '
        'Btn2_2
        '
        Me.Btn2_2.BackColor = System.Drawing.SystemColors.Control
        Me.Btn2_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Btn2_2.CheckOnClick = True
        Me.Btn2_2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn2_2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_2.Name = "Btn2_2"
        Me.Btn2_2.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_2.Text = "Btn2_2"
        '
        'Btn2_3
        '
        Me.Btn2_3.BackColor = System.Drawing.SystemColors.Control
        Me.Btn2_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Btn2_3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn2_3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_3.Name = "Btn2_3"
        Me.Btn2_3.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_3.Text = "Btn2_3"
        '
        'Btn2_4
        '
        Me.Btn2_4.BackColor = System.Drawing.SystemColors.Control
        Me.Btn2_4.Checked = True
        Me.Btn2_4.CheckOnClick = True
        Me.Btn2_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Btn2_4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn2_4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_4.Name = "Btn2_4"
        Me.Btn2_4.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_4.Text = "Btn2_4"
        '
        'Btn2_5
        '
        Me.Btn2_5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_5.Name = "Btn2_5"
        Me.Btn2_5.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_5.Text = "Btn2_5"
        '
        'Btn2_6
        '
        Me.Btn2_6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_6.Name = "Btn2_6"
        Me.Btn2_6.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_6.Text = "Btn2_6"
        '
        'Btn2_7
        '
        Me.Btn2_7.Checked = True
        Me.Btn2_7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Btn2_7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_7.ImageTransparentColor = System.Drawing.Color.White
        Me.Btn2_7.Name = "Btn2_7"
        Me.Btn2_7.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_7.Text = "Btn2_7"
        '
        'Btn2_8
        '
        Me.Btn2_8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_8.Name = "Btn2_8"
        Me.Btn2_8.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_8.Text = "Btn2_8"
        '
        'Btn2_9
        '
        Me.Btn2_9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_9.Name = "Btn2_9"
        Me.Btn2_9.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_9.Text = "Btn2_9"
        '
        'Btn2_10
        '
        Me.Btn2_10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_10.Name = "Btn2_10"
        Me.Btn2_10.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_10.Text = "Btn2_10"
        '
        'Btn2_11
        '
        Me.Btn2_11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_11.Name = "Btn2_11"
        Me.Btn2_11.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_11.Text = "Btn2_11"
        '
        'Btn2_12
        '
        Me.Btn2_12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_12.Name = "Btn2_12"
        Me.Btn2_12.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_12.Text = "Btn2_12"
        '
        'Btn2_13
        '
        Me.Btn2_13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_13.Name = "Btn2_13"
        Me.Btn2_13.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_13.Text = "Btn2_13"
        '
        'Btn2_14
        '
        Me.Btn2_14.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_14.Name = "Btn2_14"
        Me.Btn2_14.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_14.Text = "Btn2_14"
        '
        'Btn2_15
        '
        Me.Btn2_15.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_15.Name = "Btn2_15"
        Me.Btn2_15.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_15.Text = "Btn2_15"
        '
        'Btn2_16
        '
        Me.Btn2_16.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_16.Name = "Btn2_16"
        Me.Btn2_16.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_16.Text = "Btn2_16"
        '
        'Btn2_17
        '
        Me.Btn2_17.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_17.Name = "Btn2_17"
        Me.Btn2_17.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_17.Text = "Btn2_17"
        '
        'Btn2_18
        '
        Me.Btn2_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn2_18.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_18.Name = "Btn2_18"
        Me.Btn2_18.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_18.Text = "Btn2_18"
        '
        'Btn2_19
        '
        Me.Btn2_19.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_19.Name = "Btn2_19"
        Me.Btn2_19.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_19.Text = "Btn2_19"
        '
        'Btn2_20
        '
        Me.Btn2_20.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_20.Name = "Btn2_20"
        Me.Btn2_20.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_20.Text = "Btn2_20"
        '
        'Btn2_21
        '
        Me.Btn2_21.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_21.Name = "Btn2_21"
        Me.Btn2_21.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_21.Text = "Btn2_21"
        '
        'Btn2_22
        '
        Me.Btn2_22.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_22.Name = "Btn2_22"
        Me.Btn2_22.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_22.Text = "Btn2_22"
        '
        'Btn2_23
        '
        Me.Btn2_23.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_23.Name = "Btn2_23"
        Me.Btn2_23.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_23.Text = "Btn2_23"
        '
        'Btn2_24
        '
        Me.Btn2_24.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_24.Name = "Btn2_24"
        Me.Btn2_24.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_24.Text = "Btn2_24"
        '
        'Btn2_25
        '
        Me.Btn2_25.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_25.Name = "Btn2_25"
        Me.Btn2_25.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_25.Text = "Btn2_25"
        '
        'Btn2_26
        '
        Me.Btn2_26.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_26.Name = "Btn2_26"
        Me.Btn2_26.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_26.Text = "Btn2_26"
        '
        'Btn2_27
        '
        Me.Btn2_27.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_27.Name = "Btn2_27"
        Me.Btn2_27.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_27.Text = "Btn2_27"
        '
        'Btn2_28
        '
        Me.Btn2_28.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_28.Name = "Btn2_28"
        Me.Btn2_28.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_28.Text = "Btn2_28"
        '
        'Btn2_29
        '
        Me.Btn2_29.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_29.Name = "Btn2_29"
        Me.Btn2_29.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_29.Text = "Btn2_29"
        '
        'Btn2_30
        '
        Me.Btn2_30.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_30.Name = "Btn2_30"
        Me.Btn2_30.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_30.Text = "Btn2_30"
        '
        'Btn2_31
        '
        Me.Btn2_31.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_31.Name = "Btn2_31"
        Me.Btn2_31.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_31.Text = "Btn2_31"
        '
        'Btn2_32
        '
        Me.Btn2_32.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_32.Name = "Btn2_32"
        Me.Btn2_32.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_32.Text = "Btn2_32"
        '
        'Btn2_33
        '
        Me.Btn2_33.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_33.Name = "Btn2_33"
        Me.Btn2_33.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_33.Text = "Btn2_33"
        '
        'Btn2_34
        '
        Me.Btn2_34.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_34.Name = "Btn2_34"
        Me.Btn2_34.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_34.Text = "Btn2_34"
        '
        'Btn2_35
        '
        Me.Btn2_35.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_35.Name = "Btn2_35"
        Me.Btn2_35.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_35.Text = "Btn2_35"
        '
        'Btn2_36
        '
        Me.Btn2_36.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_36.Name = "Btn2_36"
        Me.Btn2_36.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_36.Text = "Btn2_36"
        '
        'Btn2_37
        '
        Me.Btn2_37.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_37.Name = "Btn2_37"
        Me.Btn2_37.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_37.Text = "Btn2_37"
        '
        'Btn2_38
        '
        Me.Btn2_38.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_38.Name = "Btn2_38"
        Me.Btn2_38.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_38.Text = "Btn2_38"
        '
        'Btn2_39
        '
        Me.Btn2_39.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_39.Name = "Btn2_39"
        Me.Btn2_39.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_39.Text = "Btn2_39"
        '
        'Btn2_40
        '
        Me.Btn2_40.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_40.Name = "Btn2_40"
        Me.Btn2_40.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_40.Text = "Btn2_40"
        '
        'Btn2_41
        '
        Me.Btn2_41.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_41.Name = "Btn2_41"
        Me.Btn2_41.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_41.Text = "Btn2_41"
        '
        'Btn2_42
        '
        Me.Btn2_42.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_42.Name = "Btn2_42"
        Me.Btn2_42.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_42.Text = "Btn2_42"
        '
        'Btn2_43
        '
        Me.Btn2_43.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_43.Name = "Btn2_43"
        Me.Btn2_43.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_43.Text = "Btn2_43"
        '
        'Btn2_44
        '
        Me.Btn2_44.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn2_44.Name = "Btn2_44"
        Me.Btn2_44.Size = New System.Drawing.Size(128, 22)
        Me.Btn2_44.Text = "Btn2_44"
        '
        'Btn3
        '
        Me.Btn3.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Btn3.AutoSize = False
        Me.Btn3.BackColor = System.Drawing.Color.Silver
        Me.Btn3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Btn3_1, Me.Btn3_2, Me.Btn3_3, Me.Btn3_4, Me.Btn3_5, Me.Btn3_6, Me.Btn3_7, Me.Btn3_8, Me.Btn3_9, Me.Btn3_10, Me.Btn3_11, Me.Btn3_12, Me.Btn3_13, Me.Btn3_14, Me.Btn3_15, Me.Btn3_16, Me.Btn3_17, Me.Btn3_18, Me.Btn3_19, Me.Btn3_20, Me.Btn3_21, Me.Btn3_22, Me.Btn3_23, Me.Btn3_24, Me.Btn3_25, Me.Btn3_26, Me.Btn3_27, Me.Btn3_28, Me.Btn3_29, Me.Btn3_30, Me.Btn3_31, Me.Btn3_32, Me.Btn3_33, Me.Btn3_34, Me.Btn3_35, Me.Btn3_36, Me.Btn3_37, Me.Btn3_38, Me.Btn3_39, Me.Btn3_40, Me.Btn3_41, Me.Btn3_42, Me.Btn3_43, Me.Btn3_44})
        Me.Btn3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn3.ForeColor = System.Drawing.Color.White
        Me.Btn3.Image = CType(resources.GetObject("Btn3.Image"), System.Drawing.Image)
        Me.Btn3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3.ImageTransparentColor = System.Drawing.Color.White
        Me.Btn3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Btn3.Name = "Btn3"
        Me.Btn3.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.Btn3.Size = New System.Drawing.Size(80, 33)
        Me.Btn3.Text = "Btn3"
        Me.Btn3.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.Btn3.ToolTipText = "Size"
        '
        'Btn3_1
        '
        Me.Btn3_1.BackColor = System.Drawing.SystemColors.Control
        Me.Btn3_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Btn3_1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_1.ImageTransparentColor = System.Drawing.Color.White
        Me.Btn3_1.Name = "Btn3_1"
        Me.Btn3_1.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_1.Text = "Btn3_1"
        '
        'Btn3_2
        '
        Me.Btn3_2.BackColor = System.Drawing.SystemColors.Control
        Me.Btn3_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Btn3_2.CheckOnClick = True
        Me.Btn3_2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn3_2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_2.Name = "Btn3_2"
        Me.Btn3_2.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_2.Text = "Btn3_2"
        '
        'Btn3_3
        '
        Me.Btn3_3.BackColor = System.Drawing.SystemColors.Control
        Me.Btn3_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Btn3_3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn3_3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_3.Name = "Btn3_3"
        Me.Btn3_3.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_3.Text = "Btn3_3"
        '
        'Btn3_4
        '
        Me.Btn3_4.BackColor = System.Drawing.SystemColors.Control
        Me.Btn3_4.Checked = True
        Me.Btn3_4.CheckOnClick = True
        Me.Btn3_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Btn3_4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn3_4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_4.Name = "Btn3_4"
        Me.Btn3_4.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_4.Text = "Btn3_4"
        '
        'Btn3_5
        '
        Me.Btn3_5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_5.Name = "Btn3_5"
        Me.Btn3_5.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_5.Text = "Btn3_5"
        '
        'Btn3_6
        '
        Me.Btn3_6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_6.Name = "Btn3_6"
        Me.Btn3_6.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_6.Text = "Btn3_6"
        '
        'Btn3_7
        '
        Me.Btn3_7.Checked = True
        Me.Btn3_7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Btn3_7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_7.ImageTransparentColor = System.Drawing.Color.White
        Me.Btn3_7.Name = "Btn3_7"
        Me.Btn3_7.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_7.Text = "Btn3_7"
        '
        'Btn3_8
        '
        Me.Btn3_8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_8.Name = "Btn3_8"
        Me.Btn3_8.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_8.Text = "Btn3_8"
        '
        'Btn3_9
        '
        Me.Btn3_9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_9.Name = "Btn3_9"
        Me.Btn3_9.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_9.Text = "Btn3_9"
        '
        'Btn3_10
        '
        Me.Btn3_10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_10.Name = "Btn3_10"
        Me.Btn3_10.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_10.Text = "Btn3_10"
        '
        'Btn3_11
        '
        Me.Btn3_11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_11.Name = "Btn3_11"
        Me.Btn3_11.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_11.Text = "Btn3_11"
        '
        'Btn3_12
        '
        Me.Btn3_12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_12.Name = "Btn3_12"
        Me.Btn3_12.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_12.Text = "Btn3_12"
        '
        'Btn3_13
        '
        Me.Btn3_13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_13.Name = "Btn3_13"
        Me.Btn3_13.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_13.Text = "Btn3_13"
        '
        'Btn3_14
        '
        Me.Btn3_14.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_14.Name = "Btn3_14"
        Me.Btn3_14.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_14.Text = "Btn3_14"
        '
        'Btn3_15
        '
        Me.Btn3_15.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_15.Name = "Btn3_15"
        Me.Btn3_15.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_15.Text = "Btn3_15"
        '
        'Btn3_16
        '
        Me.Btn3_16.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_16.Name = "Btn3_16"
        Me.Btn3_16.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_16.Text = "Btn3_16"
        '
        'Btn3_17
        '
        Me.Btn3_17.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_17.Name = "Btn3_17"
        Me.Btn3_17.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_17.Text = "Btn3_17"
        '
        'Btn3_18
        '
        Me.Btn3_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn3_18.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_18.Name = "Btn3_18"
        Me.Btn3_18.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_18.Text = "Btn3_18"
        '
        'Btn3_19
        '
        Me.Btn3_19.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_19.Name = "Btn3_19"
        Me.Btn3_19.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_19.Text = "Btn3_19"
        '
        'Btn3_20
        '
        Me.Btn3_20.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_20.Name = "Btn3_20"
        Me.Btn3_20.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_20.Text = "Btn3_20"
        '
        'Btn3_21
        '
        Me.Btn3_21.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_21.Name = "Btn3_21"
        Me.Btn3_21.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_21.Text = "Btn3_21"
        '
        'Btn3_22
        '
        Me.Btn3_22.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_22.Name = "Btn3_22"
        Me.Btn3_22.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_22.Text = "Btn3_22"
        '
        'Btn3_23
        '
        Me.Btn3_23.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_23.Name = "Btn3_23"
        Me.Btn3_23.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_23.Text = "Btn3_23"
        '
        'Btn3_24
        '
        Me.Btn3_24.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_24.Name = "Btn3_24"
        Me.Btn3_24.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_24.Text = "Btn3_24"
        '
        'Btn3_25
        '
        Me.Btn3_25.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_25.Name = "Btn3_25"
        Me.Btn3_25.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_25.Text = "Btn3_25"
        '
        'Btn3_26
        '
        Me.Btn3_26.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_26.Name = "Btn3_26"
        Me.Btn3_26.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_26.Text = "Btn3_26"
        '
        'Btn3_27
        '
        Me.Btn3_27.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_27.Name = "Btn3_27"
        Me.Btn3_27.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_27.Text = "Btn3_27"
        '
        'Btn3_28
        '
        Me.Btn3_28.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_28.Name = "Btn3_28"
        Me.Btn3_28.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_28.Text = "Btn3_28"
        '
        'Btn3_29
        '
        Me.Btn3_29.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_29.Name = "Btn3_29"
        Me.Btn3_29.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_29.Text = "Btn3_29"
        '
        'Btn3_30
        '
        Me.Btn3_30.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_30.Name = "Btn3_30"
        Me.Btn3_30.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_30.Text = "Btn3_30"
        '
        'Btn3_31
        '
        Me.Btn3_31.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_31.Name = "Btn3_31"
        Me.Btn3_31.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_31.Text = "Btn3_31"
        '
        'Btn3_32
        '
        Me.Btn3_32.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_32.Name = "Btn3_32"
        Me.Btn3_32.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_32.Text = "Btn3_32"
        '
        'Btn3_33
        '
        Me.Btn3_33.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_33.Name = "Btn3_33"
        Me.Btn3_33.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_33.Text = "Btn3_33"
        '
        'Btn3_34
        '
        Me.Btn3_34.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_34.Name = "Btn3_34"
        Me.Btn3_34.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_34.Text = "Btn3_34"
        '
        'Btn3_35
        '
        Me.Btn3_35.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_35.Name = "Btn3_35"
        Me.Btn3_35.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_35.Text = "Btn3_35"
        '
        'Btn3_36
        '
        Me.Btn3_36.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_36.Name = "Btn3_36"
        Me.Btn3_36.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_36.Text = "Btn3_36"
        '
        'Btn3_37
        '
        Me.Btn3_37.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_37.Name = "Btn3_37"
        Me.Btn3_37.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_37.Text = "Btn3_37"
        '
        'Btn3_38
        '
        Me.Btn3_38.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_38.Name = "Btn3_38"
        Me.Btn3_38.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_38.Text = "Btn3_38"
        '
        'Btn3_39
        '
        Me.Btn3_39.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_39.Name = "Btn3_39"
        Me.Btn3_39.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_39.Text = "Btn3_39"
        '
        'Btn3_40
        '
        Me.Btn3_40.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_40.Name = "Btn3_40"
        Me.Btn3_40.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_40.Text = "Btn3_40"
        '
        'Btn3_41
        '
        Me.Btn3_41.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_41.Name = "Btn3_41"
        Me.Btn3_41.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_41.Text = "Btn3_41"
        '
        'Btn3_42
        '
        Me.Btn3_42.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_42.Name = "Btn3_42"
        Me.Btn3_42.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_42.Text = "Btn3_42"
        '
        'Btn3_43
        '
        Me.Btn3_43.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_43.Name = "Btn3_43"
        Me.Btn3_43.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_43.Text = "Btn3_43"
        '
        'Btn3_44
        '
        Me.Btn3_44.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn3_44.Name = "Btn3_44"
        Me.Btn3_44.Size = New System.Drawing.Size(128, 22)
        Me.Btn3_44.Text = "Btn3_44"
        '
        'Btn4
        '
        Me.Btn4.AutoSize = False
        Me.Btn4.BackColor = System.Drawing.Color.Silver
        Me.Btn4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Btn4_1, Me.Btn4_2, Me.Btn4_3, Me.Btn4_4, Me.Btn4_5, Me.Btn4_6, Me.Btn4_7, Me.Btn4_8, Me.Btn4_9, Me.Btn4_10, Me.Btn4_11, Me.Btn4_12, Me.Btn4_13, Me.Btn4_14, Me.Btn4_15, Me.Btn4_16, Me.Btn4_17, Me.Btn4_18, Me.Btn4_19, Me.Btn4_20, Me.Btn4_21, Me.Btn4_22, Me.Btn4_23, Me.Btn4_24, Me.Btn4_25, Me.Btn4_26, Me.Btn4_27, Me.Btn4_28, Me.Btn4_29, Me.Btn4_30, Me.Btn4_31, Me.Btn4_32, Me.Btn4_33, Me.Btn4_34, Me.Btn4_35, Me.Btn4_36, Me.Btn4_37, Me.Btn4_38, Me.Btn4_39, Me.Btn4_40, Me.Btn4_41, Me.Btn4_42, Me.Btn4_43, Me.Btn4_44})
        Me.Btn4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn4.ForeColor = System.Drawing.Color.White
        Me.Btn4.Image = CType(resources.GetObject("Btn4.Image"), System.Drawing.Image)
        Me.Btn4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4.ImageTransparentColor = System.Drawing.Color.White
        Me.Btn4.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Btn4.Name = "Btn4"
        Me.Btn4.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.Btn4.Size = New System.Drawing.Size(80, 33)
        Me.Btn4.Text = "Btn4"
        Me.Btn4.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.Btn4.ToolTipText = "Size"
        '
        'Btn4_1
        '
        Me.Btn4_1.BackColor = System.Drawing.SystemColors.Control
        Me.Btn4_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Btn4_1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_1.ImageTransparentColor = System.Drawing.Color.White
        Me.Btn4_1.Name = "Btn4_1"
        Me.Btn4_1.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_1.Text = "Btn4_1"
        '
        'Btn4_2
        '
        Me.Btn4_2.BackColor = System.Drawing.SystemColors.Control
        Me.Btn4_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Btn4_2.CheckOnClick = True
        Me.Btn4_2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn4_2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_2.Name = "Btn4_2"
        Me.Btn4_2.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_2.Text = "Btn4_2"
        '
        'Btn4_3
        '
        Me.Btn4_3.BackColor = System.Drawing.SystemColors.Control
        Me.Btn4_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Btn4_3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn4_3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_3.Name = "Btn4_3"
        Me.Btn4_3.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_3.Text = "Btn4_3"
        '
        'Btn4_4
        '
        Me.Btn4_4.BackColor = System.Drawing.SystemColors.Control
        Me.Btn4_4.Checked = True
        Me.Btn4_4.CheckOnClick = True
        Me.Btn4_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Btn4_4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn4_4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_4.Name = "Btn4_4"
        Me.Btn4_4.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_4.Text = "Btn4_4"
        '
        'Btn4_5
        '
        Me.Btn4_5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_5.Name = "Btn4_5"
        Me.Btn4_5.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_5.Text = "Btn4_5"
        '
        'Btn4_6
        '
        Me.Btn4_6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_6.Name = "Btn4_6"
        Me.Btn4_6.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_6.Text = "Btn4_6"
        '
        'Btn4_7
        '
        Me.Btn4_7.Checked = True
        Me.Btn4_7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Btn4_7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_7.ImageTransparentColor = System.Drawing.Color.White
        Me.Btn4_7.Name = "Btn4_7"
        Me.Btn4_7.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_7.Text = "Btn4_7"
        '
        'Btn4_8
        '
        Me.Btn4_8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_8.Name = "Btn4_8"
        Me.Btn4_8.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_8.Text = "Btn4_8"
        '
        'Btn4_9
        '
        Me.Btn4_9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_9.Name = "Btn4_9"
        Me.Btn4_9.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_9.Text = "Btn4_9"
        '
        'Btn4_10
        '
        Me.Btn4_10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_10.Name = "Btn4_10"
        Me.Btn4_10.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_10.Text = "Btn4_10"
        '
        'Btn4_11
        '
        Me.Btn4_11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_11.Name = "Btn4_11"
        Me.Btn4_11.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_11.Text = "Btn4_11"
        '
        'Btn4_12
        '
        Me.Btn4_12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_12.Name = "Btn4_12"
        Me.Btn4_12.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_12.Text = "Btn4_12"
        '
        'Btn4_13
        '
        Me.Btn4_13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_13.Name = "Btn4_13"
        Me.Btn4_13.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_13.Text = "Btn4_13"
        '
        'Btn4_14
        '
        Me.Btn4_14.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_14.Name = "Btn4_14"
        Me.Btn4_14.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_14.Text = "Btn4_14"
        '
        'Btn4_15
        '
        Me.Btn4_15.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_15.Name = "Btn4_15"
        Me.Btn4_15.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_15.Text = "Btn4_15"
        '
        'Btn4_16
        '
        Me.Btn4_16.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_16.Name = "Btn4_16"
        Me.Btn4_16.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_16.Text = "Btn4_16"
        '
        'Btn4_17
        '
        Me.Btn4_17.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_17.Name = "Btn4_17"
        Me.Btn4_17.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_17.Text = "Btn4_17"
        '
        'Btn4_18
        '
        Me.Btn4_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn4_18.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_18.Name = "Btn4_18"
        Me.Btn4_18.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_18.Text = "Btn4_18"
        '
        'Btn4_19
        '
        Me.Btn4_19.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_19.Name = "Btn4_19"
        Me.Btn4_19.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_19.Text = "Btn4_19"
        '
        'Btn4_20
        '
        Me.Btn4_20.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_20.Name = "Btn4_20"
        Me.Btn4_20.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_20.Text = "Btn4_20"
        '
        'Btn4_21
        '
        Me.Btn4_21.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_21.Name = "Btn4_21"
        Me.Btn4_21.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_21.Text = "Btn4_21"
        '
        'Btn4_22
        '
        Me.Btn4_22.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_22.Name = "Btn4_22"
        Me.Btn4_22.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_22.Text = "Btn4_22"
        '
        'Btn4_23
        '
        Me.Btn4_23.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_23.Name = "Btn4_23"
        Me.Btn4_23.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_23.Text = "Btn4_23"
        '
        'Btn4_24
        '
        Me.Btn4_24.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_24.Name = "Btn4_24"
        Me.Btn4_24.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_24.Text = "Btn4_24"
        '
        'Btn4_25
        '
        Me.Btn4_25.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_25.Name = "Btn4_25"
        Me.Btn4_25.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_25.Text = "Btn4_25"
        '
        'Btn4_26
        '
        Me.Btn4_26.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_26.Name = "Btn4_26"
        Me.Btn4_26.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_26.Text = "Btn4_26"
        '
        'Btn4_27
        '
        Me.Btn4_27.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_27.Name = "Btn4_27"
        Me.Btn4_27.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_27.Text = "Btn4_27"
        '
        'Btn4_28
        '
        Me.Btn4_28.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_28.Name = "Btn4_28"
        Me.Btn4_28.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_28.Text = "Btn4_28"
        '
        'Btn4_29
        '
        Me.Btn4_29.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_29.Name = "Btn4_29"
        Me.Btn4_29.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_29.Text = "Btn4_29"
        '
        'Btn4_30
        '
        Me.Btn4_30.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_30.Name = "Btn4_30"
        Me.Btn4_30.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_30.Text = "Btn4_30"
        '
        'Btn4_31
        '
        Me.Btn4_31.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_31.Name = "Btn4_31"
        Me.Btn4_31.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_31.Text = "Btn4_31"
        '
        'Btn4_32
        '
        Me.Btn4_32.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_32.Name = "Btn4_32"
        Me.Btn4_32.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_32.Text = "Btn4_32"
        '
        'Btn4_33
        '
        Me.Btn4_33.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_33.Name = "Btn4_33"
        Me.Btn4_33.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_33.Text = "Btn4_33"
        '
        'Btn4_34
        '
        Me.Btn4_34.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_34.Name = "Btn4_34"
        Me.Btn4_34.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_34.Text = "Btn4_34"
        '
        'Btn4_35
        '
        Me.Btn4_35.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_35.Name = "Btn4_35"
        Me.Btn4_35.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_35.Text = "Btn4_35"
        '
        'Btn4_36
        '
        Me.Btn4_36.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_36.Name = "Btn4_36"
        Me.Btn4_36.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_36.Text = "Btn4_36"
        '
        'Btn4_37
        '
        Me.Btn4_37.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_37.Name = "Btn4_37"
        Me.Btn4_37.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_37.Text = "Btn4_37"
        '
        'Btn4_38
        '
        Me.Btn4_38.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_38.Name = "Btn4_38"
        Me.Btn4_38.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_38.Text = "Btn4_38"
        '
        'Btn4_39
        '
        Me.Btn4_39.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_39.Name = "Btn4_39"
        Me.Btn4_39.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_39.Text = "Btn4_39"
        '
        'Btn4_40
        '
        Me.Btn4_40.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_40.Name = "Btn4_40"
        Me.Btn4_40.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_40.Text = "Btn4_40"
        '
        'Btn4_41
        '
        Me.Btn4_41.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_41.Name = "Btn4_41"
        Me.Btn4_41.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_41.Text = "Btn4_41"
        '
        'Btn4_42
        '
        Me.Btn4_42.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_42.Name = "Btn4_42"
        Me.Btn4_42.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_42.Text = "Btn4_42"
        '
        'Btn4_43
        '
        Me.Btn4_43.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_43.Name = "Btn4_43"
        Me.Btn4_43.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_43.Text = "Btn4_43"
        '
        'Btn4_44
        '
        Me.Btn4_44.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn4_44.Name = "Btn4_44"
        Me.Btn4_44.Size = New System.Drawing.Size(128, 22)
        Me.Btn4_44.Text = "Btn4_44"
        '
        'Btn5
        '
        Me.Btn5.AutoSize = False
        Me.Btn5.BackColor = System.Drawing.Color.Silver
        Me.Btn5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Btn5_1, Me.Btn5_2, Me.Btn5_3, Me.Btn5_4, Me.Btn5_5, Me.Btn5_6, Me.Btn5_7, Me.Btn5_8, Me.Btn5_9})
        Me.Btn5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn5.ForeColor = System.Drawing.Color.White
        Me.Btn5.Image = CType(resources.GetObject("Btn5.Image"), System.Drawing.Image)
        Me.Btn5.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Btn5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn5.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Btn5.Name = "Btn5"
        Me.Btn5.Size = New System.Drawing.Size(80, 33)
        Me.Btn5.Text = "Btn5"
        Me.Btn5.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.Btn5.ToolTipText = "Insul Thk 1"
        '
        'Btn5_1
        '
        Me.Btn5_1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn5_1.Name = "Btn5_1"
        Me.Btn5_1.Size = New System.Drawing.Size(120, 22)
        Me.Btn5_1.Text = "Btn5_1"
        '
        'Btn5_2
        '
        Me.Btn5_2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn5_2.Name = "Btn5_2"
        Me.Btn5_2.Size = New System.Drawing.Size(120, 22)
        Me.Btn5_2.Text = "Btn5_2"
        '
        'Btn5_3
        '
        Me.Btn5_3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn5_3.Name = "Btn5_3"
        Me.Btn5_3.Size = New System.Drawing.Size(120, 22)
        Me.Btn5_3.Text = "Btn5_3"
        '
        'Btn5_4
        '
        Me.Btn5_4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn5_4.Name = "Btn5_4"
        Me.Btn5_4.Size = New System.Drawing.Size(120, 22)
        Me.Btn5_4.Text = "Btn5_4"
        '
        'Btn5_5
        '
        Me.Btn5_5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn5_5.Name = "Btn5_5"
        Me.Btn5_5.Size = New System.Drawing.Size(120, 22)
        Me.Btn5_5.Text = "Btn5_5"
        '
        'Btn5_6
        '
        Me.Btn5_6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn5_6.Name = "Btn5_6"
        Me.Btn5_6.Size = New System.Drawing.Size(120, 22)
        Me.Btn5_6.Text = "Btn5_6"
        '
        'Btn5_7
        '
        Me.Btn5_7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn5_7.Name = "Btn5_7"
        Me.Btn5_7.Size = New System.Drawing.Size(120, 22)
        Me.Btn5_7.Text = "Btn5_7"
        '
        'Btn5_8
        '
        Me.Btn5_8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn5_8.Name = "Btn5_8"
        Me.Btn5_8.Size = New System.Drawing.Size(120, 22)
        Me.Btn5_8.Text = "Btn5_8"
        '
        'Btn5_9
        '
        Me.Btn5_9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn5_9.Name = "Btn5_9"
        Me.Btn5_9.Size = New System.Drawing.Size(120, 22)
        Me.Btn5_9.Text = "Btn5_9"
        '
        'Btn6
        '
        Me.Btn6.AutoSize = False
        Me.Btn6.BackColor = System.Drawing.Color.Silver
        Me.Btn6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Btn6_1, Me.Btn6_2, Me.Btn6_3, Me.Btn6_4, Me.Btn6_5, Me.Btn6_6, Me.Btn6_7, Me.Btn6_8, Me.Btn6_9})
        Me.Btn6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn6.ForeColor = System.Drawing.Color.White
        Me.Btn6.Image = CType(resources.GetObject("Btn6.Image"), System.Drawing.Image)
        Me.Btn6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn6.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.Btn6.Name = "Btn6"
        Me.Btn6.ShowDropDownArrow = False
        Me.Btn6.Size = New System.Drawing.Size(80, 33)
        Me.Btn6.Text = "Btn6"
        Me.Btn6.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.Btn6.ToolTipText = "Insul Thk 1"
        '
        'Btn6_1
        '
        Me.Btn6_1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn6_1.Name = "Btn6_1"
        Me.Btn6_1.Size = New System.Drawing.Size(120, 22)
        Me.Btn6_1.Text = "Btn6_1"
        '
        'Btn6_2
        '
        Me.Btn6_2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn6_2.Name = "Btn6_2"
        Me.Btn6_2.Size = New System.Drawing.Size(120, 22)
        Me.Btn6_2.Text = "Btn6_2"
        '
        'Btn6_3
        '
        Me.Btn6_3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn6_3.Name = "Btn6_3"
        Me.Btn6_3.Size = New System.Drawing.Size(120, 22)
        Me.Btn6_3.Text = "Btn6_3"
        '
        'Btn6_4
        '
        Me.Btn6_4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn6_4.Name = "Btn6_4"
        Me.Btn6_4.Size = New System.Drawing.Size(120, 22)
        Me.Btn6_4.Text = "Btn6_4"
        '
        'Btn6_5
        '
        Me.Btn6_5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn6_5.Name = "Btn6_5"
        Me.Btn6_5.Size = New System.Drawing.Size(120, 22)
        Me.Btn6_5.Text = "Btn6_5"
        '
        'Btn6_6
        '
        Me.Btn6_6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn6_6.Name = "Btn6_6"
        Me.Btn6_6.Size = New System.Drawing.Size(120, 22)
        Me.Btn6_6.Text = "Btn6_6"
        '
        'Btn6_7
        '
        Me.Btn6_7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn6_7.Name = "Btn6_7"
        Me.Btn6_7.Size = New System.Drawing.Size(120, 22)
        Me.Btn6_7.Text = "Btn6_7"
        '
        'Btn6_8
        '
        Me.Btn6_8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn6_8.Name = "Btn6_8"
        Me.Btn6_8.Size = New System.Drawing.Size(120, 22)
        Me.Btn6_8.Text = "Btn6_8"
        '
        'Btn6_9
        '
        Me.Btn6_9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Btn6_9.Name = "Btn6_9"
        Me.Btn6_9.Size = New System.Drawing.Size(120, 22)
        Me.Btn6_9.Text = "Btn6_9"
        '
        'ToolStripStatusLabel8
        '
        Me.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8"
        Me.ToolStripStatusLabel8.Size = New System.Drawing.Size(0, 29)
        '
        'ToolStripComboBox6
        '
        Me.ToolStripComboBox6.Name = "ToolStripComboBox6"
        Me.ToolStripComboBox6.Size = New System.Drawing.Size(211, 34)
        Me.ToolStripComboBox6.Visible = False
        '
        'ToolStripTextBox3
        '
        Me.ToolStripTextBox3.AutoSize = False
        Me.ToolStripTextBox3.BackColor = System.Drawing.Color.Red
        Me.ToolStripTextBox3.Name = "ToolStripTextBox3"
        Me.ToolStripTextBox3.Size = New System.Drawing.Size(1, 34)
        Me.ToolStripTextBox3.Text = "                                                                                " & _
    "                            "
        Me.ToolStripTextBox3.Visible = False
        '
        'ToolStripStatusLabel9
        '
        Me.ToolStripStatusLabel9.AutoSize = False
        Me.ToolStripStatusLabel9.Name = "ToolStripStatusLabel9"
        Me.ToolStripStatusLabel9.Size = New System.Drawing.Size(879, 29)
        Me.ToolStripStatusLabel9.Spring = True
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.AutoSize = False
        Me.ToolStripButton15.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ToolStripButton15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton15.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
        Me.ToolStripButton15.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolStripButton15.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripButton15.Size = New System.Drawing.Size(1, 33)
        Me.ToolStripButton15.Text = "ToolStripButton4"
        Me.ToolStripButton15.ToolTipText = "Find"
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.AutoSize = False
        Me.ToolStripButton17.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ToolStripButton17.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton17.Image = CType(resources.GetObject("ToolStripButton17.Image"), System.Drawing.Image)
        Me.ToolStripButton17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton17.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton17.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripButton17.Size = New System.Drawing.Size(34, 33)
        Me.ToolStripButton17.Text = "ToolStripButton4"
        Me.ToolStripButton17.ToolTipText = "Print"
        '
        'ToolStripButton19
        '
        Me.ToolStripButton19.AutoSize = False
        Me.ToolStripButton19.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ToolStripButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton19.Image = CType(resources.GetObject("ToolStripButton19.Image"), System.Drawing.Image)
        Me.ToolStripButton19.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton19.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton19.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton19.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton19.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripButton19.Size = New System.Drawing.Size(33, 33)
        Me.ToolStripButton19.Text = "ToolStripButton19"
        Me.ToolStripButton19.ToolTipText = "Check for Updates"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.AutoSize = False
        Me.ToolStripButton9.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ToolStripButton9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Lime
        Me.ToolStripButton9.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripButton9.Size = New System.Drawing.Size(34, 33)
        Me.ToolStripButton9.Text = "ToolStripButton4"
        Me.ToolStripButton9.ToolTipText = "Settings"
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.AutoSize = False
        Me.ToolStripButton18.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ToolStripButton18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton18.Image = CType(resources.GetObject("ToolStripButton18.Image"), System.Drawing.Image)
        Me.ToolStripButton18.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton18.ImageTransparentColor = System.Drawing.Color.Lime
        Me.ToolStripButton18.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStripButton18.Size = New System.Drawing.Size(34, 33)
        Me.ToolStripButton18.Text = "ToolStripButton3"
        Me.ToolStripButton18.ToolTipText = "Support"
        '
        'ToolStripStatusLabel10
        '
        Me.ToolStripStatusLabel10.AutoSize = False
        Me.ToolStripStatusLabel10.Name = "ToolStripStatusLabel10"
        Me.ToolStripStatusLabel10.Size = New System.Drawing.Size(3, 29)
        '
        'StatusStrip3
        '
        Me.StatusStrip3.AllowItemReorder = True
        Me.StatusStrip3.AutoSize = False
        Me.StatusStrip3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StatusStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip3.ImageScalingSize = New System.Drawing.Size(28, 28)
        Me.StatusStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStrip_Tab_Label, Me.StatusStrip_Btn1_Label, Me.StatusStrip_Btn2_Label, Me.StatusStrip_Btn3_Label, Me.StatusStrip_Btn4_Label, Me.StatusStrip_Btn5_Label, Me.StatusStrip_Btn6_Label})
        Me.StatusStrip3.Location = New System.Drawing.Point(0, 31)
        Me.StatusStrip3.Name = "StatusStrip3"
        Me.StatusStrip3.Size = New System.Drawing.Size(2000, 25)
        Me.StatusStrip3.SizingGrip = False
        Me.StatusStrip3.TabIndex = 21
        Me.StatusStrip3.Text = "StatusStrip3"
        '
        'StatusStrip_Tab_Label
        '
        Me.StatusStrip_Tab_Label.AutoSize = False
        Me.StatusStrip_Tab_Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StatusStrip_Tab_Label.Name = "StatusStrip_Tab_Label"
        Me.StatusStrip_Tab_Label.Size = New System.Drawing.Size(27, 20)
        Me.StatusStrip_Tab_Label.Text = " "
        '
        'StatusStrip_Btn1_Label
        '
        Me.StatusStrip_Btn1_Label.AutoSize = False
        Me.StatusStrip_Btn1_Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_Btn1_Label.Name = "StatusStrip_Btn1_Label"
        Me.StatusStrip_Btn1_Label.Size = New System.Drawing.Size(80, 20)
        Me.StatusStrip_Btn1_Label.Text = "Btn1_lbl"
        '
        'StatusStrip_Btn2_Label
        '
        Me.StatusStrip_Btn2_Label.AutoSize = False
        Me.StatusStrip_Btn2_Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_Btn2_Label.Name = "StatusStrip_Btn2_Label"
        Me.StatusStrip_Btn2_Label.Size = New System.Drawing.Size(80, 20)
        Me.StatusStrip_Btn2_Label.Text = "Btn2_lbl"
        '
        'StatusStrip_Btn3_Label
        '
        Me.StatusStrip_Btn3_Label.AutoSize = False
        Me.StatusStrip_Btn3_Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_Btn3_Label.Name = "StatusStrip_Btn3_Label"
        Me.StatusStrip_Btn3_Label.Size = New System.Drawing.Size(80, 20)
        Me.StatusStrip_Btn3_Label.Text = "Btn3_lbl"
        '
        'StatusStrip_Btn4_Label
        '
        Me.StatusStrip_Btn4_Label.AutoSize = False
        Me.StatusStrip_Btn4_Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_Btn4_Label.Name = "StatusStrip_Btn4_Label"
        Me.StatusStrip_Btn4_Label.Size = New System.Drawing.Size(80, 20)
        Me.StatusStrip_Btn4_Label.Text = "Btn4_lbl"
        '
        'StatusStrip_Btn5_Label
        '
        Me.StatusStrip_Btn5_Label.AutoSize = False
        Me.StatusStrip_Btn5_Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_Btn5_Label.Name = "StatusStrip_Btn5_Label"
        Me.StatusStrip_Btn5_Label.Size = New System.Drawing.Size(80, 20)
        Me.StatusStrip_Btn5_Label.Text = "Btn5_lbl"
        '
        'StatusStrip_Btn6_Label
        '
        Me.StatusStrip_Btn6_Label.AutoSize = False
        Me.StatusStrip_Btn6_Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_Btn6_Label.Name = "StatusStrip_Btn6_Label"
        Me.StatusStrip_Btn6_Label.Size = New System.Drawing.Size(80, 20)
        Me.StatusStrip_Btn6_Label.Text = "Btn6_lbl"
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Location = New System.Drawing.Point(12, 244)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 42
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDialog2
        '
        Me.PrintDialog2.UseEXDialog = True
        '
        'PrintForm2
        '
        Me.PrintForm2.DocumentName = "document"
        Me.PrintForm2.Form = Me
        Me.PrintForm2.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm2.PrinterSettings = CType(resources.GetObject("PrintForm2.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm2.PrintFileName = Nothing
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(11, 413)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(158, 17)
        Me.LinkLabel1.TabIndex = 48
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Safe span parameters"
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(225, Byte), Integer))
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AccessibleName = ""
        Me.WebBrowser1.Location = New System.Drawing.Point(300, 174)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.TabIndex = 49
        Me.WebBrowser1.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.DarkRed
        Me.ImageList1.Images.SetKeyName(0, "Union.png")
        Me.ImageList1.Images.SetKeyName(1, "Union1.png")
        Me.ImageList1.Images.SetKeyName(2, "str1x.png")
        Me.ImageList1.Images.SetKeyName(3, "01_Flan3.png")
        Me.ImageList1.Images.SetKeyName(4, "11_Spacing2 - Copy (2).png")
        '
        'frmPipedata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1444, 615)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.StatusStrip3)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmPipedata"
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.StatusStrip3.ResumeLayout(False)
        Me.StatusStrip3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
