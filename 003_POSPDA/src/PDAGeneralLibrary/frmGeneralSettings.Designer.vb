Namespace PDAGeneralLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeneralSettings
    Inherits frmBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblHeader = New System.Windows.Forms.Label
        Me.chkQuickScanEnabled = New System.Windows.Forms.CheckBox
        Me.lblQuickScanQty = New System.Windows.Forms.Label
        Me.txtQuickScanQty = New System.Windows.Forms.TextBox
        Me.lblPreamble = New System.Windows.Forms.Label
        Me.txtPreamble = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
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
        Me.lblHeader.Text = "General Settings"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chkQuickScanEnabled
        '
        Me.chkQuickScanEnabled.Location = New System.Drawing.Point(10, 64)
        Me.chkQuickScanEnabled.Name = "chkQuickScanEnabled"
        Me.chkQuickScanEnabled.Size = New System.Drawing.Size(220, 20)
        Me.chkQuickScanEnabled.TabIndex = 0
        Me.chkQuickScanEnabled.Text = "Quick Scan Enabled"
        '
        'lblQuickScanQty
        '
        Me.lblQuickScanQty.Location = New System.Drawing.Point(10, 96)
        Me.lblQuickScanQty.Name = "lblQuickScanQty"
        Me.lblQuickScanQty.Size = New System.Drawing.Size(140, 20)
        Me.lblQuickScanQty.Text = "Quick Scan Qty:"
        '
        'txtQuickScanQty
        '
        Me.txtQuickScanQty.Location = New System.Drawing.Point(150, 94)
        Me.txtQuickScanQty.Name = "txtQuickScanQty"
        Me.txtQuickScanQty.Size = New System.Drawing.Size(80, 21)
        Me.txtQuickScanQty.TabIndex = 1
        '
        'lblPreamble
        '
        Me.lblPreamble.Location = New System.Drawing.Point(10, 128)
        Me.lblPreamble.Name = "lblPreamble"
        Me.lblPreamble.Size = New System.Drawing.Size(140, 20)
        Me.lblPreamble.Text = "Preamble (char code):"
        '
        'txtPreamble
        '
        Me.txtPreamble.Location = New System.Drawing.Point(150, 126)
        Me.txtPreamble.Name = "txtPreamble"
        Me.txtPreamble.Size = New System.Drawing.Size(80, 21)
        Me.txtPreamble.TabIndex = 2
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSave.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(3, 243)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(234, 34)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.DarkRed
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(3, 283)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(234, 34)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "Cancel"
        '
        'frmGeneralSettings
        '
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtPreamble)
        Me.Controls.Add(Me.lblPreamble)
        Me.Controls.Add(Me.txtQuickScanQty)
        Me.Controls.Add(Me.lblQuickScanQty)
        Me.Controls.Add(Me.chkQuickScanEnabled)
        Me.Controls.Add(Me.lblHeader)
        Me.Name = "frmGeneralSettings"
        Me.ShowSettings = False
        Me.Text = "Settings"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents chkQuickScanEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents lblQuickScanQty As System.Windows.Forms.Label
    Friend WithEvents txtQuickScanQty As System.Windows.Forms.TextBox
    Friend WithEvents lblPreamble As System.Windows.Forms.Label
    Friend WithEvents txtPreamble As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button

End Class
End Namespace
