Imports System.IO

Namespace PDABase
''' <summary>
''' Reads and writes the device settings, kept as a plain INI file (PDASettings.ini) in the
''' program folder: [SECTION] headers and KEY=VALUE lines. Sections and keys match in any case.
''' </summary>
Public Class cReadWriteSettings

    Private Const SETTINGS_FILE As String = "PDASettings.ini"

    Private ReadOnly Property SettingsFile() As String
        Get
            Return cExtraFunctions.getExeFullLoc(SETTINGS_FILE)
        End Get
    End Property

    ''' <summary>
    ''' Gives the stored text of the key, or "" when the file, the section or the key is absent.
    ''' </summary>
    Public Function readSetting(ByVal psSection As String, ByVal psKey As String) As String
        If Not File.Exists(SettingsFile) Then Return ""
        Dim sSection As String = ""
        For Each sLine As String In File.ReadAllLines(SettingsFile)
            Dim sTrimmed As String = sLine.Trim
            If sTrimmed.StartsWith("[") AndAlso sTrimmed.EndsWith("]") Then
                sSection = sTrimmed.Substring(1, sTrimmed.Length - 2).Trim
            ElseIf String.Equals(sSection, psSection, StringComparison.OrdinalIgnoreCase) AndAlso sTrimmed.Contains("=") Then
                Dim iPos As Integer = sTrimmed.IndexOf("="c)
                If String.Equals(sTrimmed.Substring(0, iPos).Trim, psKey, StringComparison.OrdinalIgnoreCase) Then
                    Return sTrimmed.Substring(iPos + 1)
                End If
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Stores the value under the key, replacing an earlier value and adding the section or the
    ''' key where it is missing.
    ''' </summary>
    Public Sub writeSetting(ByVal psSection As String, ByVal psKey As String, ByVal psValue As String)
        Dim lstLines As New List(Of String)
        If File.Exists(SettingsFile) Then lstLines.AddRange(File.ReadAllLines(SettingsFile))
        Dim sSection As String = ""
        Dim iSectionEnd As Integer = -1
        For i As Integer = 0 To lstLines.Count - 1
            Dim sTrimmed As String = lstLines(i).Trim
            If sTrimmed.StartsWith("[") AndAlso sTrimmed.EndsWith("]") Then
                sSection = sTrimmed.Substring(1, sTrimmed.Length - 2).Trim
            ElseIf String.Equals(sSection, psSection, StringComparison.OrdinalIgnoreCase) Then
                Dim iPos As Integer = sTrimmed.IndexOf("="c)
                If iPos > 0 AndAlso String.Equals(sTrimmed.Substring(0, iPos).Trim, psKey, StringComparison.OrdinalIgnoreCase) Then
                    lstLines(i) = psKey & "=" & psValue
                    File.WriteAllLines(SettingsFile, lstLines.ToArray)
                    Return
                End If
            End If
            If String.Equals(sSection, psSection, StringComparison.OrdinalIgnoreCase) AndAlso sTrimmed.Length > 0 Then iSectionEnd = i
        Next
        If iSectionEnd = -1 Then
            lstLines.Add("[" & psSection & "]")
            iSectionEnd = lstLines.Count - 1
        End If
        lstLines.Insert(iSectionEnd + 1, psKey & "=" & psValue)
        File.WriteAllLines(SettingsFile, lstLines.ToArray)
    End Sub

End Class
End Namespace
