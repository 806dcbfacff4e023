Namespace PDAGeneralLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlTitle = New System.Windows.Forms.Panel()
        Me.pnlCommand = New System.Windows.Forms.Panel()
        Me.prgBatteryLife = New System.Windows.Forms.ProgressBar()
        Me.btnConfig = New System.Windows.Forms.Button()
        Me.picWiFi = New System.Windows.Forms.PictureBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnKeyboard = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlLoading = New System.Windows.Forms.Panel()
        Me.BatteryLife1 = New OpenNETCF.Windows.Forms.BatteryLife()
        Me.lblLoading = New System.Windows.Forms.Label()
        Me.pixBoxLogo = New System.Windows.Forms.PictureBox()
        Me.tmrWiFiCheck = New System.Windows.Forms.Timer()
        Me.BatteryMonitor1 = New OpenNETCF.Windows.Forms.BatteryMonitor(Me.components)
        Me.pnlTitle.SuspendLayout()
        Me.pnlCommand.SuspendLayout()
        Me.pnlLoading.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlTitle.Controls.Add(Me.pnlCommand)
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(240, 22)
        '
        'pnlCommand
        '
        Me.pnlCommand.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlCommand.Controls.Add(Me.prgBatteryLife)
        Me.pnlCommand.Controls.Add(Me.btnConfig)
        Me.pnlCommand.Controls.Add(Me.picWiFi)
        Me.pnlCommand.Controls.Add(Me.btnClose)
        Me.pnlCommand.Controls.Add(Me.btnKeyboard)
        Me.pnlCommand.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCommand.Location = New System.Drawing.Point(122, 0)
        Me.pnlCommand.Name = "pnlCommand"
        Me.pnlCommand.Size = New System.Drawing.Size(118, 22)
        '
        'prgBatteryLife
        '
        Me.prgBatteryLife.Location = New System.Drawing.Point(0, 5)
        Me.prgBatteryLife.Name = "prgBatteryLife"
        Me.prgBatteryLife.Size = New System.Drawing.Size(22, 14)
        '
        'btnConfig
        '
        Me.btnConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConfig.BackColor = System.Drawing.Color.SteelBlue
        Me.btnConfig.ForeColor = System.Drawing.Color.White
        Me.btnConfig.Location = New System.Drawing.Point(52, 0)
        Me.btnConfig.Name = "btnConfig"
        Me.btnConfig.Size = New System.Drawing.Size(22, 22)
        Me.btnConfig.TabIndex = 3
        Me.btnConfig.Text = "S"
        '
        'picWiFi
        '
        Me.picWiFi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picWiFi.BackColor = System.Drawing.Color.SteelBlue
        Me.picWiFi.Location = New System.Drawing.Point(22, 0)
        Me.picWiFi.Name = "picWiFi"
        Me.picWiFi.Size = New System.Drawing.Size(29, 22)
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.DarkRed
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Location = New System.Drawing.Point(96, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(22, 22)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "X"
        '
        'btnKeyboard
        '
        Me.btnKeyboard.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnKeyboard.BackColor = System.Drawing.Color.SteelBlue
        Me.btnKeyboard.ForeColor = System.Drawing.Color.White
        Me.btnKeyboard.Location = New System.Drawing.Point(74, 0)
        Me.btnKeyboard.Name = "btnKeyboard"
        Me.btnKeyboard.Size = New System.Drawing.Size(22, 22)
        Me.btnKeyboard.TabIndex = 2
        Me.btnKeyboard.Text = "A"
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.BackColor = System.Drawing.Color.SteelBlue
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(0, 2)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(118, 15)
        Me.lblTitle.Text = "Title"
        '
        'pnlLoading
        '
        Me.pnlLoading.BackColor = System.Drawing.Color.Wheat
        Me.pnlLoading.Controls.Add(Me.BatteryLife1)
        Me.pnlLoading.Controls.Add(Me.lblLoading)
        Me.pnlLoading.Controls.Add(Me.pixBoxLogo)
        Me.pnlLoading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLoading.Location = New System.Drawing.Point(0, 22)
        Me.pnlLoading.Name = "pnlLoading"
        Me.pnlLoading.Size = New System.Drawing.Size(240, 298)
        Me.pnlLoading.Visible = False
        '
        'BatteryLife1
        '
        Me.BatteryLife1.Location = New System.Drawing.Point(144, 258)
        Me.BatteryLife1.Name = "BatteryLife1"
        Me.BatteryLife1.Size = New System.Drawing.Size(52, 22)
        Me.BatteryLife1.TabIndex = 2
        Me.BatteryLife1.Text = "BatteryLife1"
        Me.BatteryLife1.Visible = False
        '
        'lblLoading
        '
        Me.lblLoading.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblLoading.ForeColor = System.Drawing.Color.Black
        Me.lblLoading.Location = New System.Drawing.Point(3, 211)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(234, 52)
        Me.lblLoading.Text = "LOADING..."
        Me.lblLoading.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pixBoxLogo
        '
        Me.pixBoxLogo.Location = New System.Drawing.Point(3, 18)
        Me.pixBoxLogo.Name = "pixBoxLogo"
        Me.pixBoxLogo.Size = New System.Drawing.Size(234, 190)
        '
        'tmrWiFiCheck
        '
        Me.tmrWiFiCheck.Enabled = True
        Me.tmrWiFiCheck.Interval = 2000
        '
        'frmBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Wheat
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.Controls.Add(Me.pnlLoading)
        Me.Controls.Add(Me.pnlTitle)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MinimizeBox = False
        Me.Name = "frmBase"
        Me.Text = "POSPDA"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlCommand.ResumeLayout(False)
        Me.pnlLoading.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTitle As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlCommand As System.Windows.Forms.Panel
    Friend WithEvents pnlLoading As System.Windows.Forms.Panel
    Friend WithEvents lblLoading As System.Windows.Forms.Label
    Friend WithEvents btnKeyboard As System.Windows.Forms.Button
    Friend WithEvents pixBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents picWiFi As System.Windows.Forms.PictureBox
    Friend WithEvents tmrWiFiCheck As System.Windows.Forms.Timer
    Friend WithEvents btnConfig As System.Windows.Forms.Button
    Friend WithEvents prgBatteryLife As System.Windows.Forms.ProgressBar
    Friend WithEvents BatteryLife1 As OpenNETCF.Windows.Forms.BatteryLife
    Friend WithEvents BatteryMonitor1 As OpenNETCF.Windows.Forms.BatteryMonitor

End Class
End Namespace
