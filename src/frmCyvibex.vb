Partial Public Class frmCyvibex
    Inherits System.Windows.Forms.Form

    Friend WithEvents Btn5_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn5_7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn5_8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn5_9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBox6 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripTextBox3 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents StatusStrip3 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusStrip_Tab_Label As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_Btn1_Label As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_Btn2_Label As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_Btn3_Label As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_Btn4_Label As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_Btn5_Label As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel9 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton17 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDialog2 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintForm2 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents ToolStripButton18 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton19 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuCheckForUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel10 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents SwageAndPipeNipplesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UNCNutsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ISONutsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RackSpansToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcessAreaSpansToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PipeLoopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DistanceToFirstGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Btn6 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents StatusStrip_Btn6_Label As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Btn6_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn6_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn6_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn6_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn6_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn6_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn6_7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn6_8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn6_9 As System.Windows.Forms.ToolStripMenuItem

    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs)

        ' Keeps at most the first four characters, trimmed of spaces, then appends TabbQty. For
        ' example, "AB  9" becomes "AB" followed by TabbQty. A value shorter than four characters
        ' is kept whole before the append.
        ActiveTab = Trim(Mid(ActiveTab, 1, 4)) & TabbQty
        ' Saved only after the value is rebuilt, so the stored tab carries the new TabbQty.
        SaveActiveTab()
        WhiteBlock()

        Combo1.ForeColor = System.Drawing.Color.White


        Clicker()
    End Sub

    Private Sub frmCyvibex_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmCyvibex_Click(sender As System.Object, e As System.EventArgs) Handles Me.Click
        ' Me.Click is raised only for clicks on the form's own surface, not on the controls it
        ' holds.
        AllBtnsWhite()
    End Sub

    Private Sub frmCyvibex_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any error below is skipped, so a failure while saving or closing another window never
        ' stops the form from closing, and the later steps still run.
        On Error Resume Next
        ' Bounds are read into these variables before SaveSizeAndLocation runs. When the window is
        ' closed while minimized, Windows reports Top and Left as -32000, and those values are the
        ' ones stored.
        frmCyvibexTop = Me.Top
        frmCyvibexLeft = Me.Left
        frmCyvibexWidth = Me.Width
        frmCyvibexHeight = Me.Height
        SaveSizeAndLocation()
        ' Other windows are closed so none stays open once the main window goes. Each Close runs
        ' under the error skip above, so one failing does not stop the rest.
        frmAbout.Close() : frmConfigs.Close() : frmNetLicPath.Close() : frmDataInput_Fxly.Close()
        frmNetLicPath.Close() : frmRegister.Close() : frmSplash.Close() : frmParameters.Close()
    End Sub
End Class
