Namespace PDAGeneralLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgramManager
    Inherits POSPDA.PDAGeneralLibrary.frmBase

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
        Me.Timer1 = New System.Windows.Forms.Timer
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblHeader = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkMinMaxProgram = New System.Windows.Forms.CheckBox
        Me.chkStockSpotProgram = New System.Windows.Forms.CheckBox
        Me.chkOrderCheckOffProgram = New System.Windows.Forms.CheckBox
        Me.chkInvoiceCheckOffProgram = New System.Windows.Forms.CheckBox
        Me.chkItemListProgram = New System.Windows.Forms.CheckBox
        Me.chkPriceUpdaterProgram = New System.Windows.Forms.CheckBox
        Me.chkStocktakeProgram = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnExit.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(3, 283)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(234, 34)
        Me.btnExit.TabIndex = 9
        Me.btnExit.Tag = ""
        Me.btnExit.Text = "Close"
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.SteelBlue
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblHeader.ForeColor = System.Drawing.Color.White
        Me.lblHeader.Location = New System.Drawing.Point(0, 22)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(242, 31)
        Me.lblHeader.Text = "Program Manager"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Wheat
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Panel1.Controls.Add(Me.chkMinMaxProgram)
        Me.Panel1.Controls.Add(Me.chkStockSpotProgram)
        Me.Panel1.Controls.Add(Me.chkOrderCheckOffProgram)
        Me.Panel1.Controls.Add(Me.chkInvoiceCheckOffProgram)
        Me.Panel1.Controls.Add(Me.chkItemListProgram)
        Me.Panel1.Controls.Add(Me.chkPriceUpdaterProgram)
        Me.Panel1.Controls.Add(Me.chkStocktakeProgram)
        Me.Panel1.Location = New System.Drawing.Point(-2, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(244, 224)
        '
        'chkMinMaxProgram
        '
        Me.chkMinMaxProgram.Location = New System.Drawing.Point(10, 160)
        Me.chkMinMaxProgram.Name = "chkMinMaxProgram"
        Me.chkMinMaxProgram.Size = New System.Drawing.Size(194, 20)
        Me.chkMinMaxProgram.TabIndex = 6
        Me.chkMinMaxProgram.Tag = "MINMAX_PROGRAM"
        Me.chkMinMaxProgram.Text = "Min Max Program"
        '
        'chkStockSpotProgram
        '
        Me.chkStockSpotProgram.Location = New System.Drawing.Point(10, 136)
        Me.chkStockSpotProgram.Name = "chkStockSpotProgram"
        Me.chkStockSpotProgram.Size = New System.Drawing.Size(194, 20)
        Me.chkStockSpotProgram.TabIndex = 5
        Me.chkStockSpotProgram.Tag = "STOCKSPOT_PROGRAM"
        Me.chkStockSpotProgram.Text = "Stock Spot Program"
        '
        'chkOrderCheckOffProgram
        '
        Me.chkOrderCheckOffProgram.Checked = True
        Me.chkOrderCheckOffProgram.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOrderCheckOffProgram.Location = New System.Drawing.Point(10, 112)
        Me.chkOrderCheckOffProgram.Name = "chkOrderCheckOffProgram"
        Me.chkOrderCheckOffProgram.Size = New System.Drawing.Size(194, 20)
        Me.chkOrderCheckOffProgram.TabIndex = 4
        Me.chkOrderCheckOffProgram.Tag = "ORDERCHECKOFF_PROGRAM"
        Me.chkOrderCheckOffProgram.Text = "Order Check-Off Program"
        '
        'chkInvoiceCheckOffProgram
        '
        Me.chkInvoiceCheckOffProgram.Checked = True
        Me.chkInvoiceCheckOffProgram.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInvoiceCheckOffProgram.Location = New System.Drawing.Point(10, 88)
        Me.chkInvoiceCheckOffProgram.Name = "chkInvoiceCheckOffProgram"
        Me.chkInvoiceCheckOffProgram.Size = New System.Drawing.Size(194, 20)
        Me.chkInvoiceCheckOffProgram.TabIndex = 3
        Me.chkInvoiceCheckOffProgram.Tag = "INVOICECHECKOFF_PROGRAM"
        Me.chkInvoiceCheckOffProgram.Text = "Invoice Check-Off Program"
        '
        'chkItemListProgram
        '
        Me.chkItemListProgram.Checked = True
        Me.chkItemListProgram.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkItemListProgram.Location = New System.Drawing.Point(10, 40)
        Me.chkItemListProgram.Name = "chkItemListProgram"
        Me.chkItemListProgram.Size = New System.Drawing.Size(194, 20)
        Me.chkItemListProgram.TabIndex = 2
        Me.chkItemListProgram.Tag = "ITEMLIST_PROGRAM"
        Me.chkItemListProgram.Text = "Item List Program"
        '
        'chkPriceUpdaterProgram
        '
        Me.chkPriceUpdaterProgram.Checked = True
        Me.chkPriceUpdaterProgram.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPriceUpdaterProgram.Location = New System.Drawing.Point(10, 64)
        Me.chkPriceUpdaterProgram.Name = "chkPriceUpdaterProgram"
        Me.chkPriceUpdaterProgram.Size = New System.Drawing.Size(194, 20)
        Me.chkPriceUpdaterProgram.TabIndex = 1
        Me.chkPriceUpdaterProgram.Tag = "PRICEUPDATER_PROGRAM"
        Me.chkPriceUpdaterProgram.Text = "Price Updater Program"
        '
        'chkStocktakeProgram
        '
        Me.chkStocktakeProgram.Checked = True
        Me.chkStocktakeProgram.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStocktakeProgram.Location = New System.Drawing.Point(10, 16)
        Me.chkStocktakeProgram.Name = "chkStocktakeProgram"
        Me.chkStocktakeProgram.Size = New System.Drawing.Size(194, 20)
        Me.chkStocktakeProgram.TabIndex = 0
        Me.chkStocktakeProgram.Tag = "STOCKTAKE_PROGRAM"
        Me.chkStocktakeProgram.Text = "Stocktake Program"
        '
        'frmProgramManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Wheat
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.btnExit)
        Me.Font = New System.Drawing.Font("Tahoma", 22.0!, System.Drawing.FontStyle.Bold)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmProgramManager"
        Me.ShowTitle = False
        Me.Text = "No Connection"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkStocktakeProgram As System.Windows.Forms.CheckBox
    Friend WithEvents chkMinMaxProgram As System.Windows.Forms.CheckBox
    Friend WithEvents chkStockSpotProgram As System.Windows.Forms.CheckBox
    Friend WithEvents chkOrderCheckOffProgram As System.Windows.Forms.CheckBox
    Friend WithEvents chkInvoiceCheckOffProgram As System.Windows.Forms.CheckBox
    Friend WithEvents chkItemListProgram As System.Windows.Forms.CheckBox
    Friend WithEvents chkPriceUpdaterProgram As System.Windows.Forms.CheckBox
End Class
End Namespace
