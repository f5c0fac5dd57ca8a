Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChecker
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TimerSize = New System.Windows.Forms.Timer(Me.components)
        Me.TimerASMEClass = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TimerSchedule = New System.Windows.Forms.Timer(Me.components)
        Me.TimerFaceType = New System.Windows.Forms.Timer(Me.components)
        Me.TimerUnits = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAPIRating = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSmallSize = New System.Windows.Forms.Timer(Me.components)
        Me.TimerDINClass = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTableClass = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRating = New System.Windows.Forms.Timer(Me.components)
        Me.TimerValveClass = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(43, 35)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(127, 38)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Check Current Tab"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TimerSize
        '
        Me.TimerSize.Interval = 50
        '
        'TimerASMEClass
        '
        Me.TimerASMEClass.Interval = 500
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'TimerSchedule
        '
        Me.TimerSchedule.Interval = 500
        '
        'TimerFaceType
        '
        '
        'TimerUnits
        '
        '
        'TimerAPIRating
        '
        Me.TimerAPIRating.Interval = 500
        '
        'TimerSmallSize
        '
        '
        'TimerDINClass
        '
        '
        'TimerTableClass
        '
        '
        'TimerRating
        '
        '
        'TimerValveClass
        '
        '
        'frmChecker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(226, 122)
        Me.Controls.Add(Me.Button1)
        Me.Name = "frmChecker"
        Me.Text = "Checker"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TimerSize As System.Windows.Forms.Timer
    Friend WithEvents TimerASMEClass As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TimerSchedule As System.Windows.Forms.Timer
    Friend WithEvents TimerFaceType As System.Windows.Forms.Timer
    Friend WithEvents TimerUnits As System.Windows.Forms.Timer
    Friend WithEvents TimerAPIRating As System.Windows.Forms.Timer
    Friend WithEvents TimerSmallSize As System.Windows.Forms.Timer
    Friend WithEvents TimerDINClass As System.Windows.Forms.Timer
    Friend WithEvents TimerTableClass As System.Windows.Forms.Timer
    Friend WithEvents TimerRating As System.Windows.Forms.Timer
    Friend WithEvents TimerValveClass As System.Windows.Forms.Timer
End Class
