' Drives the main window. On load it reads the navigation and combo images from DataBase/Gensets
' and adjusts the menus to whichever of three edition names AppName holds. It then restores
' configs, saved bounds and settings through shared variables and finishes by calling Clicker.
' Most menu items follow one path: store a four-letter code in ActiveSubSector, call
' LoadActiveSubSector, persist with SaveActiveTab, then call Clicker. The navigation buttons and
' the Combo1_TabN items take the same path but change ActiveTab instead. Load must finish and set
' StartUp to No before the SizeChanged handler reloads anything, and Exit stores the bounds that
' Load restores next time.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Security

Partial Public Class frmPipedata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once before the form is first shown. The steps keep a fixed order: images, edition
    ''' menus, default size and centring, open-form flags, licence, config and gap loading, saved
    ''' bounds, combos and status bar, then the active tab, settings, tab list and Clicker. StartUp
    ''' becomes No only at the very end.
    ''' </summary>
    Private Sub frmPipedata_Load(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strArray(0 To ImageList1.Images.Count - 1) As String

        'This code below loads the ImageCounter array and helps
        'keep track of the active image
        Dim ImageCount As Integer
        For ImageCount = 0 To ImageList1.Images.Count - 1
            strArray(ImageCount) = "Item" & ImageCount.ToString
        Next

        ' Image.FromFile resolves these relative paths against the process's current directory and
        ' keeps each file locked while its image is alive. It throws if a file is missing or is
        ' not a valid image, and that aborts the rest of Load.
        First_a_BMP = Image.FromFile("DataBase/Gensets/001_First_a.png")
        First_b_BMP = Image.FromFile("DataBase/Gensets/001_First_b.png")
        Back_a_BMP = Image.FromFile("DataBase/Gensets/002_Back_a.png")
        Back_b_BMP = Image.FromFile("DataBase/Gensets/002_Back_b.png")
        Forward_a_BMP = Image.FromFile("DataBase/Gensets/003_Forward_a.png")
        Forward_b_BMP = Image.FromFile("DataBase/Gensets/003_Forward_b.png")
        Last_a_BMP = Image.FromFile("DataBase/Gensets/004_Last_a.png")
        Last_b_BMP = Image.FromFile("DataBase/Gensets/004_Last_b.png")
        Combo1_Blank_220_BMP = Image.FromFile("DataBase/Gensets/005_Combo1_220.png")
        Combo1_Blank_420_BMP = Image.FromFile("DataBase/Gensets/006_Combo1_420.png")
        Combo1_Blank_275_BMP = Image.FromFile("DataBase/Gensets/007_Combo1_275.png")
        Combo1_Blank_270_BMP = Image.FromFile("DataBase/Gensets/008_Combo1_270.png")
        Combo1_Blank_150_BMP = Image.FromFile("DataBase/Gensets/009_Combo1_150.png")

        ' The three edition checks are independent. An AppName that matches none of them leaves
        ' the menus as they were designed.
        If AppName = "Pipedata" Then
            DesigMenusForPipedata()
        End If
        If AppName = "Pipedata-Plus" Then
            DesigMenusForPipedataPlus()
        End If
        If AppName = "Pipedata-Pro" Then
            DesigMenusForPipedataPro()
        End If

        'Initial size of the window before the user changes it.
        Me.Height = 760
        ' Setting Height and Width raises SizeChanged. That handler skips its reload until StartUp
        ' is No, so these default sizes do not trigger a reload part way through startup.
        Me.Width = 1042

        'Centers form upon Start (Otherwise defaults to upper left corner)
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
        ' The / operator gives a Double that is converted on assignment. On a 1366 x 768 screen,
        ' Left = (1366 - 1042) / 2 = 162 and Top = (768 - 760) / 2 = 4.
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2

        ToolStripButton15.Width = 34

        AboutFormOpen = False
        SettingsFormOpen = False
        SearchFormOpen = False

        Call GetNetlicStatus()

        Call LoadConfigs()

        Units = Units
        GapIndex = GapIndex
        Call LoadGapFile()

        Call CheckIsOnline()

        Call LoadSizeAndLocation()
        ' A saved top of 0 is treated as no saved bounds, so the centred default stays. Otherwise
        ' the four values filled by LoadSizeAndLocation replace the default, and they are the same
        ' four fields the Exit handler stores.
        If frmPipedataTop <> 0 Then Me.SetBounds(frmPipedataLeft, frmPipedataTop, frmPipedataWidth, frmPipedataHeight)

        Call DesigCombos()

        Call DesigClassFaceSchRatingEtc()

        Call DesigStatusbar1()

        Call LoadActiveTab()

        Call LoadSettings()

        Call LoadTabList()
        Call LoadTabListIndex()

        Call Clicker()

        ' Only the exact string UpdateAvailable in TickerPageTitle turns the update menu item red.
        If TickerPageTitle = "UpdateAvailable" Then
            mnuCheckForUpdates.ForeColor = Color.Red
        End If

        'Ensure that these forms are closed.
        frmRegister.Close()
        frmSplash.Close()
        frmNetLicPath.Close()
        frmStartup.Close()
        ' This must stay the last step. SizeChanged reloads tabs and settings only once StartUp is
        ' No, so the resizes and SetBounds above do not start a second load before startup is
        ' complete.
        StartUp = "No"  'This tells us that we are no longer starting. 



    End Sub

    Private Sub frmPipedata_Paint(ByVal sender As Object, _
           ByVal e As System.Windows.Forms.PaintEventArgs) Handles _
           Me.Paint

        ' b1 is drawn at the client origin, at its own size, on every paint.
        e.Graphics.DrawImage(b1, 0, 0)

        If ActiveTab = "Ptem1" Then

            e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
        End If

    End Sub
    Private Sub frmPipedata_Resize(sender As Object, _
            e As EventArgs) Handles Me.Resize
        ' Refresh invalidates and repaints at once, so the Paint handler redraws at each resize
        ' step instead of waiting.
        Me.Refresh()
    End Sub
    Private Sub frmPipedata_SizeChanged(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles Me.SizeChanged

        ' During startup nothing runs here except the final Refresh.
        If StartUp = "No" Then

            ' Below 500 pixels of height, Label4 to Label7 are hidden; at exactly 500 they show.
            If Me.Height < 500 Then

                Label4.Visible = False
                Label5.Visible = False
                Label6.Visible = False
                Label7.Visible = False

            Else

                Label4.Visible = True
                Label5.Visible = True
                Label6.Visible = True
                Label7.Visible = True

            End If

            ' Both dimensions must exceed 500 before the reload runs. For example, 800 x 450 hides
            ' the labels and skips the reload. 1042 x 760 shows the labels and reloads the active
            ' tab, the settings and Clicker.
            If Me.Width > 500 And Me.Height > 500 Then

                LoadActiveTab()
                Call LoadSettings()
                Call Clicker()

            End If

        End If

        Me.Refresh()

    End Sub

    Private Sub ConfigsToolStripMenuItem_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs)

        ' Closing the default instance first disposes it, so Show creates a new one. A configs
        ' window that is already open is therefore rebuilt and shown again rather than left as it
        ' was.
        frmConfigs.Close()
        frmConfigs.Show()

    End Sub

    Private Sub ToolStripComboBox2_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ToolStripComboBox2_MouseUp( _
            ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub ToolStripComboBox2_SelectedIndexChanged( _
            ByVal sender As Object, ByVal e As EventArgs)

        ' This only records that a selection happened; nothing is saved or redrawn here.
        ComboClicked = "Yes"

    End Sub


    Private Sub ToolStripTextBox1_Click( _
            ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ToolStripComboBox3_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ToolStripComboBox3_SelectedIndexChanged( _
            ByVal sender As Object, ByVal e As EventArgs)

        ' Skipped whenever DesigCombosActive is anything other than No, so selection changes made
        ' while that flag is set neither save settings nor call Clicker.
        If DesigCombosActive = "No" Then
            Call SaveSettings()
            Call Clicker()
        End If
    End Sub

    Private Sub ToolStripComboBox4_Click( _
            ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ToolStripComboBox4_SelectedIndexChanged( _
            ByVal sender As Object, ByVal e As EventArgs)

        If DesigCombosActive = "No" Then

        End If
    End Sub

    Private Sub ToolStripComboBox5_Click( _
            ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ToolStripComboBox5_SelectedIndexChanged( _
           ByVal sender As Object, ByVal e As EventArgs)

        If DesigCombosActive = "No" Then

        End If

    End Sub

    Private Sub ToolStrip1_Click(ByVal sender As Object, ByVal e As EventArgs)

        Call AllBtnsWhite()

    End Sub

    Private Sub ToolStrip1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)

        If LocalPathActive = True Then

        End If

    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)

    End Sub

    Private Sub ToolStripComboBox6_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ToolStripComboBox6_SelectedIndexChanged( _
            ByVal sender As Object, ByVal e As EventArgs)

        ' Each entry is tested separately against the exact combo text. Renaming an entry in the
        ' designer without changing its string here means that choice does nothing.
        If ToolStripComboBox6.Text = "Copy to V11" Then
            Call CopyToV11()
        End If
        If ToolStripComboBox6.Text = "View Database 1" Then
            Call ViewDataBase1()
        End If
        If ToolStripComboBox6.Text = "View Database 2" Then
            Call ViewDataBase2()
        End If
        If ToolStripComboBox6.Text = "Check Current Tab" Then
            frmChecker.Show()
        End If
        If ToolStripComboBox6.Text = "Load Dxf" Then
            Call LoadDxf()
        End If
        If ToolStripComboBox6.Text = "Initialize for distribution" Then
            Call InitializeforDistribution()
        End If
        If ToolStripComboBox6.Text = "Save Default Tabs" Then
            Call AddDefaultSettings()
        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        ' Uses the same close-then-show pattern as frmConfigs, so the About form always opens as a
        ' new instance.
        frmAbout.Close()
        frmAbout.Show()

    End Sub

    Private Sub ToolStripComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' TabbCount is a 1-based position in TabArray, bounded by TabbQty. With TabbQty = 4 and
        ' TabbCount = 4 the forward click does nothing; from 2 it moves to TabArray(3).
        If TabbCount < TabbQty Then
            TabbCount = TabbCount + 1
            ActiveTab = TabArray(TabbCount)
            Call SaveActiveTab()
            Call WhiteBlock()
            Combo1.ForeColor = Color.White
            Call Clicker()
        End If

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' The lower bound is 1. From TabbCount = 1 the back click does nothing; from 3 it moves to
        ' TabArray(2).
        If TabbCount > 1 Then
            TabbCount = TabbCount - 1
            ActiveTab = TabArray(TabbCount)
            Call SaveActiveTab()
            Call WhiteBlock()
            Combo1.ForeColor = Color.White
            Call Clicker()
        End If

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' Keeps the first four characters of ActiveTab and appends 1, so Flan3 becomes Flan1 and
        ' Pipe12 becomes Pipe1.
        ActiveTab = Trim(Mid(ActiveTab, 1, 4)) & "1"
        Call SaveActiveTab()
        Call WhiteBlock()
        Combo1.ForeColor = Color.White
        Call Clicker()

    End Sub

    Private Sub FlangesASMEB165ToolStripMenuItem_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuFlanges.Click

    End Sub

    Private Sub FittingsButtWeldedASMEB169ToolStripMenuItem_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuFittings.Click

    End Sub

    Private Sub ValvesFlangedASMEB16102009ToolStripMenuItem_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles mnuGaskets.Click

    End Sub

    Private Sub MenuStrip1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuStrip1.Click

        Call AllBtnsWhite()

    End Sub

    Private Sub MenuStrip1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuStrip1.DoubleClick

        ' The developer tools toggle only when LocalPathActive is True. Each double-click flips
        ' both controls together, based on whether the text box is visible.
        If LocalPathActive = True Then

            ToolStripButton15.Width = 34

            'Enables Developer Option Tabbing Tool
            If ToolStripTextBox3.Visible = False Then
                ToolStripTextBox3.Visible = True
                ToolStripComboBox6.Visible = True
            Else
                ToolStripTextBox3.Visible = False
                ToolStripComboBox6.Visible = False
            End If

        End If

        ' Runs on every double-click, toggled or not, so the text box holds the current
        ' TablistIndex whenever it is next shown.
        ToolStripTextBox3.Text = TablistIndex

    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub PipeASMEASMEB36ToolStripMenuItem_Click(ByVal sender As Object, _
            ByVal e As System.EventArgs)

        ' ActiveSubSector must be assigned before LoadActiveSubSector. That call takes no argument
        ' and sees the new code only through the shared variable; SaveActiveTab and Clicker then
        ' follow.
        ActiveSubSector = "Pipe"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, _
            ByVal e As System.EventArgs)

        ActiveSubSector = "Flan"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()

    End Sub

    Private Sub ASMEB167SeriesAToolStripMenuItem_Click(ByVal sender As Object, _
            ByVal e As System.EventArgs)

        ActiveSubSector = "Flaa"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()

    End Sub

    Private Sub ASMEB167SeriesBToolStripMenuItem_Click(ByVal sender As Object, _
           ByVal e As System.EventArgs) Handles FlangeTab3.Click
        ' Under the first edition name, only frmYesNoTitle and frmYesNoText are filled, and the
        ' subsector and tab stay as they were. Any other AppName switches to Flap, including one
        ' that matches none of Load's three names.
        If AppName = "Pipedata" Then
            frmYesNoTitle = "ASME B16.47 Series B Flanges"
            frmYesNoText = "For ASME B16.47 Series B Flanges, Please use Pipedata-Plus."

        End If

        If AppName <> "Pipedata" Then
            ActiveSubSector = "Flap"
            Call LoadActiveSubSector()
            Call SaveActiveTab()
            Call Clicker()
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs)


        ' These are the four fields Load passes to SetBounds. They have to be filled before
        ' SaveSizeAndLocation writes them out.
        frmPipedataTop = Me.Top
        frmPipedataLeft = Me.Left
        frmPipedataWidth = Me.Width
        frmPipedataHeight = Me.Height

        ' The End statement that follows stops the program at once, without running form closing
        ' events or other cleanup code. Anything to persist must therefore be saved before it.
        Call SaveSizeAndLocation()
        End

    End Sub

    Private Sub ToolStripComboBox1_Click(sender As Object, e As EventArgs)

        A = A


    End Sub

    Private Sub ToolStrip2_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripDropDownButton1_DisplayStyleChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ToolStripDropDownButton1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub ToolStripLabel1_Click(sender As Object, e As EventArgs)

        ' Saves and calls Clicker in the same order as ToolStripComboBox3, but without checking
        ' DesigCombosActive.
        Call SaveSettings()
        Call Clicker()

    End Sub

    Private Sub Combo1_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub


    Private Sub Combo1_Tab1_Click(ByVal sender As Object, ByVal e As EventArgs)

        Combo1.ForeColor = Color.White

        ' Each Combo1_TabN item puts its caption in A and leaves the rest to Combo1_Selected,
        ' which maps that caption back to a tab name.
        A = Combo1_Tab1.Text

        Call Combo1_Selected()


    End Sub

    ''' <summary>
    ''' Compares A with TitleArray(1) through TitleArray(TitleArrayQty) and takes the TabArray entry
    ''' at the same index. For example, if TitleArray(3) equals A, ActiveTab becomes TabArray(3).
    ''' </summary>
    Sub Combo1_Selected()

        Call WhiteBlock()

        Combo1.ForeColor = Color.White

        For Counter As Object = 1 To TitleArrayQty

            ' The loop does not stop at a match, so if titles repeat, the last match wins. With no
            ' match, ActiveTab is unchanged, yet the tab is still saved and Clicker still runs.
            If TitleArray(Counter) = A Then
                A = A
                ActiveTab = TabArray(Counter)
            End If

        Next

        Call SaveActiveTab()

        Call Clicker()


    End Sub
    Private Sub Combo1_Tab2_Click(ByVal sender As Object, ByVal e As EventArgs)

        Combo1.ForeColor = Color.White

        A = Combo1_Tab2.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab3_Click(ByVal sender As Object, ByVal e As EventArgs)

        Combo1.ForeColor = Color.White

        A = Combo1_Tab3.Text

        Call Combo1_Selected()


    End Sub

    Private Sub Combo1_Tab4_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' From Tab4 onward, Combo1's fore colour is set only inside Combo1_Selected.
        A = Combo1_Tab4.Text

        Call Combo1_Selected()


    End Sub

    Private Sub Combo1_Tab5_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab5.Text

        Call Combo1_Selected()


    End Sub

    Private Sub Combo1_Tab6_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab6.Text

        Call Combo1_Selected()


    End Sub

    Private Sub Combo1_Tab7_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab7.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab8_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab8.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab9_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab9.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab10_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab10.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab11_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab11.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab12_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab12.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab13_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab13.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab14_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab14.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab15_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab15.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab16_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab16.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab17_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab17.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab18_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab18.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab19_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab19.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab20_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab20.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab21_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab21.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab22_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab22.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab23_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab23.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab24_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab24.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab25_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab25.Text

        Call Combo1_Selected()

    End Sub

    Private Sub Combo1_Tab26_Click(ByVal sender As Object, ByVal e As EventArgs)

        A = Combo1_Tab26.Text

        Call Combo1_Selected()


    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuValves.Click
    End Sub

    Private Sub ButtweldedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FittingTab1.Click
        ' Uses the same subsector sequence as the pipe item, with the code Ftbw.
        ActiveSubSector = "Ftbw"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub New2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FlangeTab1.Click
        ActiveSubSector = "Flan"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub ComboSize_MouseLeave(sender As Object, e As EventArgs)
    End Sub

    Private Sub ComboASMEClass_MouseHover(sender As Object, e As EventArgs)
    End Sub

    Private Sub Combo1_MouseHover(sender As Object, e As EventArgs)
    End Sub

    Private Sub FlangeTab2_Click(sender As Object, e As EventArgs) Handles FlangeTab2.Click
        ' The edition check works like the Series B handler: under the first edition name only the
        ' dialog title and text are filled; otherwise the code Flaa is loaded.
        If AppName = "Pipedata" Then
            frmYesNoTitle = "ASME B16.47 Series A Flanges"
            frmYesNoText = "For ASME B16.47 Series A Flanges, Please use Pipedata-Plus."

        End If

        If AppName <> "Pipedata" Then
            ActiveSubSector = "Flaa"
            Call LoadActiveSubSector()
            Call SaveActiveTab()
            Call Clicker()
        End If
    End Sub

    Private Sub ComboFace_MouseHover(sender As Object, e As EventArgs)
    End Sub

    Private Sub MenuStrip1_MouseEnter(sender As Object, e As EventArgs) Handles MenuStrip1.MouseEnter
        Call AllBtnsWhite()
    End Sub

    Private Sub ToolStripButton4_MouseEnter(sender As Object, e As EventArgs)
        Call AllBtnsWhite()
    End Sub

    Private Sub ToolStripButton3_MouseEnter(sender As Object, e As EventArgs)
        Call AllBtnsWhite()
    End Sub

    Private Sub ToolStripButton2_MouseEnter(sender As Object, e As EventArgs)
        Call AllBtnsWhite()
    End Sub

    Private Sub ToolStripButton1_MouseEnter(sender As Object, e As EventArgs)
        Call AllBtnsWhite()
    End Sub

    Private Sub ToolStripMenuItem21_Click(sender As Object, e As EventArgs) Handles mnuPipe.Click
    End Sub

    Private Sub PipeTab1_Click(sender As Object, e As EventArgs) Handles PipeTab1.Click

        ActiveSubSector = "Pipe"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()

    End Sub

    Private Sub PipeTab2_Click(sender As Object, e As EventArgs) Handles PipeTab2.Click

        ' Piwt is reached only when AppName differs from the first edition name checked in Load.
        If AppName = "Pipedata" Then
            frmYesNoTitle = "Pipe by Wall Thickness"
            frmYesNoText = "For Pipe by Wall Thickness, Please use Pipedata-Plus."

        End If


        If AppName <> "Pipedata" Then
            ActiveSubSector = "Piwt"
            Call LoadActiveSubSector()
            Call SaveActiveTab()
            Call Clicker()
        End If

    End Sub

    Private Sub ValveTab1_Click(sender As Object, e As EventArgs) Handles ValveTab1.Click
        ActiveSubSector = "Vlfl"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub FittingTab2_Click(sender As Object, e As EventArgs) Handles FittingTab2.Click

        ActiveSubSector = "Ftsc"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()

    End Sub


    Private Sub MenuStrip1_PaddingChanged(sender As Object, e As EventArgs) Handles MenuStrip1.PaddingChanged

    End Sub

    Private Sub FlangeTab4_Click(sender As Object, e As EventArgs) Handles FlangeTab4.Click
        ' From here to the end of the file, each tab item differs only in the four-letter code it
        ' stores in ActiveSubSector before the shared load, save and Clicker calls.
        ActiveSubSector = "Orif"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub FlangeTab7_Click(sender As Object, e As EventArgs) Handles FlangeTab7.Click
        ActiveSubSector = "Flre"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub FlangeTab5_Click(sender As Object, e As EventArgs) Handles FlangeTab5.Click
        ActiveSubSector = "Fl6b"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub FlangeTab6_Click(sender As Object, e As EventArgs) Handles FlangeTab6.Click
        ActiveSubSector = "Flbx"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub FlangeTab8_Click(sender As Object, e As EventArgs) Handles FlangeTab8.Click
        ActiveSubSector = "Flco"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub FlangeTab9_Click(sender As Object, e As EventArgs) Handles FlangeTab9.Click
        ActiveSubSector = "Fldi"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub FlangeTab10_Click(sender As Object, e As EventArgs) Handles FlangeTab10.Click
        ActiveSubSector = "Flhb"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub FlangeTab11_Click(sender As Object, e As EventArgs) Handles FlangeTab11.Click
        ActiveSubSector = "Flbs"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub GasketTab1_Click(sender As Object, e As EventArgs) Handles GasketTab1.Click
        ' The gasket items store Gflt, Gspr and Grtj through the same sequence.
        ActiveSubSector = "Gflt"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub GasketTab2_Click(sender As Object, e As EventArgs) Handles GasketTab2.Click
        ActiveSubSector = "Gspr"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub GasketTab3_Click(sender As Object, e As EventArgs) Handles GasketTab3.Click
        ActiveSubSector = "Grtj"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub mnuLineBlanks_Click(sender As Object, e As EventArgs) Handles mnuLineBlanks.Click
        ActiveSubSector = "Blnu"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub ValveTab2_Click(sender As Object, e As EventArgs) Handles ValveTab2.Click
        ActiveSubSector = "Vlbw"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub ValveTab3_Click(sender As Object, e As EventArgs) Handles ValveTab3.Click
        ActiveSubSector = "Vlsc"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub WeldedBranchTab1_Click(sender As Object, e As EventArgs)
        ActiveSubSector = "Wbol"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub WeldedBranchTab2_Click(sender As Object, e As EventArgs)
        ActiveSubSector = "Wbpi"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub mnuNuts_Click(sender As Object, e As EventArgs) Handles mnuNuts.Click

    End Sub

    Private Sub ToolStripStatusLabel4_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel4.Click

        ' The status bar label opens the configs form exactly as ConfigsToolStripMenuItem does.
        frmConfigs.Close()
        frmConfigs.Show()

    End Sub

    Private Sub SteelSectionsTab1_Click(sender As Object, e As EventArgs)
        ActiveSubSector = "Stus"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub mnuStrainers_Click(sender As Object, e As EventArgs) Handles mnuStrainers.Click

    End Sub

    Private Sub StrainersTab1_Click(sender As Object, e As EventArgs) Handles StrainersTab1.Click
        ' The five strainer items differ only in the last letter of their code, from Srra to Srre.
        ActiveSubSector = "Srra"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub StrainersTab2_Click(sender As Object, e As EventArgs) Handles StrainersTab2.Click
        ActiveSubSector = "Srrb"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub StrainersTab3_Click(sender As Object, e As EventArgs) Handles StrainersTab3.Click
        ActiveSubSector = "Srrc"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub StrainersTab4_Click(sender As Object, e As EventArgs) Handles StrainersTab4.Click
        ActiveSubSector = "Srrd"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub StrainersTab5_Click(sender As Object, e As EventArgs) Handles StrainersTab5.Click
        ActiveSubSector = "Srre"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub mnuSpacing_Click(sender As Object, e As EventArgs) Handles mnuSpacing.Click
        ' Here the top-level menu item itself stores Gpas, instead of a sub-item.
        ActiveSubSector = "Gpas"
        Call LoadActiveSubSector()
        Call SaveActiveTab()
        Call Clicker()
    End Sub

    Private Sub Btn2_Click(sender As Object, e As EventArgs)


        ' ActiveData changes only when both conditions hold: Btn2 shows no drop-down arrow and its
        ' tooltip is exactly Design Temperature. Otherwise the click leaves ActiveData alone. In
        ' neither case is anything saved or Clicker called.
        If Btn2.ShowDropDownArrow = False And Btn2.ToolTipText = "Design Temperature" Then
            ActiveData = "Design Temperature"

        End If

    End Sub


End Class
