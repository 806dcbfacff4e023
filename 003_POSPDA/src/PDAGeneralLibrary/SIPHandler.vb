Imports System.Runtime.InteropServices

Namespace PDAGeneralLibrary
''' <summary>
''' Shows and hides the device's soft input panel (the on-screen keyboard) through CoreDll.
''' </summary>
Public Class SIPHandler

    Private Const SIPF_OFF As Integer = &H0
    Private Const SIPF_ON As Integer = &H1

    <DllImport("CoreDll.dll", SetLastError:=True, ExactSpelling:=True)> Private Shared Function SipShowIM(ByVal dwFlag As Integer) As Boolean
    End Function

    Public Shared Sub ShowSIPNumeric()
        SipShowIM(SIPF_ON)
    End Sub

    Public Shared Sub HideSIP()
        SipShowIM(SIPF_OFF)
    End Sub

End Class
End Namespace
