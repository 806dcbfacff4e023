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
        Dim aLines As String() = File.ReadAllLines(SettingsFile)
        Dim iKey As Integer = FindKey(aLines, psSection, psKey, Nothing)
        If iKey = -1 Then Return ""
        Return aLines(iKey).Trim.Substring(aLines(iKey).Trim.IndexOf("="c) + 1)
    End Function

    ''' <summary>
    ''' Stores the value under the key, replacing an earlier value and adding the section or the
    ''' key where it is missing.
    ''' </summary>
    Public Sub writeSetting(ByVal psSection As String, ByVal psKey As String, ByVal psValue As String)
        Dim lstLines As New List(Of String)
        If File.Exists(SettingsFile) Then lstLines.AddRange(File.ReadAllLines(SettingsFile))
        Dim iSectionEnd As Integer
        Dim iKey As Integer = FindKey(lstLines, psSection, psKey, iSectionEnd)
        If iKey <> -1 Then
            lstLines(iKey) = psKey & "=" & psValue
        Else
            If iSectionEnd = -1 Then
                lstLines.Add("[" & psSection & "]")
                iSectionEnd = lstLines.Count - 1
            End If
            lstLines.Insert(iSectionEnd + 1, psKey & "=" & psValue)
        End If
        File.WriteAllLines(SettingsFile, lstLines.ToArray)
    End Sub

    ''' <summary>
    ''' The index of the key's first line in the section, or -1; piSectionEnd is the section's last
    ''' line that isn't blank, or -1 when the section is absent.
    ''' </summary>
    Private Shared Function FindKey(ByVal plstLines As IList(Of String), ByVal psSection As String, ByVal psKey As String, ByRef piSectionEnd As Integer) As Integer
        Dim sSection As String = ""
        piSectionEnd = -1
        For i As Integer = 0 To plstLines.Count - 1
            Dim sTrimmed As String = plstLines(i).Trim
            If sTrimmed.StartsWith("[") AndAlso sTrimmed.EndsWith("]") Then
                sSection = sTrimmed.Substring(1, sTrimmed.Length - 2).Trim
            ElseIf String.Equals(sSection, psSection, StringComparison.OrdinalIgnoreCase) Then
                Dim iPos As Integer = sTrimmed.IndexOf("="c)
                If iPos > 0 AndAlso String.Equals(sTrimmed.Substring(0, iPos).Trim, psKey, StringComparison.OrdinalIgnoreCase) Then Return i
            End If
            If String.Equals(sSection, psSection, StringComparison.OrdinalIgnoreCase) AndAlso sTrimmed.Length > 0 Then piSectionEnd = i
        Next
        Return -1
    End Function

End Class
End Namespace
