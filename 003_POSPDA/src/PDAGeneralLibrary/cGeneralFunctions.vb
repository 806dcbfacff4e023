' Starts and stops external programs and tracks the ones it started in a shared dictionary. The
' dictionary is keyed by the trimmed, upper-cased file name and holds each program's process id
' and window handle. RunProgram resolves the path, checks that it exists, kills any earlier
' instance tracked under the same name, then starts and records the program. CheckRunningProcesses
' prunes entries for exited processes, and the kill methods call it before acting. Results come
' back as RunProcessErrors codes rather than exceptions.
Imports System.Windows.Forms

Namespace PDAGeneralLibrary
Public Class cGeneralFunctions

    ''' <summary>
    ''' Tracked data for one started program; WindowHandle is whatever MainWindowHandle gave right
    ''' after Start.
    ''' </summary>
    Public Structure ProcessStr
        Public ProcessId As Integer
        Public WindowHandle As IntPtr
    End Structure

    ''' <summary>
    ''' OK is 0, which is also the value of an unassigned result variable of this type.
    ''' </summary>
    Public Enum RunProcessErrors As Integer
        OK = 0
        DIRECTORY_NOT_FOUND = 1
        FILE_NOT_FOUND = 2
        PROCESS_ALREADY_RUNNING = 3
        WIN32_ERROR = 97
        IS_CURRENT_PROCESS = 98
        UNKNOWN_ERROR = 99
    End Enum

    ''' <summary>
    ''' Shared by all instances; keys are trimmed upper-case file names, so every lookup must
    ''' normalise the name the same way.
    ''' </summary>
    Private Shared m_dctRunningProcesses As New Dictionary(Of String, ProcessStr)

    Public ReadOnly Property RunningProcesses() As Dictionary(Of String, ProcessStr)
        Get
            Return m_dctRunningProcesses
        End Get
    End Property

    Public ReadOnly Property ScanPreamble() As Char
        Get
            Return Convert.ToChar(73)
        End Get
    End Property

#Region "Processes"

    ''' <summary>
    ''' Remove processes that are no longer running from the list
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub CheckRunningProcesses()
        Dim lstFinished As New List(Of String)
        Dim bRunning As Boolean
        Dim proc As Process

        ' Finished keys are collected first and removed after the loop, because removing from a
        ' Dictionary while enumerating its Keys throws.
        For Each sKey As String In m_dctRunningProcesses.Keys
            bRunning = False
            Try
                Dim psInfo As ProcessStr = m_dctRunningProcesses(sKey)
                proc = Process.GetProcessById(psInfo.ProcessId)
                If proc Is Nothing Then
                    bRunning = False
                ElseIf proc.HasExited Then
                    bRunning = False
                Else
                    bRunning = True
                End If
                If proc IsNot Nothing Then proc.Dispose()
            Catch ex As Exception
                bRunning = False
            End Try

            If Not bRunning Then
                lstFinished.Add(sKey)
            End If
        Next

        For Each sFinished As String In lstFinished
            If m_dctRunningProcesses.ContainsKey(sFinished) Then
                m_dctRunningProcesses.Remove(sFinished)
            End If
        Next
    End Sub

    Public Shared Function KillAllProcesses() As RunProcessErrors
        CheckRunningProcesses()
        Dim eResult As RunProcessErrors = RunProcessErrors.OK
        Dim eError As RunProcessErrors

        ' Keys are copied into a new list because KillProcess removes entries from the dictionary
        ' during this loop.
        For Each sKey As String In New List(Of String)(m_dctRunningProcesses.Keys)
            eError = KillProcess(sKey)
            If eError <> RunProcessErrors.OK Then
                ' Keeps the last failure, so one error anywhere makes the overall result non-OK.
                eResult = eError
            End If
        Next

        Return eResult
    End Function

    Public Shared Function KillProcess(ByVal psFileName As String) As RunProcessErrors
        Dim eResult As RunProcessErrors
        CheckRunningProcesses()
        Dim iProcessId As Integer
        ' Normalised the same way as RunProgram keys, so " app.exe " finds the entry stored as
        ' "APP.EXE".
        Dim sFileName As String = psFileName.Trim().ToUpper()
        iProcessId = 0

        For Each sKey As String In m_dctRunningProcesses.Keys
            If sKey.Equals(sFileName) Then
                iProcessId = m_dctRunningProcesses(sFileName).ProcessId
                Exit For
            End If
        Next

        ' With no matching entry the id stays 0, nothing is killed, and eResult keeps its default
        ' value, OK.
        If iProcessId > 0 Then
            Try
                Dim currentProcess As Process = Process.GetCurrentProcess()
                If iProcessId = currentProcess.Id Then
                    eResult = RunProcessErrors.IS_CURRENT_PROCESS
                Else
                    Dim proc As Process = Process.GetProcessById(iProcessId)
                    proc.Kill()
                    ' Blocks until the process has exited, then drops its entry, so that a program
                    ' run again under the name is tracked under its new id.
                    proc.WaitForExit()
                    proc.Dispose()
                    m_dctRunningProcesses.Remove(sFileName)
                    eResult = RunProcessErrors.OK
                End If
            Catch ex As IO.FileNotFoundException
                eResult = RunProcessErrors.FILE_NOT_FOUND
            Catch ex As IO.DirectoryNotFoundException
                eResult = RunProcessErrors.DIRECTORY_NOT_FOUND
            Catch ex As System.ComponentModel.Win32Exception
                eResult = RunProcessErrors.WIN32_ERROR
            Catch ex As Exception
                eResult = RunProcessErrors.UNKNOWN_ERROR
            End Try
        End If

        Return eResult
    End Function

    Public Shared Function RunProgram(ByVal psFileName As String, Optional ByVal psArguments As String = "") As RunProcessErrors
        Cursor.Current = Cursors.WaitCursor
        Dim eResult As RunProcessErrors
        Dim sFileName As String = psFileName.Trim().ToUpper()

        ' The path is built from the trimmed name in its original case; only the dictionary key is
        ' upper-cased.
        If Not IO.Directory.Exists(IO.Path.GetDirectoryName(POSPDA.PDABase.cExtraFunctions.getExeFullLoc(psFileName.Trim(), ""))) Then
            eResult = RunProcessErrors.DIRECTORY_NOT_FOUND
        ElseIf Not IO.File.Exists(POSPDA.PDABase.cExtraFunctions.getExeFullLoc(psFileName.Trim(), "")) Then
            eResult = RunProcessErrors.FILE_NOT_FOUND
        Else
            CheckRunningProcesses()
            ' Stops any instance previously started under this name so that only one is tracked
            ' per name; the result is ignored.
            KillProcess(sFileName)
            Try
                Dim proc As New Process()
                proc.StartInfo.FileName = POSPDA.PDABase.cExtraFunctions.getExeFullLoc(psFileName.Trim(), "")
                proc.StartInfo.UseShellExecute = True
                proc.StartInfo.Arguments = psArguments
                proc.Start()

                If Not m_dctRunningProcesses.ContainsKey(sFileName) Then
                    Dim psInfo As New ProcessStr
                    psInfo.ProcessId = proc.Id
                    psInfo.WindowHandle = proc.MainWindowHandle
                    m_dctRunningProcesses.Add(sFileName, psInfo)
                End If
                ' Disposing releases only the Process object; the started program keeps running
                ' and is found again later by its id.
                proc.Dispose()

                eResult = RunProcessErrors.OK
            Catch ex As IO.FileNotFoundException
                eResult = RunProcessErrors.FILE_NOT_FOUND
            Catch ex As IO.DirectoryNotFoundException
                eResult = RunProcessErrors.DIRECTORY_NOT_FOUND
            Catch ex As System.ComponentModel.Win32Exception
                eResult = RunProcessErrors.WIN32_ERROR
            Catch ex As Exception
                eResult = RunProcessErrors.UNKNOWN_ERROR
            End Try
        End If

        ' Every exception inside the Try is caught, so the wait cursor is restored on each path
        ' that returns a code.
        Cursor.Current = Cursors.Default
        Return eResult
    End Function

#End Region

#Region "Other Functions"

    ''' <summary>
    ''' Build a comma separated list for a SQL IN clause
    ''' </summary>
    ''' <param name="lInvoices"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function SQLinFormatArrayList(ByVal lInvoices As List(Of Integer)) As String
        Dim sResult As String = ""
        Dim oInvoice As Object

        ' Joins values with ", ": {3, 7, 9} gives "3, 7, 9", and an empty list gives an empty
        ' string.
        For Each oInvoice In lInvoices
            If sResult.Trim() <> "" Then
                sResult &= ", "
            End If
            sResult &= oInvoice.ToString()
        Next

        Return sResult
    End Function

    Public Shared Sub Sound_PlayExclamation()
        OpenNETCF.Media.SystemSounds.Exclamation.Play()
    End Sub

    Public Shared Sub Sound_PlayAsterisk()
        OpenNETCF.Media.SystemSounds.Asterisk.Play()
    End Sub

#End Region

End Class
End Namespace
