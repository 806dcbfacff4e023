Partial Class CustomButton
    Inherits System.Windows.Forms.Control

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'CustomButton
        '
        Me.Text = " "
        Me.ResumeLayout(False)

    End Sub

End Class
