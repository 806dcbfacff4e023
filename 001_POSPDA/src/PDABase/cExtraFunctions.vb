Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.ComponentModel
Imports System.Reflection
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography


Namespace PDABase
Public Class cExtraFunctions

	Enum TransferErrors
		TRANSFER_OK = 0
		TRANSFER_FAILED_ON_SERVER = 1
		TRANSFER_FAILED_MD5 = 2
		TRANSFER_FAILED_IN_USE = 3
		TRANSFER_FAILED_UNKNOWN_ERROR = 99
	End Enum


    ''' <summary>
    ''' Win32 error code that KernelIoControl reports when the output buffer is too small;
    ''' GetDeviceID reacts by growing the buffer and retrying.
    ''' </summary>
    Private Const ERROR_INSUFFICIENT_BUFFER As Integer = 122
    Private Const ERROR_NOT_SUPPORTED As Integer = 50
    Private Const KEYEVENTF_EXTENDEDKEY As Integer = &H1
    Private Const KEYEVENTF_KEYPRESS As Integer = &H0
    Private Const KEYEVENTF_KEYUP As Integer = &H2


    Private Shared FILE_ANY_ACCESS As Integer = 0

    Private Shared FILE_DEVICE_HAL As Integer = &H101

    Private Shared METHOD_BUFFERED As Integer = &H0

    ''' <summary>
    ''' The control code is built arithmetically: the device type times 65536 and the access value
    ''' times 16384, combined by Or with the function code and the transfer method.
    ''' </summary>
    Private Shared IOCTL_HAL_GET_DEVICEID As Integer = ((FILE_DEVICE_HAL * &H10000) Or (FILE_ANY_ACCESS * &H4000)) Or (&H54) Or METHOD_BUFFERED


    ''' <summary>
    ''' The output buffer is a managed byte array, so the driver writes straight into it, and
    ''' nOutBufSize must match its usable length.
    ''' </summary>
    <DllImport("CoreDll.dll", SetLastError:=True, ExactSpelling:=True, CharSet:=CharSet.Ansi)> Private Shared Function KernelIoControl(ByVal dwIoControlCode As Integer, ByVal lpInBuf As IntPtr, ByVal nInBufSize As Integer, ByVal lpOutBuf() As Byte, ByVal nOutBufSize As Integer, ByRef lpBytesReturned As Integer) As Boolean
    End Function


    <DllImport( "CoreDll.dll", SetLastError:=True, ExactSpelling:=True, CharSet:=CharSet.Ansi )> _
Public Shared Sub keybd_event( _
         ByVal bVk As Byte, _
         ByVal bScan As Byte, _
         ByVal dwFlags As Integer, _
         ByVal dwExtraInfo As Integer _
    )
    End Sub


    <System.Runtime.InteropServices.DllImport("CoreDll.dll", SetLastError:=True, ExactSpelling:=True, CharSet:=CharSet.Ansi)> Private Shared Sub ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As Integer)
    End Sub
    ''' <summary>
    ''' Values passed as nCmdShow to ShowWindow; Maximize and ShowMaximized share the value 3.
    ''' </summary>
    Private Enum WindowShowStyle As Integer
        Hide = 0
        ShowNormal = 1
        ShowMinimized = 2
        ShowMaximized = 3
        Maximize = 3
        ShowNormalNoActivate = 4
        Show = 5
        Minimize = 6
        ShowMinNoActivate = 7
        ShowNoActivate = 8
        Restore = 9
        ShowDefault = 10
        ForceMinimized = 11
    End Enum


    ''' <summary>
    ''' Asks the HAL for the device identifier and returns it as hex text in the form preset part,
    ''' hyphen, platform part. For example, preset bytes 01 AB and platform bytes 3C 04 give
    ''' "01AB-3C04". Throws NotSupportedException if the OS lacks the call, and Win32Exception for
    ''' any other failure.
    ''' </summary>
    Public Shared Function GetDeviceID() As String

        Dim outData() As Byte
        Dim bytesreturned As Integer


        Dim StatusCode As Boolean
        Dim length As Integer
        Dim lastError As Integer

        Dim PresetIDOffset As Integer
        Dim PresetIDBytes As Integer
        Dim PlatformIDOffset As Integer
        Dim PlatformIDBytes As Integer
        Dim idx As Integer

        outData = New Byte(19) {}

        length = outData.Length
        ' The first four bytes of the buffer carry its size to the driver, so the size must be
        ' written before each call.
        System.BitConverter.GetBytes(length).CopyTo(outData, 0)

        bytesreturned = 0

        ' Normally runs once; it only loops again after the buffer has been enlarged because it
        ' was too small.
        While (Not StatusCode)
            StatusCode = KernelIoControl(IOCTL_HAL_GET_DEVICEID, System.IntPtr.Zero, 0, outData, length, bytesreturned)

            If (StatusCode) Then
                'We got it, so continue
                '1 time through the loop is the usual case
            Else
                lastError = Marshal.GetLastWin32Error()

                Select Case lastError
                    Case ERROR_NOT_SUPPORTED
                        'OS doesn't support this feature
                        Throw New NotSupportedException("IOCTL_HAL_GET_DEVICEID is not supported on this device", New Win32Exception(lastError))
                    Case ERROR_INSUFFICIENT_BUFFER
                        'buffer is not big enough.  Reallocate and try again
                        length = BitConverter.ToInt32(outData, 0)

                        outData = New Byte(length) {}
                        System.BitConverter.GetBytes(length).CopyTo(outData, 0)
                    Case Else
                        'unexpected error
                        Throw New Win32Exception(lastError, "Unexpected error")
                End Select
            End If
        End While


        ' The reply header holds four 32-bit little-endian fields at offsets 4, 8, 12 and 16: the
        ' preset ID's offset and length, then the platform ID's offset and length, all counted in
        ' bytes from the start of the buffer.
        PresetIDOffset = BitConverter.ToInt32(outData, 4)
        PresetIDBytes = BitConverter.ToInt32(outData, 8)
        PlatformIDOffset = BitConverter.ToInt32(outData, 12)
        PlatformIDBytes = BitConverter.ToInt32(outData, 16)

        Dim sDeviceID As New StringBuilder

        For idx = PresetIDOffset To PresetIDOffset + PresetIDBytes - 1

            sDeviceID.Append(String.Format("{0:X2}", outData(idx)))
        Next idx

        sDeviceID.Append("-")

        For idx = PlatformIDOffset To PlatformIDOffset + PlatformIDBytes - 1
            sDeviceID.Append(String.Format("{0:X2}", outData(idx)))
        Next idx


        Return sDeviceID.ToString
    End Function

    ''' <summary>
    ''' Name of the service file that is appended to every service URL this class builds.
    ''' </summary>
    Private m_sService As String

    ''' <summary>
    ''' Web service proxy that is replaced whenever the server address changes; ResetMainService
    ''' sets it to Nothing if building it fails.
    ''' </summary>
    Private m_PDAMainSvc As POSPDA.PDAMainSvc.MainService
    Private m_ReadWriteSettings As cReadWriteSettings
    Private m_sSettingsProg As String
    Public ReadOnly Property SettingsProgExe() As String
        Get
            Return Me.m_sSettingsProg
        End Get
    End Property
    Private m_sMainMenuProg As String
    Public ReadOnly Property MainMenuProgExe() As String
        Get
            Return Me.m_sMainMenuProg
        End Get
    End Property

    ''' <summary>
    ''' The settings reader and the service name must be set before ResetMainService runs, because
    ''' it reads both of them to build the proxy URL.
    ''' </summary>
    Sub New()
        m_PDAMainSvc = New POSPDA.PDAMainSvc.MainService
        m_ReadWriteSettings = New cReadWriteSettings()
        m_sSettingsProg = "PDASettings.exe"
        m_sMainMenuProg = "PDAMainMenu.exe"
        m_sService = "PDAMainSvc.asmx"

        Me.ResetMainService()


    End Sub
    Public Shared Function GetDeviceName() As String

        Return System.Net.Dns.GetHostName()

    End Function
    ''' <summary>
    ''' Returns the folder that holds the executing assembly, with sFolder appended; when sFolder is
    ''' empty, Path.Combine returns that folder unchanged.
    ''' </summary>
    Public Shared Function getDirName(Optional ByVal sFolder As String = "") As String
        Dim sFullLoc As String
        Dim sFullPath As String
        sFullPath = New Uri(Assembly.GetExecutingAssembly.GetName.CodeBase).LocalPath
        sFullLoc = Path.GetDirectoryName(sFullPath)
        sFullLoc = Path.Combine(sFullLoc, sFolder)
        Return sFullLoc
    End Function
    ''' <summary>
    ''' Same base folder as getDirName, followed by the optional sub-folder and then the file name;
    ''' every local file path in this class is resolved through here.
    ''' </summary>
    Public Shared Function getExeFullLoc(ByVal sExeName As String, Optional ByVal sFolder As String = "") As String
        Dim sFullLoc As String
        Dim sFullPath As String
        sFullPath = New Uri(Assembly.GetExecutingAssembly.GetName.CodeBase).LocalPath
        sFullLoc = _
            Path.Combine( _
                Path.Combine(Path.GetDirectoryName(sFullPath), _
                sFolder), _
            sExeName)

        Return sFullLoc
    End Function
    Function GetPDAProgramSetting() As String
        Return Me.m_PDAMainSvc.GetPDAProgramSetting
    End Function

    Sub SetPDAProgramSetting(ByVal psContent As String)
        Me.m_PDAMainSvc.SetPDAProgramSetting(psContent)
    End Sub
	Public Shared Sub MaximizeWindow(ByVal hWnd As IntPtr)
		ShowWindow(hWnd, WindowShowStyle.Maximize)
	End Sub
    Public Shared Sub MinimizeWindow(ByVal hWnd As IntPtr)
		ShowWindow(hWnd, WindowShowStyle.Minimize)
	End Sub
    ''' <summary>
    ''' Passes the same show style as MaximizeWindow.
    ''' </summary>
    Public Shared Sub RestoreWindow(ByVal hWnd As IntPtr)
		ShowWindow(hWnd, WindowShowStyle.Maximize)
	End Sub

    ''' <summary>
    ''' Sends a key-down event, sent with the extended-key flag, followed by a key-up event for the
    ''' same virtual key code.
    ''' </summary>
    Public Shared Sub SimulateKeyPress(ByVal byteKeyChar As Byte)


        KeyPress(byteKeyChar)
        KeyUp(byteKeyChar)

    End Sub


    Public Shared Sub testWindow(ByVal hWnd As IntPtr)
        ShowWindow(hWnd, WindowShowStyle.ShowNormal)
        ShowWindow(hWnd, WindowShowStyle.Maximize)
        ShowWindow(hWnd, WindowShowStyle.Maximize)
        ShowWindow(hWnd, WindowShowStyle.Show)
        ShowWindow(hWnd, WindowShowStyle.Restore)


    End Sub

    ''' <summary>
    ''' A single MD5 instance is kept per object and reused by every checksum call.
    ''' </summary>
    Private m_Md5Hasher As MD5 = MD5.Create()
    ''' <summary>
    ''' Returns the hash as uppercase hex pairs joined by hyphens, such as "0A-1B-…".
    ''' Server-supplied hashes are compared with this text by exact string equality, so they must
    ''' use the same format.
    ''' </summary>
    Function CalculateChecksum(ByVal sFilename As String) As String

        Using stream = File.OpenRead(sFilename)
            Dim hash As Byte() = m_Md5Hasher.ComputeHash(stream)
            Return BitConverter.ToString(hash)
        End Using
    End Function
    ''' <summary>
    ''' Replaces the proxy with one that points at the given server, without touching the stored
    ''' setting.
    ''' </summary>
    Sub ChangeServerName(ByVal psServer As String)


        m_PDAMainSvc = New POSPDA.PDAMainSvc.MainService
        m_PDAMainSvc.Url = "http://" & psServer & ":26000/PDAWatcher/" & Me.m_sService

    End Sub
    ''' <summary>
    ''' Rebuilds the proxy from the stored server name before testing, so a changed setting takes
    ''' effect. Any exception, or a proxy that could not be built, yields False.
    ''' </summary>
    Function CheckServerComms() As Boolean
        Me.ResetMainService()
        Dim bReturn As Boolean = False
        Try
            If m_PDAMainSvc IsNot Nothing Then
                bReturn = Me.m_PDAMainSvc.CheckConnectivity()
            Else
                bReturn = False
            End If

        Catch ex As Exception
            bReturn = False
        End Try

        Return bReturn

    End Function
    ''' <summary>
    ''' Tests connectivity to a candidate server without keeping it. The stored server name is read
    ''' first so that the Finally block can point the proxy back at it whether or not the test
    ''' throws.
    ''' </summary>
    Function CheckServerName(ByVal psServer As String) As Boolean
        Dim bReturn As Boolean
        Dim sServerName As String
        sServerName = m_ReadWriteSettings.readSetting("SERVER", "COMPUTERNAME")

        Try
            Me.ChangeServerName(psServer)
            bReturn = m_PDAMainSvc.CheckConnectivity()
        Catch ex As Exception
            bReturn = False
        Finally
            Try
                Me.ChangeServerName(sServerName)
            Catch ex As Exception
            End Try

        End Try


        Return bReturn


    End Function
    ''' <summary>
    ''' Returns the server-listed file names that are missing locally or whose local MD5 differs
    ''' from the server's. Names that fail IsLocalFileName are skipped, and so are files whose hash
    ''' cannot be computed.
    ''' </summary>
    Function GetUpdateFileList() As List(Of String)
        Dim sFile As PDAMainSvc.KeyValuePairSerializable
        Dim listValue As New List(Of PDAMainSvc.KeyValuePairSerializable)
        Dim aSrvListOfFiles As PDAMainSvc.KeyValuePairSerializable()
        Dim sPDAFileHash As String

        Dim listReturn As New List(Of String)

        aSrvListOfFiles = m_PDAMainSvc.GetUpdateFileList


        ' A Nothing reply from the server is treated as an empty list.
        If aSrvListOfFiles IsNot Nothing Then
            listValue.AddRange(aSrvListOfFiles)
        End If


        For Each sFile In listValue

            If Not IsLocalFileName(sFile.Key) Then
                Continue For
            End If

            If File.Exists(getExeFullLoc(sFile.Key)) Then
                Try
                    sPDAFileHash = CalculateChecksum(getExeFullLoc(sFile.Key))
                    If sPDAFileHash.Equals(sFile.Value) = False Then
                        listReturn.Add(sFile.Key)
                    End If
                Catch ex As Exception

                End Try
            Else
                listReturn.Add(sFile.Key)
            End If
        Next sFile

        Return listReturn
    End Function

    ''' <summary>
    ''' Accepts only relative names with no segment made of dots or spaces alone. For example,
    ''' "sub\a.exe" passes, while "..\a.exe", "C:\a.exe" and "a\ .\b" fail. Empty segments, as in
    ''' "a//b", are let through.
    ''' </summary>
    Private Shared Function IsLocalFileName(ByVal sFilename As String) As Boolean
        If sFilename Is Nothing OrElse sFilename.Length = 0 Then Return False
        If Path.IsPathRooted(sFilename) Then Return False
        For Each sPart As String In sFilename.Split(New Char() {"\"c, "/"c})
            If sPart.Length > 0 AndAlso sPart.TrimEnd("."c, " "c).Length = 0 Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Downloads a file into a "TMP_"-prefixed file in the program folder, checks its MD5 against
    ''' the server's hash, and only then replaces the real file. Each failure path maps to a
    ''' TransferErrors value, and the Finally block removes the temporary file on every path.
    ''' </summary>
    Function UpdateFile(ByVal sFilename As String) As TransferErrors
        If Not IsLocalFileName(sFilename) Then
            Return TransferErrors.TRANSFER_FAILED_UNKNOWN_ERROR
        End If
        Dim sTempFile As String = "TMP_" & sFilename
        Dim opStream As FileStream = Nothing
        Try

            Dim FileContents As PDAMainSvc.FileTransferSerializable

            Dim byteArray As Byte()

            opStream = New FileStream(getExeFullLoc(sTempFile), FileMode.Create, FileAccess.ReadWrite)

            FileContents = m_PDAMainSvc.GetFile(sFilename)

            If FileContents.HasError = True Then
                Return TransferErrors.TRANSFER_FAILED_ON_SERVER
            End If

            Dim fileLength As Integer
            ' Writes exactly FileSize bytes taken from the returned array, so that size must not
            ' exceed the array length.
            fileLength = CInt(FileContents.FileSize)
            byteArray = FileContents.FileContents
            opStream.Write(byteArray, 0, fileLength)

            ' The stream is closed before hashing so that all written data is flushed and the file
            ' can be reopened for reading.
            opStream.Close()
            Dim sWorkFileHash As String = CalculateChecksum(getExeFullLoc(sTempFile))

            If sWorkFileHash.Equals(FileContents.FileHash) Then
                If File.Exists(getExeFullLoc(sFilename)) Then File.Delete(getExeFullLoc(sFilename))
                File.Copy(getExeFullLoc(sTempFile), getExeFullLoc(sFilename))
                File.Delete(getExeFullLoc(sTempFile))
                Return TransferErrors.TRANSFER_OK
            Else
                Return TransferErrors.TRANSFER_FAILED_MD5
            End If


        Catch ex As IOException
            ' An IOException, for example when the target is locked or in use, is reported as in
            ' use; every other exception maps to the catch-all code.
            Return TransferErrors.TRANSFER_FAILED_IN_USE
        Catch ex As Exception
            Return TransferErrors.TRANSFER_FAILED_UNKNOWN_ERROR
        Finally
            Try
                If opStream IsNot Nothing Then opStream.Close()
                If File.Exists(getExeFullLoc(sTempFile)) Then File.Delete(getExeFullLoc(sTempFile))
            Catch ex As Exception
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Reads the whole local file and sends its name, size, bytes, MD5 and full local path to the
    ''' server, together with psPath. Returns True only if no step threw an exception; a missing
    ''' file returns False.
    ''' </summary>
    Function UploadFile(ByVal psFile As String, ByVal psPath As String) As Boolean

        Dim bReturnValue As Boolean = False
        Dim objFileTransferSerializable As New PDAMainSvc.FileTransferSerializable

        If File.Exists(psFile) = True Then
            Try

                Dim byteArray As Byte()
                Dim fileLength As Integer

                Dim inStream As New FileStream(psFile, FileMode.Open, FileAccess.Read)

                fileLength = CInt(inStream.Length)

                ReDim byteArray((fileLength - 1))


                inStream.Read(byteArray, 0, fileLength)

                inStream.Close()

                objFileTransferSerializable.FileName = Path.GetFileName(psFile)
                objFileTransferSerializable.FileSize = fileLength
                objFileTransferSerializable.FileContents = byteArray

                objFileTransferSerializable.FileHash = CalculateChecksum(psFile)
                objFileTransferSerializable.FileLoc = psFile

                m_PDAMainSvc.UploadFile(objFileTransferSerializable, psPath)

                bReturnValue = True
            Catch ex As Exception
                bReturnValue = False
            End Try
        Else
            bReturnValue = False
        End If


        Return bReturnValue


    End Function

    Private Shared Sub KeyDown(ByVal KCC As Byte)

        keybd_event(KCC, 0, KEYEVENTF_KEYPRESS, 0)

    End Sub

    Private Shared Sub KeyPress(ByVal KCC As Byte)
        keybd_event(KCC, 0, KEYEVENTF_EXTENDEDKEY, 0)

    End Sub

    Private Shared Sub KeyUp(ByVal KCC As Byte)

        keybd_event(KCC, 0, KEYEVENTF_KEYUP, 0)

    End Sub
    ''' <summary>
    ''' Builds a fresh proxy from the server name in the "SERVER"/"COMPUTERNAME" setting, combined
    ''' with the fixed port and path and m_sService. If building it throws, the proxy is left as
    ''' Nothing, which CheckServerComms checks for.
    ''' </summary>
    Private Sub ResetMainService()

        Dim sServerName As String
        sServerName = m_ReadWriteSettings.readSetting("SERVER", "COMPUTERNAME")

        Try


            m_PDAMainSvc = New POSPDA.PDAMainSvc.MainService
            m_PDAMainSvc.Url = "http://" & sServerName & ":26000/PDAWatcher/" & Me.m_sService

        Catch ex As Exception
            m_PDAMainSvc = Nothing

        End Try
    End Sub


End Class
End Namespace
