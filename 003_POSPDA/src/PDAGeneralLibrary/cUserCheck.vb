' Runs the login handshake between this device and a web service on the server named in the
' SERVER/COMPUTERNAME setting. Creating a cUserCheck calls Startup, which builds the service
' proxy, reads the device ID and, when login is forced, runs CheckUserLoggedIn. That loop asks the
' server through ConsultServer whether the device has a user, shows frmUserLogin when it does not,
' and fetches the user's security level. A failed service call logs the error, clears the proxy
' and opens frmNoConnection through CallNoServerConnection, which either retries Startup or sets
' the exit flag that callers read through CheckIfExit. The logged-in flag is Shared, so every
' instance sees it.
Imports POSPDA.PDABase.cExtraFunctions

Namespace PDAGeneralLibrary
#Region " cUserCheck. "

''' <summary>
''' This class Controls all processes regarding logging in.
''' </summary>
Public Class cUserCheck

#Region " Members. "

    Private m_bForceLogin As Boolean = True
    Private m_Exit As Boolean = False
    Private m_PDAMainSvc As New PDAMainSvc.MainService
    ''' <summary>
    ''' Passed as the program name to Startup when the user answers Yes to opening settings.
    ''' </summary>
    Private m_PDASettings As String = "PDASettings.exe"
    Private m_ReadWriteSettings As New PDABase.cReadWriteSettings
    Private m_ReferenceForm As frmBase
    Private m_sPDAID As String
    Private m_sProgramName As String
    ''' <summary>
    ''' Field initializers run in declaration order, so this line relies on m_ReadWriteSettings
    ''' being declared above it. Moving that field below this one would leave it as Nothing at this
    ''' point.
    ''' </summary>
    Private m_sServerName As String = m_ReadWriteSettings.readSetting("SERVER", "COMPUTERNAME")
    Private m_sService As String = "PDAMainSvc.asmx"
    ''' <summary>
    ''' This flag is Shared, so a login or logout through one instance changes the LoggedIn value
    ''' that all instances report.
    ''' </summary>
    Private Shared m_bLoggedIn As Boolean = False
    Private m_iPDAUserID As Integer = 0
    Private m_iCSPSecuirtyLevel As Integer = 0

#End Region

#Region " Sub New. "

    ''' <summary>
    ''' Startup runs inside the constructor, so login or no-connection dialogs can appear before New
    ''' returns. Passing False for pbForceLogin skips the login check.
    ''' </summary>
    Public Sub New(ByVal psProgramName As String, ByVal pRefForm As frmBase, Optional ByVal pbForceLogin As Boolean = True)

        MyBase.New()

        m_sProgramName = psProgramName
        m_bForceLogin = pbForceLogin
        m_ReferenceForm = pRefForm

        System.Windows.Forms.Cursor.Current = Cursors.Default

        Startup(m_sProgramName, m_bForceLogin)

    End Sub

#End Region

#Region " CSPSecuirtyLevel. "

    Public ReadOnly Property CheckIfExit() As Boolean
        Get
            Return m_Exit
        End Get
    End Property

    Public Shared ReadOnly Property LoggedIn() As Boolean
        Get
            Return m_bLoggedIn
        End Get
    End Property

    Public ReadOnly Property CSPSecuirtyLevel() As Integer
        Get
            Return m_iCSPSecuirtyLevel
        End Get
    End Property

#End Region

#Region " CallNoServerConnection. "

    ''' <summary>
    ''' This method and Startup call each other. Every failed retry inside Startup opens this dialog
    ''' again, so the calls nest until a connection succeeds or the user declines.
    ''' </summary>
    Public Sub CallNoServerConnection()
        Dim frmNoServer As New frmNoConnection(m_ReferenceForm)
        frmNoServer.ShowDialog()

        If frmNoServer.ServerConnected Then
            Startup(m_sProgramName, m_bForceLogin)
        Else
            m_Exit = True
        End If

    End Sub

#End Region

#Region " CheckUserLoggedIn. "

    Public Sub CheckUserLoggedIn()

        Dim bContinue As Boolean = True

        While bContinue = True

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' On a service error, ConsultServer has already shown the no-connection dialog before
            ' it returns NoConnection. The user can then be asked again by the Yes/No box below.
            Dim iReply As ServerCommsResult = ConsultServer()

            System.Windows.Forms.Cursor.Current = Cursors.Default

            If iReply = ServerCommsResult.LoggedIn Then
                'User is logged in..
                m_bLoggedIn = True
                ' Uses m_sPDAID, so Startup must already have read the device ID.
                m_iCSPSecuirtyLevel = m_PDAMainSvc.GetUserSecurityLevel(m_sPDAID)
                bContinue = False
            ElseIf iReply = ServerCommsResult.NotLoggedIn Then
                'No user logged into the device so take in Emp.ID...
                Dim fLogin As New frmUserLogin
                ' The dialog's own exit flag is checked before its DialogResult, so an exit
                ' request wins even if the result is OK.
                fLogin.ShowDialog()
                If fLogin.CheckIfExit = True Then
                    m_Exit = True
                ElseIf fLogin.DialogResult = DialogResult.OK Then
                    m_bLoggedIn = True
                End If

                ' The security level is set on this path even when the user chose to exit the
                ' login dialog.
                m_iCSPSecuirtyLevel = m_PDAMainSvc.GetUserSecurityLevel(m_sPDAID)

                bContinue = False
            ElseIf iReply = ServerCommsResult.NoConnection Then
                'No connection to the server, so exit..

                Dim eAnswer As System.Windows.Forms.DialogResult = MessageBoxes.ShowYesNo("Cannot Connect To Server," & vbCrLf & "Open Settings? (Yes)," & vbCrLf & "Close (No)", "", System.Windows.Forms.HorizontalAlignment.Center)

                If eAnswer = System.Windows.Forms.DialogResult.Yes Then

                    ' Startup runs CheckUserLoggedIn again as a nested call. bContinue is still
                    ' True, so this loop then consults the server once more when the nested call
                    ' returns.
                    Startup(m_PDASettings, True)
                    
                Else

                    bContinue = False
                    m_Exit = True

                    If m_ReferenceForm IsNot Nothing Then
                        m_ReferenceForm.Close()
                    End If

                End If

            End If

        End While


    End Sub

#End Region

#Region " LogOut. "

    ''' <summary>
    ''' The flag is cleared only when the connectivity check passes. Without a connection the user
    ''' stays marked as logged in.
    ''' </summary>
    Public Sub LogOut()

        If m_PDAMainSvc.CheckConnectivity = True Then
            m_PDAMainSvc.LogOut(m_sPDAID)
            m_bLoggedIn = False
        End If

    End Sub

#End Region

#Region " Startup. "

    Public Sub Startup(ByVal psProgramName As String, Optional ByVal pbForceLogin As Boolean = True)

        Try

            m_sServerName = m_ReadWriteSettings.readSetting("SERVER", "COMPUTERNAME")

            m_PDAMainSvc = New PDAMainSvc.MainService
            m_PDAMainSvc.Url = "http://" & m_sServerName & ":26000/PDAWatcher/" & m_sService

            m_sPDAID = PDABase.cExtraFunctions.GetDeviceID()

            If pbForceLogin = True Then

                CheckUserLoggedIn()

            End If

        Catch ex As Exception

            m_PDAMainSvc = Nothing
            frmException.WriteErrorToLog(GetDeviceName, "cUserCheck", ex)

            CallNoServerConnection()

        End Try

    End Sub

#End Region

#Region " LocationDetail. "

    ''' <summary>
    ''' Rebuilds the proxy the same way as Startup. After a failure it shows the no-connection
    ''' dialog and returns Nothing, so callers must check the result.
    ''' </summary>
    Public Function LocationDetail() As PDAMainSvc.cLocationDetail

        Try

            m_sServerName = m_ReadWriteSettings.readSetting("SERVER", "COMPUTERNAME")
            m_PDAMainSvc = New PDAMainSvc.MainService
            m_PDAMainSvc.Url = "http://" & m_sServerName & ":26000/PDAWatcher/" & m_sService

            Return m_PDAMainSvc.GetLocationDetail()

        Catch ex As Exception

            m_PDAMainSvc = Nothing
            frmException.WriteErrorToLog(GetDeviceName, "GetLocationDetail", ex)

            CallNoServerConnection()

            Return Nothing

        End Try

    End Function

#End Region

#Region " ConsultServer. "

    Private Function ConsultServer() As ServerCommsResult
        ' Consult the server...

        Try
            ' Any reply other than OK, whatever its value, is reported as NotLoggedIn.
            Dim ourReply As PDAMainSvc.LoginResult = m_PDAMainSvc.PerformAction(PDABase.cExtraFunctions.GetDeviceID(), "")

            If ourReply = PDAMainSvc.LoginResult.OK Then 'LoggedIn..

                Return ServerCommsResult.LoggedIn

            Else 'Not Logged In...

                Return ServerCommsResult.NotLoggedIn

            End If

        Catch ex As Exception

            m_PDAMainSvc = Nothing
            frmException.WriteErrorToLog(GetDeviceName, "cUserCheck2", ex)

            CallNoServerConnection()

            Return ServerCommsResult.NoConnection 'No connection to the server

        End Try

    End Function

#End Region

#Region " Enum - ServerCommsResult "

    ''' <summary>
    ''' NoConnection is 99 rather than 2, keeping it apart from the two server login states.
    ''' </summary>
    Public Enum ServerCommsResult As Integer
        LoggedIn = 0
        NotLoggedIn = 1
        NoConnection = 99
    End Enum

#End Region

End Class

#End Region

End Namespace
