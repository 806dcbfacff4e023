Namespace PDAGeneralLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLiveInfo
    Inherits frmBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblHeader = New System.Windows.Forms.Label
        Me.lblStrengthCaption = New System.Windows.Forms.Label
        Me.lblStrength = New System.Windows.Forms.Label
        Me.lblDecibelsCaption = New System.Windows.Forms.Label
        Me.lblDecibels = New System.Windows.Forms.Label
        Me.tmrRefresh = New System.Windows.Forms.Timer
        Me.btnExit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.SteelBlue
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblHeader.ForeColor = System.Drawing.Color.White
        Me.lblHeader.Location = New System.Drawing.Point(0, 22)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(240, 31)
        Me.lblHeader.Text = "Live WiFi Info"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblStrengthCaption
        '
        Me.lblStrengthCaption.Location = New System.Drawing.Point(10, 70)
        Me.lblStrengthCaption.Name = "lblStrengthCaption"
        Me.lblStrengthCaption.Size = New System.Drawing.Size(100, 20)
        Me.lblStrengthCaption.Text = "Strength:"
        '
        'lblStrength
        '
        Me.lblStrength.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblStrength.Location = New System.Drawing.Point(110, 70)
        Me.lblStrength.Name = "lblStrength"
        Me.lblStrength.Size = New System.Drawing.Size(120, 20)
        '
        'lblDecibelsCaption
        '
        Me.lblDecibelsCaption.Location = New System.Drawing.Point(10, 100)
        Me.lblDecibelsCaption.Name = "lblDecibelsCaption"
        Me.lblDecibelsCaption.Size = New System.Drawing.Size(100, 20)
        Me.lblDecibelsCaption.Text = "Signal:"
        '
        'lblDecibels
        '
        Me.lblDecibels.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblDecibels.Location = New System.Drawing.Point(110, 100)
        Me.lblDecibels.Name = "lblDecibels"
        Me.lblDecibels.Size = New System.Drawing.Size(120, 20)
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Interval = 1000
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExit.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(3, 283)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(234, 34)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Close"
        '
        'frmLiveInfo
        '
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblDecibels)
        Me.Controls.Add(Me.lblDecibelsCaption)
        Me.Controls.Add(Me.lblStrength)
        Me.Controls.Add(Me.lblStrengthCaption)
        Me.Controls.Add(Me.lblHeader)
        Me.Name = "frmLiveInfo"
        Me.ShowSettings = False
        Me.Text = "Live Info"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblStrengthCaption As System.Windows.Forms.Label
    Friend WithEvents lblStrength As System.Windows.Forms.Label
    Friend WithEvents lblDecibelsCaption As System.Windows.Forms.Label
    Friend WithEvents lblDecibels As System.Windows.Forms.Label
    Friend WithEvents tmrRefresh As System.Windows.Forms.Timer
    Friend WithEvents btnExit As System.Windows.Forms.Button

End Class
End Namespace
