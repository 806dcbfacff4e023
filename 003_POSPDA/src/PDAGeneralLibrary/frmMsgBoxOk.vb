Namespace PDAGeneralLibrary
''' <summary>
''' The message box of the handheld: a title, the message aligned as asked, and OK, which sets
''' DialogResult and closes it.
''' </summary>
Public Class frmMsgBoxOk

    Public Sub New(ByVal psMessage As String, ByVal psTitle As String, ByVal pTextAlignment As HorizontalAlignment)
        InitializeComponent()
        Me.Text = psTitle
        lblTitle.Text = psTitle
        txtMessage.Text = psMessage
        txtMessage.TextAlign = pTextAlignment
    End Sub

End Class
End Namespace
