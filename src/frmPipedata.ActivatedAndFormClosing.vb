' Handles pipe data form events: a toolbar click rebuilds and saves the active tab key, a form
' click resets the buttons, and closing stores the window bounds and closes the other forms.
Partial Public Class frmPipedata
    Inherits System.Windows.Forms.Form


    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs)

        ' Keeps the first four characters of ActiveTab, trimmed, and appends TabbQty, so "Pipe7"
        ' with TabbQty 3 becomes "Pipe3".
        ActiveTab = Trim(Mid(ActiveTab, 1, 4)) & TabbQty
        SaveActiveTab()
        WhiteBlock()

        Combo1.ForeColor = System.Drawing.Color.White


        Clicker()
    End Sub

    Private Sub frmPipedata_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmPipedata_Click(sender As System.Object, e As System.EventArgs) Handles Me.Click
        AllBtnsWhite()
    End Sub

    Private Sub frmPipedata_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any error is skipped, so the form still closes even if saving or closing another form
        ' fails.
        On Error Resume Next
        frmPipedataTop = Me.Top
        frmPipedataLeft = Me.Left
        frmPipedataWidth = Me.Width
        frmPipedataHeight = Me.Height
        ' Runs after the four bounds fields are set, so it sees this window's final size and
        ' position.
        SaveSizeAndLocation()
        frmAbout.Close() : frmConfigs.Close() : frmNetLicPath.Close() : frmDataInput_Fxly.Close()
        frmNetLicPath.Close() : frmRegister.Close() : frmSplash.Close() : frmParameters.Close()
    End Sub
End Class
