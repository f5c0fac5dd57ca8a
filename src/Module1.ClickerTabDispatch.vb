Imports System.Math
Module Module1
  Public OnTabList As Boolean
  Public TablistIndex As Integer
  ''' <summary>
  ''' Declared without a type, so it is an Object and the loop bound and the increment in Clicker
  ''' are late-bound. It counts the entries in TabListTab, starting from slot 1.
  ''' </summary>
  Public TabListQty
  Public PipeNominalBore As String
  Public ShortVersionNumber As String
  Public AppName As String
  Public ActivityTitle As String

  ' This variable is used to determine which tab needs to be invoked based on the last tab picked in the tab list
  ' Variables used to store parameters shared between subs but from different tabs
  ''' <summary>
  ''' History of visited tab codes, used from index 1 to TabListQty. Clicker never reads or writes
  ''' slot 0. The array must have room for one more entry before Clicker appends one, or the append
  ''' throws and control passes to ErrorCatch.
  ''' </summary>

  ''' <summary>
  ''' Records ActiveTab in the history and refreshes the navigation items, title, checks and toolbar
  ''' fields. It then runs the sub for the chosen tab. All steps sit in one Try, so a failure at any
  ''' point skips the remaining steps and is reported through ErrorCatch along with the tab code.
  ''' </summary>
  Public Sub Clicker()
    Try
      Dim k As Integer

      PipeNominalBore = PipeNominalBore

      ' set all variables central to the operation of the module
      OnTabList = False

      ' check to see if the tab has already been invoked
      For k = 1 To TabListQty
        If TabListTab(k) = ActiveTab Then 'tab has already been invoked and is on the tablist
          OnTabList = True
        End If
      Next
      ' A new tab is appended at the end and becomes the current position. For example, with 3
      ' entries it goes into slot 4 and TablistIndex becomes 4. Both values are saved immediately,
      ' so the stored history matches the history in memory.
      If OnTabList = False Then
        TabListQty = TabListQty + 1
        TablistIndex = TabListQty
        TabListTab(TabListQty) = ActiveTab
        SaveTablist()
        SaveTabListIndex()
      End If

      PipeNominalBore = PipeNominalBore

      ' set the ToolStripMenuItem "overrides" for the tab modules
      ' and the back/forward arrow buttons
      frmPipedata.ToolStripMenuItem1.Enabled = True
      frmPipedata.ToolStripMenuItem2.Enabled = True
      If TablistIndex = TabListQty Then
        frmPipedata.ToolStripMenuItem1.Enabled = False
      End If
      If TablistIndex = 1 Then
        frmPipedata.ToolStripMenuItem2.Enabled = False
      End If
      frmPipedata.LinkLabel1.Visible = False

      PipeNominalBore = PipeNominalBore
      LoadSettings()

      ' Load the window caption/activity title
      PipeNominalBore = PipeNominalBore
      GetTitle()

      ' Insert the checkmarks on the ToolStripMenuItems
      ActiveTab = ActiveTab
      AddChecks()

      ' Insert the Counters into the ToolStripBarText -
      ' Designation, Class, Face, Schedule, Rating, Ends Bevel
      DesigClassFaceSchRatingEtc()
      ' Insert the Size into the ToolStripBarText
      frmPipedata.ToolStripTextBox3.Text = MainSize & " " & SmallSize
      ' Insert the index into the ToolStripBarText
      frmPipedata.ToolStripTextBox3.Text = frmPipedata.ToolStripTextBox3.Text & " " & TablistIndex

      ' run the selected Tab Sub/Module
      PipeNominalBore = PipeNominalBore
      ' Each test is a separate If rather than ElseIf, so every line below is evaluated on each
      ' call and the tab codes must be unique. A code with no matching line is still recorded in
      ' the history and still gets the title and toolbar updates, but no page is shown for it.
      If ActiveTab = "Ptem1" Then ' "Flange Pressure-Temperature Ratings"
        frmPipedata.Text = AppName & " ASME Flange Pressure-Temperature Ratings"
        Ptem1()
      End If
      If ActiveTab = "Psiz1" Then Psiz1() ' "Pipe Sizing"
      If ActiveTab = "Pwal1" Then Pwal1() ' "Wall Thickness"
      If ActiveTab = "Fxly1" Then Fxly1() ' "Pipe Fixity"
      If ActiveTab = "Fxly2" Then Fxly2() ' "Pipe Fixity (Rigid Elbows)"
      If ActiveTab = "Span1" Then Span1() ' "Pipe Span Lengths"
      If ActiveTab = "Span2" Then Span2() ' "Pipe Sustained Span Lengths"
      If ActiveTab = "Comp1" Then Comp1() ' "Pipe Thermal Compensation"
      If ActiveTab = "Gpas1" Then Gpas1() ' "Valve Dimensions & Po/Ps"
      If ActiveTab = "Gpas2" Then Gpas2() ' "Pipe Schedules"
      If ActiveTab = "Gpas3" Then Gpas3() ' "Fluid Density"
      If ActiveTab = "Gpas4" Then Gpas4() ' "Fluid Velocity"
      If ActiveTab = "Srre1" Then Srre1() ' "Initial Data"
      If ActiveTab = "Srrd1" Then Srrd1() ' "Results Summary"
      If ActiveTab = "Srrc1" Then Srrc1() ' "Sizing Results"
      If ActiveTab = "Srrb1" Then Srrb1() ' "Body Thickness"
      If ActiveTab = "Srrb2" Then Srrb2() ' "Body Thickness"
      If ActiveTab = "Srrb3" Then Srrb3() ' "Actuator Thrust"
      If ActiveTab = "Srra1" Then Srra1() ' "Actuators"
      If ActiveTab = "Srra2" Then Srra2() ' "Forces & Torques"
      If ActiveTab = "Srra3" Then Srra3() ' "Seat Stresses"
      If ActiveTab = "Srra4" Then Srra4() ' "AOV cV"

      ' This caption is set after the subs above have run and before those below. A caption set by
      ' a sub above is replaced here, except the Ptem1 one, while the subs below can still set
      ' their own caption afterwards.
      If ActiveTab <> "Ptem1" Then frmPipedata.Text = AppName & " " & ShortVersionNumber & " " & ActivityTitle

      If ActiveTab = "Nuts1" Then Nuts1() ' "Sizing Excel"
      If ActiveTab = "Nuts2" Then Nuts2() ' "Pressure Drop Excel"
      If ActiveTab = "Wbpi1" Then Wbpi1() ' "General Pipe Weight"

      If ActiveTab = "Wbpi2" Then Wbpi2() ' "Miscellaneous Pipe Weights"
      If ActiveTab = "Wbpi3" Then Wbpi3() ' "Miscellaneous Pipe Weights"
      If ActiveTab = "Wbpi4" Then Wbpi4() ' "Miscellaneous Pipe Weights"
      If ActiveTab = "Wbpi5" Then Wbpi5() ' "Miscellaneous Pipe Weights"
      If ActiveTab = "Wbpi6" Then Wbpi6() ' "Miscellaneous Pipe Weights"
      If ActiveTab = "Wbpi7" Then Wbpi7() ' "Miscellaneous Pipe Weights"
      If ActiveTab = "Wbpi8" Then Wbpi8() ' "Miscellaneous Pipe Weights"
      If ActiveTab = "Wbpi9" Then Wbpi9() ' "Miscellaneous Pipe Weights"
      If ActiveTab = "Wbpi10" Then Wbpi10() ' "Miscellaneous Pipe Weights"
      If ActiveTab = "Wbpi11" Then Wbpi11() ' "Miscellaneous Pipe Weights"
      If ActiveTab = "Wbpi12" Then Wbpi12() ' "Miscellaneous Pipe Weights"

      If ActiveTab = "Wbol1" Then Wbol1() ' "General Pipe SS Data"
      If ActiveTab = "Wbol2" Then Wbol2() ' "Miscellaneous Stainless Weights"
      If ActiveTab = "Wbol3" Then Wbol3() ' "Miscellaneous Stainless Weights"
      If ActiveTab = "Wbol4" Then Wbol4() ' "Miscellaneous Stainless Weights"
      If ActiveTab = "Wbol5" Then Wbol5() ' "Miscellaneous Stainless Weights"
      If ActiveTab = "Wbol6" Then Wbol6() ' "Miscellaneous Stainless Weights"
      If ActiveTab = "Wbol7" Then Wbol7() ' "Miscellaneous Stainless Weights"
      If ActiveTab = "Wbol8" Then Wbol8() ' "Miscellaneous Stainless Weights"
      If ActiveTab = "Wbol9" Then Wbol9() ' "Miscellaneous Stainless Weights"
      If ActiveTab = "Wbol10" Then Wbol10() ' "Miscellaneous Stainless Weights"
      If ActiveTab = "Wbol11" Then Wbol11() ' "Miscellaneous Stainless Weights"
      If ActiveTab = "Wbol12" Then Wbol12() ' "Miscellaneous Stainless Weights"
      If ActiveTab = "Wbol13" Then Wbol13() ' "Miscellaneous Stainless Weights"

      If ActiveTab = "Piwt1" Then Piwt1() ' "Pipe Weight List"

      If ActiveTab = "Vlsw1" Then Vlsw1() ' "Gate Body"
      If ActiveTab = "Vlsw2" Then Vlsw2() ' "Gate Part Weights"
      If ActiveTab = "Vlsw3" Then Vlsw3() ' "Gate Fl Part Weights"
      If ActiveTab = "Vlsw4" Then Vlsw4() ' "Gate BEnds only Weights"
      If ActiveTab = "Vlsw5" Then Vlsw5() ' "Gate Dimensions/W/balls"

      If ActiveTab = "Vlsc1" Then Vlsc1() ' "Ball Body"
      If ActiveTab = "Vlsc2" Then Vlsc2() ' "Ball Fl Bod Wts"
      If ActiveTab = "Vlsc3" Then Vlsc3() ' "Ball F.B.Wts"
      If ActiveTab = "Vlsc4" Then Vlsc4() ' "Ball B.Wts"
      If ActiveTab = "Vlsc5" Then Vlsc5() ' "Ball Dimensions/Wt"

      If ActiveTab = "Vlbw1" Then Vlbw1() ' "Globe Body"
      If ActiveTab = "Vlbw2" Then Vlbw2() ' "Globe Fl Bod Wts"
      If ActiveTab = "Vlbw3" Then Vlbw3() ' "Bods &  BE Bodies Wts"
      If ActiveTab = "Vlbw4" Then Vlbw4() ' "Globe Dimensions/Wt"

      If ActiveTab = "Blnu1" Then Blnu1() ' "Bridge Lug Standards"
      If ActiveTab = "Blnu2" Then Blnu2() ' "Bridge Lugs (older British Style)"
      If ActiveTab = "Blnu3" Then Blnu3() ' "Bridge Lug Standards"
      If ActiveTab = "Blnu4" Then Blnu4() ' "Bridge Lug Standards"

      If ActiveTab = "Grtj1" Then Grtj1() ' "Explanatory Notes"
      If ActiveTab = "Grtj2" Then Grtj2() ' "Colour Coding"
      If ActiveTab = "Grtj3" Then Grtj3() ' "Colour Coding"

      If ActiveTab = "Gspr1" Then Gspr1() ' "General Spring Loading Notes"
      If ActiveTab = "Gspr2" Then Gspr2() ' "Spring Loading Notes"
      If ActiveTab = "Gspr3" Then Gspr3() ' "Spring Parameters"

      If ActiveTab = "Gflt1" Then Gflt1() ' "Insulation & Horizontal Loads"
      If ActiveTab = "Gflt2" Then Gflt2() ' "Critical Temp Table"
      If ActiveTab = "Gflt3" Then Gflt3() ' "Pipe Schedules"

      If ActiveTab = "Flan1" Then Flan1() ' "Equivalent Pressures: Carbon steel and Stainless steel"
      If ActiveTab = "Flan2" Then Flan2() ' "Equivalent Pressures: Differences"
      If ActiveTab = "Flan3" Then Flan3() ' "ASME B16.5 Notes"
      If ActiveTab = "Flan4" Then Flan4() ' "ASME B16.5 Carbon steel Body Ratings"
      If ActiveTab = "Flan5" Then Flan5() ' "ASME B16.5 Stainless steel Body Ratings"
      If ActiveTab = "Flan6" Then Flan6() ' "ASME B16.5 Aluminum Body Ratings"
      If ActiveTab = "Flan7" Then Flan7() ' "Old system & Pressure-Temp Rating system"

      If ActiveTab = "Flaa1" Then Flaa1() ' "ASME B16.5 Pipe Wall Thicknesses"
      If ActiveTab = "Flaa2" Then Flaa2() ' "ASME B16.5 Pipe Wall Thicknesses"

      If ActiveTab = "Flap1" Then Flap1() ' "ASME B16.5 Dimensions & Weights"
      If ActiveTab = "Flap2" Then Flap2() '"Weldneck Flange dimensional proportions"

      If ActiveTab = "Orif1" Then Orif1() ' "General Description of Orifice Plates"
      If ActiveTab = "Orif2" Then Orif2() ' "Orifice Plates"
      If ActiveTab = "Orif3" Then Orif3() ' "Straightening Vanes"

      If ActiveTab = "Fl6b1" Then Fl6b1() ' "EN 1092-1 (DIN 2576) Standard"
      If ActiveTab = "Fl6b2" Then Fl6b2() ' "Carbon Steel Sizes"

      If ActiveTab = "Flbx1" Then Flbx1() ' "AFNOR - NFE 29-203"
      If ActiveTab = "Flbx2" Then Flbx2() ' "Dimensions of the Weldneck Flange"

      If ActiveTab = "Flre1" Then Flre1() ' "Reducing Flanges"
      If ActiveTab = "Flre2" Then Flre2() ' "Reducing Flanges"

      If ActiveTab = "Flco1" Then Flco1() ' "Compact Flange Sizes"
      If ActiveTab = "Flco2" Then Flco2() ' "Typical Socket Weld Carbon Steel Compact Flange"
      If ActiveTab = "Flco3" Then Flco3() ' "Typical Slip-On Carbon Steel Compact Flange"

      If ActiveTab = "Fldi1" Then Fldi1() ' "Dimensions of Steel Weldneck Flanges ANSI B16.a"
      If ActiveTab = "Fldi2" Then Fldi2() ' "Dimensions of Steel Weldneck Flanges ANSI B16.5"
      If ActiveTab = "Fldi3" Then Fldi3() ' "Dimensions of Steel Slip on Flanges ANSI B16.a"
      If ActiveTab = "Fldi4" Then Fldi4() ' "Dimensions of Steel Slip on Flanges ANSI B16.5"
      If ActiveTab = "Fldi5" Then Fldi5() ' "Dimensions of Cast Iron Flanges ANSI B16.8"

      If ActiveTab = "Flhb1" Then Flhb1() ' "Dimensions of slip-on Flanges BS 1560 parts 3.2 & 3.3"

      If ActiveTab = "Flbs1" Then Flbs1() ' "British Standard 4504 and British Gas Standard Notes"

      If ActiveTab = "Ftbw1" Then Ftbw1() ' "Ambient Temperatures"
      If ActiveTab = "Ftbw2" Then Ftbw2() ' "Temperature Differences (Early Fixed Roof Storage Tanks)"
      If ActiveTab = "Ftbw3" Then Ftbw3() ' "Temperature Differences (Aluminium Fixed Roof Tanks)"
      If ActiveTab = "Ftbw4" Then Ftbw4() ' "Temperature Differences (Fixed Roof Tanks (freq tuning forks))"
      If ActiveTab = "Ftbw5" Then Ftbw5() ' "Temperature Difference Pont average - side wall thermo pits"
      If ActiveTab = "Ftbw6" Then Ftbw6() ' "Temperature Difference Rim -Chine change average"
      If ActiveTab = "Ftbw7" Then Ftbw7() ' "Temperature Difference data between thermo pits (3 or more)"
      If ActiveTab = "Ftbw8" Then Ftbw8() ' "Temperature DifferenceWater temps-Product st"
      If ActiveTab = "Ftbw9" Then Ftbw9() ' "Wall thicknesses vs. Tank Diameters"
      If ActiveTab = "Ftbw10" Then Ftbw10() ' "Wall thicknesses vs. Tank Diameters (con't Imperial Note A)"
      If ActiveTab = "Ftbw11" Then Ftbw11() ' "Maximum & Minimum temp Differences"

      If ActiveTab = "Ftsc1" Then Ftsc1() ' "API capacity of tank shells"
      If ActiveTab = "Ftsc2" Then Ftsc2() ' "API capacity of tank shells"
      If ActiveTab = "Ftsc3" Then Ftsc3() ' "API capacity of tank shells"
      If ActiveTab = "Ftsc4" Then Ftsc4() ' "API capacity of tank shells"
      If ActiveTab = "Ftsc5" Then Ftsc5() ' "API capacity of tank shells"
      If ActiveTab = "Ftsc6" Then Ftsc6() ' "API capacity of tank shells"
      If ActiveTab = "Ftsc7" Then Ftsc7() ' "API capacity of tank shells"
      If ActiveTab = "Ftsc8" Then Ftsc8() ' "API capacity of tank shells"
      If ActiveTab = "Ftsc9" Then Ftsc9() ' "API capacity of tank shells"
      If ActiveTab = "Ftsc10" Then Ftsc10() ' "API capacity of tank shells"
      If ActiveTab = "Ftsc11" Then Ftsc11() ' "Tank Shell Longitudinal Stresses"
      If ActiveTab = "Ftsc12" Then Ftsc12() ' "Reinforcing pad areas"
      If ActiveTab = "Ftsc13" Then Ftsc13() ' "High Pressure Low Temperature Tank Radiography"
      If ActiveTab = "Ftsc14" Then Ftsc14() ' "Tank Shell Longitudinal Stresses"
      If ActiveTab = "Ftsc15" Then Ftsc15() ' "Tank Shell Longitudinal Stresses"
      If ActiveTab = "Ftsc16" Then Ftsc16() ' "Tank Shell Longitudinal Stresses"
      If ActiveTab = "Ftsc17" Then Ftsc17() ' "Tank Shell Longitudinal Stresses"
      If ActiveTab = "Ftsc18" Then Ftsc18() ' "Tank Shell Longitudinal Stresses"
      If ActiveTab = "Ftsc19" Then Ftsc19() ' "Tank Shell Longitudinal Stresses"
      If ActiveTab = "Ftsc20" Then Ftsc20() ' "Tank Shell Longitudinal Stresses"
      If ActiveTab = "Ftsc21" Then Ftsc21() ' "Tank Shell Longitudinal Stresses"
      If ActiveTab = "Ftsc22" Then Ftsc22() ' "Tank Shell Longitudinal Stresses"
      If ActiveTab = "Ftsc23" Then Ftsc23() ' "Tank Shell Longitudinal Stresses"
      If ActiveTab = "Ftsc24" Then Ftsc24() ' "Tank Shell Longitudinal Stresses"
      If ActiveTab = "Ftsc25" Then Ftsc25() ' "Tank Shell Longitudinal Stresses"

      If ActiveTab = "Ftsw1" Then Ftsw1() ' "Material Parameters"
      If ActiveTab = "Ftsw2" Then Ftsw2() ' "Sample Calculation"
      If ActiveTab = "Ftsw3" Then Ftsw3() ' "Sample Calculation"
      If ActiveTab = "Ftsw4" Then Ftsw4() ' "Sample Calculation"
      If ActiveTab = "Ftsw5" Then Ftsw5() ' "Sample Calc St5d vs St8H"
      If ActiveTab = "Ftsw6" Then Ftsw6() ' "Sample Calc St5d vs St8H"
      If ActiveTab = "Ftsw7" Then Ftsw7() ' "Sample Calc St5d vs St8H"
      If ActiveTab = "Ftsw8" Then Ftsw8() ' "Amb to insol - 35J"
      If ActiveTab = "Ftsw9" Then Ftsw9() ' "Amb to insol - 30J"
      If ActiveTab = "Ftsw10" Then Ftsw10() ' "Amb to insol - 25J"
      If ActiveTab = "Ftsw11" Then Ftsw11() ' "E.West amb to insol - 30J"
      If ActiveTab = "Ftsw12" Then Ftsw12() ' "E.West amb to insol - 25J"
      If ActiveTab = "Ftsw13" Then Ftsw13() ' "Amb to maxsun - 35j"
      If ActiveTab = "Ftsw14" Then Ftsw14() ' "Amb to maxsun - 30j"

      If ActiveTab = "Fswa1" Then Fswa1() ' "Arranged in Style of Tank schedules"
      If ActiveTab = "Fswa2" Then Fswa2() ' "Order by increasing SHELLS - BHP Style"
      If ActiveTab = "Fswa3" Then Fswa3() ' "Order by increasing STACK no- HIP Style"

      If ActiveTab = "Vlfl1" Then Vlfl1() ' "Full Bodied Gate Valves - Basic Lengths"
      If ActiveTab = "Vlfl2" Then Vlfl2() ' "Full Bodied Gate Valves - Face to Face"
      If ActiveTab = "Vlfl3" Then Vlfl3() ' "Full Bodied Gate Valves - Face to Face"
      If ActiveTab = "Vlfl4" Then Vlfl4() ' "Full Bodied Gate Valves - Basic Widths"
      If ActiveTab = "Vlfl5" Then Vlfl5() ' "Full Bodied Gate Valves - Basic Widths"
      If ActiveTab = "Vlfl6" Then Vlfl6() ' "Full Bodied Gate Valves - Basic Heights"
      If ActiveTab = "Vlfl7" Then Vlfl7() ' "Full Bodied Gate Valves - Basic Lengths"
      If ActiveTab = "Vlfl8" Then Vlfl8() ' "Full Bodied Gate Valves - Basic Widths"


      If ActiveTab = "Pipe1" Then Pipe1() ' "Pipe Specs Pipe1 List"

    Catch
      ' ActiveSub names the tab that was active when the exception was raised, whichever step
      ' raised it, including the bookkeeping steps before the tab's own sub.
      ActiveSub = ActiveTab
      ErrorCatch()
    End Try
  End Sub
End Module
