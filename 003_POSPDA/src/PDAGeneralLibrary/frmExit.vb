Namespace PDAGeneralLibrary
Public Class frmExit

    Public Enum ET
        LOGOUT_COMPLETELY
        EXIT_PROGRAAM
    End Enum

    Private m_ExitType As ET
    Private m_RefForm As frmBase

    ''' <summary>
    ''' RefForm must not be Nothing. Its title "Sales" gives the header "Exit", a new line, then
    ''' "Sales?".
    ''' </summary>
    Public Sub New(ByRef RefForm As frmBase)
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        m_RefForm = RefForm
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        lblHeader.Text = "Exit" & vbCrLf & m_RefForm.Text.Trim & "?"
    End Sub

    ''' <summary>
    ''' Read this after the dialog closes. If it closes without a button, it keeps the default,
    ''' LOGOUT_COMPLETELY.
    ''' </summary>
    Public ReadOnly Property ExitType() As ET
        Get
            Return m_ExitType
        End Get
    End Property

    Protected Overrides Sub OnLoadComplete(ByVal e As System.EventArgs)
        MyBase.OnLoadComplete(e)


    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        m_ExitType = ET.EXIT_PROGRAAM
        Me.Close()
    End Sub

    Private Sub btnLogOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogOut.Click
        m_ExitType = ET.LOGOUT_COMPLETELY
        Me.Close()
    End Sub

End Class
End Namespace
