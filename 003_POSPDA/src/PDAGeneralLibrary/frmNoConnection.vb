' Shows a waiting screen while the server cannot be reached, polling it on a timer and closing
' itself once a check succeeds. The constructor keeps the calling form, OnLoadComplete loads the
' countdown and starts Timer1, and each tick counts down before calling CheckServerComms.
' ServerConnected turns True only after a successful check. Meanwhile the user can quit the
' application or launch the settings program.
Imports POSPDA.PDABase
Imports POSPDA.PDABase.cExtraFunctions
Imports System.Web.Services.Protocols
Imports System.diagnostics

Namespace PDAGeneralLibrary
Partial Public Class frmNoConnection

    Public Sub New(ByRef RefForm As frmBase)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        m_RefForm = RefForm

        Cursor.Current = Cursors.Default 'restore cursor

    End Sub

    Private m_bServerConnected As Boolean = False
    Private m_iCurrentCount As Int32 = 0
    Private m_iServerCheckInterval As Int32 = 10
    Private m_RefForm As frmBase
    Private m_xtraFuncs As New cExtraFunctions


    Public ReadOnly Property ServerConnected() As Boolean
        Get
            Return m_bServerConnected
        End Get
    End Property
    Public Sub RunProcess(ByVal psFileName As String)
        'run the app
        Dim oProcess As Process


        ' Returns without any message if the folder or the executable is missing, so the settings
        ' button then does nothing.
        If Not System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(cExtraFunctions.getExeFullLoc(psFileName, ""))) Then
            Exit Sub
        Else
            If Not System.IO.File.Exists(cExtraFunctions.getExeFullLoc(psFileName, "")) Then
                Exit Sub
            End If
        End If

        oProcess = New Process()
        oProcess.StartInfo.FileName = cExtraFunctions.getExeFullLoc(psFileName, "")
        oProcess.StartInfo.UseShellExecute = False
        oProcess.StartInfo.Arguments = ""
        oProcess.Start()
        ' Dispose only releases this handle, and the started program keeps running.
        oProcess.Dispose()

    End Sub
    Protected Overrides Sub OnLoadComplete(ByVal e As EventArgs)
        MyBase.OnLoadComplete(e)


        ' The countdown starts full, so the first server check waits for a whole countdown.
        m_iCurrentCount = m_iServerCheckInterval
        Timer1.Enabled = True


    End Sub

    Protected Overrides Sub WiFiChanged(ByVal pstWiFiStrength As OpenNETCF.Net.NetworkInformation.StrengthType)
        lblWifi.Text = pstWiFiStrength.ToString

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Dim Answer As DialogResult
        Answer = MessageBoxes.ShowYesNo("This will terminate current Application," & vbCrLf & "Are you sure?", "Are you sure?", HorizontalAlignment.Center)

        If Answer = DialogResult.Yes Then
            Application.Exit()
        End If
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        RunProcess(m_xtraFuncs.SettingsProgExe)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' With an interval of 10, the label shows 10 down to 1 and the check runs on the eleventh
        ' tick. A failed check reloads the count, so checks repeat every eleven ticks.
        If m_iCurrentCount <= 0 Then
            m_xtraFuncs = New POSPDA.PDABase.cExtraFunctions

            If m_xtraFuncs.CheckServerComms() Then

                Timer1.Enabled = False
                Me.Close()

                ' The flag is set after Close, so a caller reads True once Close has returned.
                m_bServerConnected = True

            End If

            m_iCurrentCount = m_iServerCheckInterval
        Else

            lblCountDown.Text = CStr(m_iCurrentCount)
            m_iCurrentCount = m_iCurrentCount - 1
        End If

    End Sub
End Class
End Namespace
