Namespace PDAGeneralLibrary
''' <summary>
''' The question box of the handheld: the message box's title and message, with Yes and No, each
''' setting DialogResult and closing it.
''' </summary>
Public Class frmMsgBoxYesNo
    Inherits frmMsgBoxOk

    Friend WithEvents btnNo As New System.Windows.Forms.Button

    Public Sub New(ByVal psMessage As String, ByVal psTitle As String, ByVal pTextAlignment As HorizontalAlignment)
        MyBase.New(psMessage, psTitle, pTextAlignment)
        btnOK.Text = "Yes"
        btnOK.DialogResult = DialogResult.Yes
        btnOK.Location = New Point(10, btnOK.Top)
        btnNo.Name = "btnNo"
        btnNo.Text = "No"
        btnNo.DialogResult = DialogResult.No
        btnNo.Bounds = New Rectangle(110, btnOK.Top, btnOK.Width, btnOK.Height)
        btnNo.BackColor = Color.DarkRed
        btnNo.ForeColor = Color.White
        btnNo.Font = btnOK.Font
        btnNo.TabIndex = 1
        Me.CancelButton = btnNo
        Me.Controls.Add(btnNo)
    End Sub

End Class
End Namespace
