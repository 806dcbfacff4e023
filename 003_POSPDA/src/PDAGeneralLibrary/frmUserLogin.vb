Imports POSPDA.PDABase

Namespace PDAGeneralLibrary
''' <summary>
''' Asks for the employee id and logs the device in with it at the configured server. A refused
''' login is explained and the user may try again; Exit closes it with CheckIfExit set.
''' </summary>
Public Class frmUserLogin

    Private m_bExit As Boolean = False

    Public Sub New()
        InitializeComponent()
        Me.SetTitle = "   Log In"
    End Sub

    Public ReadOnly Property CheckIfExit() As Boolean
        Get
            Return m_bExit
        End Get
    End Property

    Private Sub btnLogin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Dim sEmployeeID As String = txtEmployeeID.Text.Trim
        If sEmployeeID = "" Then
            MessageBoxes.ShowOk("Please enter your Employee ID", "Log In")
            txtEmployeeID.Focus()
            Exit Sub
        End If

        Dim eResult As PDAMainSvc.LoginResult
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim oSvc As New PDAMainSvc.MainService
            oSvc.Url = "http://" & New cReadWriteSettings().readSetting("SERVER", "COMPUTERNAME") & ":26000/PDAWatcher/PDAMainSvc.asmx"
            eResult = oSvc.PerformAction(cExtraFunctions.GetDeviceID(), sEmployeeID)
        Catch ex As Exception
            frmException.WriteErrorToLog(cExtraFunctions.GetDeviceName, "frmUserLogin", ex)
            MessageBoxes.ShowOk("Cannot Connect To Server," & vbCrLf & "Please try again", "Log In")
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try

        Select Case eResult
            Case PDAMainSvc.LoginResult.OK
                Me.DialogResult = DialogResult.OK
                Me.Close()
                Exit Sub
            Case PDAMainSvc.LoginResult.ACCESSLEVELFAILED
                MessageBoxes.ShowOk("Your access level does not allow" & vbCrLf & "the use of this PDA", "Log In Failed")
            Case PDAMainSvc.LoginResult.ALREADYLOGINFAILED
                MessageBoxes.ShowOk("This Employee ID is already" & vbCrLf & "logged in on another PDA", "Log In Failed")
            Case PDAMainSvc.LoginResult.LOCKOUT
                MessageBoxes.ShowOk("This Employee ID is locked out," & vbCrLf & "please see your manager", "Log In Failed")
            Case Else
                MessageBoxes.ShowOk("Incorrect Employee ID," & vbCrLf & "please try again", "Log In Failed")
        End Select
        txtEmployeeID.SelectAll()
        txtEmployeeID.Focus()
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        m_bExit = True
        Me.Close()
    End Sub

End Class
End Namespace
