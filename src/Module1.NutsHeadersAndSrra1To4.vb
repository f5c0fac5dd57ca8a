' Sets up the four strainer tables (Srra1 to Srra4) on frmPipedata and writes the header labels
' for them and for two nut tables. Each SrraN routine sets the tab position, the unit-dependent
' weight factor and the table name, then loads the table through LoadDataBase1 and clamps MainSize
' to the rows available. It then sets the buttons and, only if the chosen row has data in column
' Sensor1, calls its matching _Headers routine and then GotoForm. The _Headers routines read the
' ActiveDba row picked by MainSize (or by a nut size index) and fill Label1 to Label7. All
' routines share module-level state such as MainSize, Units, WeightFactor and TempString, and each
' one copies ActiveTab into ActiveSub before handing any exception to ErrorCatch.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System
Partial Module Module1
	''' <summary>
	''' Fills the labels from the ActiveDba row picked by ISO_NutSize; the weight in column 9 is
	''' multiplied by WeightFactor and by 0.01, so a stored 250 with WeightFactor 1 shows as "Weight
	''' = 2.5kg".
	''' </summary>
	Public Sub Nuts1_Headers()
		Try
			frmPipedata.Label1.Text = ActiveDba(1, ISO_NutSize, ListCol) & " " & Title
			TempString = Math.Round(Val(ActiveDba(1, ISO_NutSize, 9)) * WeightFactor * 0.01, 2)
			frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
			frmPipedata.Label3.Text = ""
			frmPipedata.Label4.Text = ""
			frmPipedata.Label5.Text = ""
			frmPipedata.Label6.Text = ""
			frmPipedata.Label7.Text = ActivitySpecLong
			' Label7 sits 8 pixels above the status strip, spans half its width and ends 8 pixels
			' short of its right edge; for a strip at Left 0 with Width 800, Label7 gets Width 400
			' and Left 392.
			frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
			frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
			frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
		Catch
			ActiveSub = ActiveTab
			ErrorCatch()
		End Try
	End Sub
	''' <summary>
	''' Works like Nuts1_Headers, but reads the row picked by UNC_NutSize, takes the weight from
	''' column 10 and puts an inch mark after the size.
	''' </summary>
	Public Sub Nuts2_Headers()
		Try
			frmPipedata.Label1.Text = ActiveDba(1, UNC_NutSize, ListCol) & Chr(34) & " " & Title
			TempString = Math.Round(Val(ActiveDba(1, UNC_NutSize, 10)) * WeightFactor * 0.01, 2)
			frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
			frmPipedata.Label3.Text = ""
			frmPipedata.Label4.Text = ""
			frmPipedata.Label5.Text = ""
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
	Public Sub ErrorMessageNuts()
		Try
		Catch
			ActiveSub = ActiveTab
			ErrorCatch()
		End Try
	End Sub
	Public Sub Srra1()
		Try
			SubTab = "Srra1a"
			TabbCount = 1
			TabbQty = 4
			MinMainSize = 6
			LowerLimit = 3
			' HigherLimit takes MainSize as it is before the clamping below, so it can differ from
			' the final MainSize.
			HigherLimit = MainSize
			If Units = "Imperial" Then
				Inchsign = Chr(34)
				' 2.20462 converts kilograms to pounds, so the weight shown by the _Headers
				' routines matches WeightSign.
				WeightFactor = 2.20462
				WeightSign = "lb"
				' Mid with length Len - 1 drops the last character of ASMEClass; a four-character
				' class value keeps its first three. An empty ASMEClass would give a negative
				' length and end in the Catch.
				DataBaseName1 = "Srra1_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
			Else
				Inchsign = ""
				WeightFactor = 1
				WeightSign = "kg"
				DataBaseName1 = "Srra1_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
			End If
			DataFolder1 = "Srra"
			' Column 3 of the loaded table is the one tested below to decide whether the chosen
			' size has data.
			Sensor1 = 3
			LoadDataBase1()
			' The upper clamp runs before the lower one, so MinMainSize wins when the table is
			' short: with LineQtyDbase1 = 5 and MinMainSize = 6, MainSize becomes 5 and then 6.
			' Each change is saved and followed by Clicker.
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
			' Each disabled class button has its ASMEClassEnabled entry cleared as well, keeping
			' the two in step; Srra1 leaves class 4 enabled.
			ChkType = "U_C_Z"
			frmPipedata.Btn2_3.Enabled = False
			ASMEClassEnabled(3) = False
			frmPipedata.Btn2_5.Enabled = False
			ASMEClassEnabled(5) = False
			frmPipedata.Btn2_6.Enabled = False
			ASMEClassEnabled(6) = False
			frmPipedata.Btn2_7.Enabled = False
			ASMEClassEnabled(7) = False
			' A blank or "N/A" cell means this size and class have no entry, so the error routine
			' runs and the headers and GotoForm are skipped.
			If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
				ErrorMessageSizeClass()
				Exit Sub
			End If
			Srra1_Headers()
			GotoForm()

		Catch
			ActiveSub = ActiveTab
			ErrorCatch()
		End Try
	End Sub
	''' <summary>
	''' Same steps as Srra1 with the Srra2 tables, except that MinMainSize is 11 and class 4 is
	''' disabled as well.
	''' </summary>
	Public Sub Srra2()
		Try
			SubTab = "Srra2a"
			TabbCount = 2
			TabbQty = 4
			MinMainSize = 11
			LowerLimit = 3
			HigherLimit = MainSize
			If Units = "Imperial" Then
				Inchsign = Chr(34)
				WeightFactor = 2.20462
				WeightSign = "lb"
				DataBaseName1 = "Srra2_Imperial_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
			Else
				Inchsign = ""
				WeightFactor = 1
				WeightSign = "kg"
				DataBaseName1 = "Srra2_" & Mid(ASMEClass, 1, Len(ASMEClass) - 1)
			End If
			DataFolder1 = "Srra"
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
			frmPipedata.Btn1.ToolTipText = "Size"
			frmPipedata.Btn2.ToolTipText = "ASME Class"
			DesigBtns()
			ChkType = "U_C_Z"
			frmPipedata.Btn2_3.Enabled = False
			ASMEClassEnabled(3) = False
			frmPipedata.Btn2_4.Enabled = False
			ASMEClassEnabled(4) = False
			frmPipedata.Btn2_5.Enabled = False
			ASMEClassEnabled(5) = False
			frmPipedata.Btn2_6.Enabled = False
			ASMEClassEnabled(6) = False
			frmPipedata.Btn2_7.Enabled = False
			ASMEClassEnabled(7) = False
			If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
				ErrorMessageSizeClass()
				Exit Sub
			End If
			Srra2_Headers()
			GotoForm()
		Catch
			ActiveSub = ActiveTab
			ErrorCatch()
		End Try
	End Sub
	''' <summary>
	''' Uses one fixed class-150 table per unit system, so ASMEClass plays no part, Btn2 gets no
	''' tooltip and ChkType is "U_Z". When the row is missing it calls ErrorMessageNuts instead of
	''' ErrorMessageSizeClass.
	''' </summary>
	Public Sub Srra3()
		Try
			SubTab = "Srra3a"
			TabbCount = 3
			TabbQty = 4
			MinMainSize = 6
			LowerLimit = 3
			HigherLimit = MainSize
			If Units = "Imperial" Then
				Inchsign = Chr(34)
				WeightFactor = 2.20462
				WeightSign = "lb"
				DataBaseName1 = "Srra3_Imperial_150"
			Else
				Inchsign = ""
				WeightFactor = 1
				WeightSign = "kg"
				DataBaseName1 = "Srra3_150"
			End If
			DataFolder1 = "Srra"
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
			frmPipedata.Btn1.ToolTipText = "Size"
			DesigBtns()
			ChkType = "U_Z"
			If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
				ErrorMessageNuts()
				Exit Sub
			End If
			Srra3_Headers()
			GotoForm()

		Catch
			ActiveSub = ActiveTab
			ErrorCatch()
		End Try
	End Sub
	''' <summary>
	''' Same steps as Srra3, but with the Srra4 class-150 tables.
	''' </summary>
	Public Sub Srra4()
		Try
			SubTab = "Srra4a"
			TabbCount = 4
			TabbQty = 4
			MinMainSize = 6
			LowerLimit = 3
			HigherLimit = MainSize
			If Units = "Imperial" Then
				Inchsign = Chr(34)
				WeightFactor = 2.20462
				WeightSign = "lb"
				DataBaseName1 = "Srra4_Imperial_150"
			Else
				Inchsign = ""
				WeightFactor = 1
				WeightSign = "kg"
				DataBaseName1 = "Srra4_150"
			End If
			DataFolder1 = "Srra"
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
			frmPipedata.Btn1.ToolTipText = "Size"
			DesigBtns()
			ChkType = "U_Z"
			If ActiveDba(1, MainSize, Sensor1) = "" Or ActiveDba(1, MainSize, Sensor1) = "N/A" Then
				ErrorMessageNuts()
				Exit Sub
			End If
			Srra4_Headers()
			GotoForm()

		Catch
			ActiveSub = ActiveTab
			ErrorCatch()
		End Try
	End Sub
	''' <summary>
	''' Label1 joins DN, the size text from column ListCol, ListUnitsSign, NPS, Title and ASMEClass.
	''' The weight in column 8 is only multiplied by WeightFactor, with no 0.01 scaling as in the
	''' nut headers.
	''' </summary>
	Public Sub Srra1_Headers()
		Try
			frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
			TempString = Math.Round(Val(ActiveDba(1, MainSize, 8)) * WeightFactor, 2)
			frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
			' Column 10 of the loaded row is rebuilt from column 6 on every call, so repeated
			' calls write the same text; a cell holding 1 becomes 1" NPT Drain.
			ActiveDba(1, MainSize, 10) = ActiveDba(1, MainSize, 6) & Chr(34) & " NPT Drain"
			frmPipedata.Label3.Text = ""
			frmPipedata.Label4.Text = ""
			frmPipedata.Label5.Text = ""
			frmPipedata.Label6.Text = ""
			' Label6 must be placed first, because Label5 is stacked 8 pixels above Label6's new
			' Top; together the two labels form a two-line note above the status strip.
			frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
			frmPipedata.Label6.Text = "averaged dimensions are used."
			frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
			frmPipedata.Label5.Text = "Strainers are not standardized,"
			frmPipedata.Label7.Text = ActivitySpecLong
			frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
			frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
			frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8
		Catch
			ActiveSub = ActiveTab
			ErrorCatch()
		End Try
	End Sub
	''' <summary>
	''' Same as Srra1_Headers, but it leaves column 10 of the table unchanged.
	''' </summary>
	Public Sub Srra2_Headers()
		Try
			frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title & " " & ASMEClass
			TempString = Math.Round(Val(ActiveDba(1, MainSize, 8)) * WeightFactor, 2)
			frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
			frmPipedata.Label3.Text = ""
			frmPipedata.Label4.Text = ""
			frmPipedata.Label5.Text = ""
			frmPipedata.Label6.Text = ""
			frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
			frmPipedata.Label6.Text = "averaged dimensions are used."
			frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
			frmPipedata.Label5.Text = "Strainers are not standardized,"
			frmPipedata.Label7.Text = ActivitySpecLong
			frmPipedata.Label7.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label7.Height - 8
			frmPipedata.Label7.Width = frmPipedata.StatusStrip1.Width / 2
			frmPipedata.Label7.Left = frmPipedata.StatusStrip1.Left + frmPipedata.StatusStrip1.Width - frmPipedata.Label7.Width - 8

		Catch
			ActiveSub = ActiveTab
			ErrorCatch()
		End Try
	End Sub
	''' <summary>
	''' Leaves ASMEClass out of Label1, since Srra3 and Srra4 always load a class-150 table.
	''' </summary>
	Public Sub Srra3_Headers()
		Try
			frmPipedata.Label1.Text = DN & ActiveDba(1, MainSize, ListCol) & ListUnitsSign & NPS & " " & Title
			TempString = Math.Round(Val(ActiveDba(1, MainSize, 8)) * WeightFactor, 2)
			frmPipedata.Label2.Text = "Weight = " & TempString & WeightSign
			frmPipedata.Label3.Text = ""
			frmPipedata.Label4.Text = ""
			frmPipedata.Label5.Text = ""
			frmPipedata.Label6.Text = ""
			frmPipedata.Label6.Top = frmPipedata.StatusStrip1.Top - frmPipedata.Label6.Height - 8
			frmPipedata.Label6.Text = "averaged dimensions are used."
			frmPipedata.Label5.Top = frmPipedata.Label6.Top - frmPipedata.Label5.Height - 8
			frmPipedata.Label5.Text = "Strainers are not standardized,"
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
