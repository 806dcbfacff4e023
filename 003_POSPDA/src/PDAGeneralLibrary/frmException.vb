Imports POSPDA.PDABase
Imports POSPDA.PDABase.cExtraFunctions
Namespace PDAGeneralLibrary
Public Class frmException
    ''' <summary>
    ''' Shared so that the shared WriteErrorToLog and UploadLogs use the same folder, and every
    ''' upload includes the log just written.
    ''' </summary>
    Private Shared m_sErrorLogDirName As String = "LOGS"
    Private m_bAlreadyActivated As Boolean = False

    ''' <summary>
    ''' The log is written and uploaded before the form is built, so the crash is recorded even if
    ''' showing the form fails. psProgram and pEx must not be Nothing.
    ''' </summary>
    Public Sub New(ByVal psProgram As String, ByVal pEx As Exception)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Dim sCurrentDeviceName As String = GetDeviceName()
        Call WriteErrorToLog(sCurrentDeviceName, psProgram, pEx)
        Call UploadLogs()
        ' This call is required by the Windows Form Designer.
        ' Add any initialization after the InitializeComponent() call.
        Me.InitializeComponent()
        ' Initialize the form's variables.
        lblDeviceName.Text = sCurrentDeviceName
        lblProgram.Text = psProgram
        lblExceptionType.Text = pEx.GetType.ToString
        txtException.Text = pEx.ToString
        ' Refresh the form.
        Me.Refresh()
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        MyBase.OnActivated(e)

        If Me.m_bAlreadyActivated = False Then
            Me.m_bAlreadyActivated = True

        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub UploadLogs()
        Dim oExtraFunctions As New cExtraFunctions()
        Dim sLogDirName As String
        Dim sLogDirOnNetwork As String
        Dim iMaxLoops As Integer

        sLogDirName = getDirName(m_sErrorLogDirName)
        If IO.Directory.Exists(sLogDirName) = False Then IO.Directory.CreateDirectory(sLogDirName)

        sLogDirOnNetwork = "%DalroRia%\Logs\PDAWatcher"
        iMaxLoops = 2
        For Each sFile As String In IO.Directory.GetFiles(sLogDirName)
            ' Each file gets up to three tries (0 To 2). Only a successful upload deletes it, so
            ' failed files stay and are sent after the next crash.
            For i As Integer = 0 To iMaxLoops
                If oExtraFunctions.UploadFile(sFile, sLogDirOnNetwork) = True Then
                    IO.File.Delete(sFile)
                    Exit For
                End If
            Next
        Next
    End Sub

    Public Shared Sub WriteErrorToLog(ByVal psDeviceName As String, ByVal psProgramName As String, ByVal pEx As Exception)
        Dim sLogDirName As String = getDirName(m_sErrorLogDirName)
        If IO.Directory.Exists(sLogDirName) = False Then IO.Directory.CreateDirectory(sLogDirName)

        Dim currentDateTime As DateTime = DateTime.Now
        ' Names are unique only to the second. For example, "Stock Count" on "pda7" starts
        ' STOCK_COUNT_PDA7_. The device name is upper-cased but not trimmed.
        Dim sFileName As String = psProgramName.Trim.ToUpper.Replace(" "c, "_"c) & "_" & psDeviceName.ToUpper & "_" & currentDateTime.ToString("dd_MM_yyyy__hh_mm_ss") & ".txt"
        Dim sFileFullName As String = IO.Path.Combine(sLogDirName, sFileName)
        ' A log with the same name from the same second is replaced, not appended to.
        If IO.File.Exists(sFileFullName) = True Then IO.File.Delete(sFileFullName)
        Dim sNewLogEntry As String = ""

        sNewLogEntry &= "PROGRAM= " & psProgramName & vbCrLf
        sNewLogEntry &= "DEVICENAME= " & psDeviceName & vbCrLf
        sNewLogEntry &= "DATE= " & currentDateTime.ToString("d/M/yyyy h:mm:ss tt") & vbCrLf
        sNewLogEntry &= "EXCEPTION_TYPE= " & pEx.GetType.ToString & vbCrLf
        sNewLogEntry &= "EXCEPTION= " & vbCrLf
        sNewLogEntry &= pEx.ToString & vbCrLf & vbCrLf & vbCrLf

        Dim F As New IO.StreamWriter(sFileFullName, True)
        F.Write(sNewLogEntry)
        F.Close()
    End Sub
End Class
End Namespace
