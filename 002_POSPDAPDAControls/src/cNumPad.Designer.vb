<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cNumPad
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.btn1 = New System.Windows.Forms.Button
        Me.btn2 = New System.Windows.Forms.Button
        Me.btn5 = New System.Windows.Forms.Button
        Me.btn4 = New System.Windows.Forms.Button
        Me.btn3 = New System.Windows.Forms.Button
        Me.btn8 = New System.Windows.Forms.Button
        Me.btn7 = New System.Windows.Forms.Button
        Me.btn6 = New System.Windows.Forms.Button
        Me.btn0 = New System.Windows.Forms.Button
        Me.btnDot = New System.Windows.Forms.Button
        Me.btn9 = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.Color.DarkGreen
        Me.btn1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btn1.ForeColor = System.Drawing.Color.White
        Me.btn1.Location = New System.Drawing.Point(0, 0)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(25, 25)
        Me.btn1.TabIndex = 2
        Me.btn1.Text = "1"
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.Color.DarkGreen
        Me.btn2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btn2.ForeColor = System.Drawing.Color.White
        Me.btn2.Location = New System.Drawing.Point(25, 0)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(25, 25)
        Me.btn2.TabIndex = 3
        Me.btn2.Text = "2"
        '
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.Color.DarkGreen
        Me.btn5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btn5.ForeColor = System.Drawing.Color.White
        Me.btn5.Location = New System.Drawing.Point(25, 25)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(25, 25)
        Me.btn5.TabIndex = 4
        Me.btn5.Text = "5"
        '
        'btn4
        '
        Me.btn4.BackColor = System.Drawing.Color.DarkGreen
        Me.btn4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btn4.ForeColor = System.Drawing.Color.White
        Me.btn4.Location = New System.Drawing.Point(0, 25)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(25, 25)
        Me.btn4.TabIndex = 5
        Me.btn4.Text = "4"
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.Color.DarkGreen
        Me.btn3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btn3.ForeColor = System.Drawing.Color.White
        Me.btn3.Location = New System.Drawing.Point(50, 0)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(25, 25)
        Me.btn3.TabIndex = 6
        Me.btn3.Text = "3"
        '
        'btn8
        '
        Me.btn8.BackColor = System.Drawing.Color.DarkGreen
        Me.btn8.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btn8.ForeColor = System.Drawing.Color.White
        Me.btn8.Location = New System.Drawing.Point(25, 50)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(25, 25)
        Me.btn8.TabIndex = 7
        Me.btn8.Text = "8"
        '
        'btn7
        '
        Me.btn7.BackColor = System.Drawing.Color.DarkGreen
        Me.btn7.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btn7.ForeColor = System.Drawing.Color.White
        Me.btn7.Location = New System.Drawing.Point(0, 50)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(25, 25)
        Me.btn7.TabIndex = 8
        Me.btn7.Text = "7"
        '
        'btn6
        '
        Me.btn6.BackColor = System.Drawing.Color.DarkGreen
        Me.btn6.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btn6.ForeColor = System.Drawing.Color.White
        Me.btn6.Location = New System.Drawing.Point(50, 25)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(25, 25)
        Me.btn6.TabIndex = 9
        Me.btn6.Text = "6"
        '
        'btn0
        '
        Me.btn0.BackColor = System.Drawing.Color.DarkGreen
        Me.btn0.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btn0.ForeColor = System.Drawing.Color.White
        Me.btn0.Location = New System.Drawing.Point(0, 75)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(25, 25)
        Me.btn0.TabIndex = 10
        Me.btn0.Text = "0"
        '
        'btnDot
        '
        Me.btnDot.BackColor = System.Drawing.Color.DarkGreen
        Me.btnDot.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnDot.ForeColor = System.Drawing.Color.White
        Me.btnDot.Location = New System.Drawing.Point(25, 75)
        Me.btnDot.Name = "btnDot"
        Me.btnDot.Size = New System.Drawing.Size(25, 25)
        Me.btnDot.TabIndex = 11
        Me.btnDot.Text = "."
        '
        'btn9
        '
        Me.btn9.BackColor = System.Drawing.Color.DarkGreen
        Me.btn9.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btn9.ForeColor = System.Drawing.Color.White
        Me.btn9.Location = New System.Drawing.Point(50, 50)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(25, 25)
        Me.btn9.TabIndex = 12
        Me.btn9.Text = "9"
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.DarkRed
        Me.btnBack.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnBack.ForeColor = System.Drawing.Color.White
        Me.btnBack.Location = New System.Drawing.Point(50, 75)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(50, 25)
        Me.btnBack.TabIndex = 13
        Me.btnBack.Text = "Back"
        '
        'cNumPad
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btn9)
        Me.Controls.Add(Me.btnDot)
        Me.Controls.Add(Me.btn0)
        Me.Controls.Add(Me.btn6)
        Me.Controls.Add(Me.btn7)
        Me.Controls.Add(Me.btn8)
        Me.Controls.Add(Me.btn3)
        Me.Controls.Add(Me.btn4)
        Me.Controls.Add(Me.btn5)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btn1)
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "cNumPad"
        Me.Size = New System.Drawing.Size(100, 100)
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents btn1 As System.Windows.Forms.Button
    Protected WithEvents btn2 As System.Windows.Forms.Button
    Protected WithEvents btn5 As System.Windows.Forms.Button
    Protected WithEvents btn4 As System.Windows.Forms.Button
    Protected WithEvents btn3 As System.Windows.Forms.Button
    Protected WithEvents btn8 As System.Windows.Forms.Button
    Protected WithEvents btn7 As System.Windows.Forms.Button
    Protected WithEvents btn6 As System.Windows.Forms.Button
    Protected WithEvents btn0 As System.Windows.Forms.Button
    Protected WithEvents btnDot As System.Windows.Forms.Button
    Protected WithEvents btn9 As System.Windows.Forms.Button
    Protected WithEvents btnBack As System.Windows.Forms.Button

End Class
