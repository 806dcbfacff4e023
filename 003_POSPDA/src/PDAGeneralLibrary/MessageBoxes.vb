' Wraps the custom dialog forms frmMsgBoxOk and frmMsgBoxYesNo in shared helpers. Each helper
' shows a message modally and returns the button the user chose, disposing the form afterwards.
Imports System.Windows.Forms

Namespace PDAGeneralLibrary
Public Class MessageBoxes

    Public Shared Function ShowOk(ByVal psMessage As String, Optional ByVal psTitle As String = "", _
                                  Optional ByVal pTextAlignment As HorizontalAlignment = HorizontalAlignment.Center) As DialogResult
        Using frmMessage As New frmMsgBoxOk(psMessage, psTitle, pTextAlignment)
            frmMessage.ShowDialog()
            ' DialogResult is read after ShowDialog returns but before the Using block disposes
            ' the form.
            Return frmMessage.DialogResult
        End Using
    End Function

    Public Shared Function ShowYesNo(ByVal psMessage As String, Optional ByVal psTitle As String = "", _
                                     Optional ByVal pTextAlignment As HorizontalAlignment = HorizontalAlignment.Center) As DialogResult
        Using frmQuestion As New frmMsgBoxYesNo(psMessage, psTitle, pTextAlignment)
            frmQuestion.ShowDialog()
            Return frmQuestion.DialogResult
        End Using
    End Function

End Class
End Namespace
