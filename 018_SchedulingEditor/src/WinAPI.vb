Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports System.Threading

Module WinAPI

  Private ReadOnly EzBackupAppMutex As String = "EzBackupApplication"
  Private ezbAppMut As System.Threading.Mutex

  ''' <summary>
  ''' msvcr80.dll must be loadable when ResetFPCR is first called, otherwise the call throws
  ''' DllNotFoundException.
  ''' </summary>
  <DllImport("msvcr80.dll", CallingConvention:=CallingConvention.Cdecl)>
  Private Function _controlfp(ByVal n As Int32, ByVal mask As Int32) As Int32
  End Function
  <DllImport("msvcr80.dll", CallingConvention:=CallingConvention.Cdecl)>
  Private Function _fpreset() As Int32
  End Function
  Public Sub ResetFPCR()
    Const MCW_EM As Int32 = &H8001F
    Const _MCW_EM As Int32 = &HFFFFF

    Const _PC_53 As Int32 = &H10000
    Const MCW_PC As Int32 = &H30000

    ' Every control bit under the mask &HFFFFF takes its value from the first argument. Bits not
    ' set there are cleared, not kept: the result is 53-bit precision with all exception bits from
    ' MCW_EM set. The previous control word that is returned is ignored.
    _controlfp(_PC_53 Or MCW_EM, MCW_PC Or _MCW_EM)

  End Sub


  Public Const CSIDL_ADMINTOOLS As Int32 = 48       '< logical "Administrative Tools" desktop folder
  Public Const CSIDL_ALTSTARTUP As Int32 = 29       '< non-localized startup program group
  Public Const CSIDL_APPDATA As Int32 = 26          '< Application Data, new for NT4
  Public Const CSIDL_BITBUCKET As Int32 = 10        '< recycle bin
  Public Const CSIDL_COMMON_ADMINTOOLS As Int32 = 47 '< logical admin tools for all users
  Public Const CSIDL_COMMON_ALTSTARTUP As Int32 = 30  '< non-localized common startup group
  Public Const CSIDL_COMMON_APPDATA As Int32 = 35   '< All Users\Application Data
  Public Const CSIDL_COMMON_DESKTOPDIRECTORY As Int32 = 25  '< All Users\Desktop
  Public Const CSIDL_COMMON_DOCUMENTS As Int32 = 46 '< All Users\Documents
  Public Const CSIDL_COMMON_FAVORITES As Int32 = 31 '< All Users\Favorites
  Public Const CSIDL_COMMON_PROGRAMS As Int32 = 23  '< All Users\Start Menu\Programs
  Public Const CSIDL_COMMON_STARTMENU As Int32 = 22 '< All Users\Start Menu
  Public Const CSIDL_COMMON_STARTUP As Int32 = 24   '< All Users\Startup
  Public Const CSIDL_COMMON_TEMPLATES As Int32 = 45 '< All Users\Templates
  Public Const CSIDL_CONTROLS As Int32 = 3          '< My Computer\Control Panel
  Public Const CSIDL_COOKIES As Int32 = 33          '< logical "Cookies" desktop folder
  Public Const CSIDL_DESKTOP As Int32 = 0           '< <desktop>
  Public Const CSIDL_DESKTOPDIRECTORY As Int32 = 16 '< Windows desktop folder "My Documents\Desktop"
  Public Const CSIDL_DRIVES As Int32 = 17           '< My Computer
  Public Const CSIDL_FAVORITES As Int32 = 6         '< Personal Favorites Folder, user own favorite items
  Public Const CSIDL_FONTS As Int32 = 20            '< windows\fonts
  Public Const CSIDL_HISTORY As Int32 = 34          '< logical "History" desktop folder
  Public Const CSIDL_INTERNET As Int32 = 1          '< Logical "Internet" did not find in Win98
  Public Const CSIDL_INTERNET_CACHE As Int32 = 32   '< Temporary Internet Files
  Public Const CSIDL_LOCAL_APPDATA As Int32 = 28    '< non roaming, user\Local Settings\Application Data
  Public Const CSIDL_MYPICTURES As Int32 = 39
  '< "My Pictures", "My Documents\My Pictures"
  Public Const CSIDL_NETHOOD As Int32 = 19          '< network neighborhood shell namespace
  Public Const CSIDL_NETWORK As Int32 = 18          '< Network Neighborhood
  Public Const CSIDL_PERSONAL As Int32 = 5          '< my documents, logical "My Documents" desktop folder
  Public Const CSIDL_PRINTERS As Int32 = 4          '< logical "Printers and Faxes" desktop folder in Win98
  Public Const CSIDL_PRINTHOOD As Int32 = 27        '< printer connections (persistent mapping)
  Public Const CSIDL_PROFILE As Int32 = 40          '< <username>
  Public Const CSIDL_PROGRAM_FILES As Int32 = 38
  Public Const CSIDL_PROGRAM_FILES_COMMON As Int32 = 43
  Public Const CSIDL_PROGRAM_FILES_COMMONX86 As Int32 = 44
  Public Const CSIDL_PROGRAM_FILESX86 As Int32 = 42
  Public Const CSIDL_PROGRAMS As Int32 = 2          '< "Start Menu\Programs"
  Public Const CSIDL_RECENT As Int32 = 8            '< Shortcut to recently-used "Startmenu\Documents"
  Public Const CSIDL_SENDTO As Int32 = 9            '< Shortcut to recently-used "Startmenu\SendTo"
  Public Const CSIDL_STARTMENU As Int32 = 11        '< "Start Menu"
  Public Const CSIDL_STARTUP As Int32 = 7           '< Startup group
  Public Const CSIDL_SYSTEM As Int32 = 37           '< GetSystemDirectory()
  Public Const CSIDL_SYSTEMX86 As Int32 = 41
  Public Const CSIDL_TEMPLATES As Int32 = 21
  Public Const CSIDL_WINDOWS As Int32 = 36          '< GetWindowsDirectory()

  Private Const CSIDL_FLAG_CREATE As Int32 = &H8000
  Private Const NOERROR As Int32 = 0
  Private Const SHGFP_TYPE_CURRENT As Int32 = &H0
  Private Const SHGFP_TYPE_DEFAULT As Int32 = &H1
  ''' <summary>
  ''' The "A" entry point returns the path as ANSI text. The buffer passed in must hold at least
  ''' MAX_PATH characters.
  ''' </summary>
  Private Declare Function SHGetFolderPath _
      Lib "SHFolder" Alias "SHGetFolderPathA" (
      ByVal hwndOwner As IntPtr,
      ByVal nFolder As Int32,
      ByVal hToken As IntPtr,
      ByVal dwFlags As Int32,
      ByVal pszPath As System.Text.StringBuilder) As Int32

  Public Function GetFolderPath(ByVal CSIDL As Int32) As String
    Dim sb As New StringBuilder(MAX_PATH)
    Dim result As Int32
    ' CSIDL_FLAG_CREATE makes the shell create the folder if it does not exist yet.
    ' SHGFP_TYPE_CURRENT asks for the folder's current location rather than its default one. Any
    ' non-zero HRESULT yields "".
    result = SHGetFolderPath(Nothing, CSIDL Or CSIDL_FLAG_CREATE, Nothing, SHGFP_TYPE_CURRENT, sb)
    If result = NOERROR Then GetFolderPath = sb.ToString Else GetFolderPath = ""
  End Function


  Private Declare Function GetVolumeNameForVolumeMountPoint Lib "kernel32" Alias "GetVolumeNameForVolumeMountPointA" ( _
      ByVal lpszVolumeMountPoint As String, _
      ByVal lpszVolumeName As StringBuilder, _
      ByVal cchBufferLength As Integer) As Integer

  Public Function GetVolumeUniqueName(ByVal vol As String) As String
    Const iSIZE As Integer = 261
    Dim lpszVolumeName As New StringBuilder(iSIZE)
    Dim lRetVal As Integer

    ' The mount point is expected in the "C:\" form, with the trailing backslash. lRetVal is 0
    ' when the call fails.
    lRetVal = GetVolumeNameForVolumeMountPoint(vol, lpszVolumeName, iSIZE)
    If lRetVal = 0 Then
      ' On failure this returns a fixed "none" text padded with trailing spaces, not an empty
      ' string. Any caller comparing against it must match the spaces exactly.
      Return "none                                   "
    Else
      Return lpszVolumeName.ToString
    End If
  End Function

  ''' <summary>
  ''' Field order and the fixed string sizes (MAX_PATH and 80) determine the marshalled size passed
  ''' as cbSizeFileInfo. Changing them changes what SHGetFileInfo writes.
  ''' </summary>
  Public Structure SHFileInfo
    Public hIcon As IntPtr
    Public iIcon As IntPtr
    Public dwAttributes As UInteger
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_PATH)> _
    Public szDisplayName As String
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> _
    Public szTypeName As String
  End Structure
  Public Declare Function SHGetFileInfo Lib "shell32.dll" Alias "SHGetFileInfo" ( _
      ByVal pszPath As String, _
      ByVal dwAttributes As UInteger, _
      ByRef psfi As SHFileInfo, _
      ByVal cbSizeFileInfo As UInteger, _
      ByVal uFlags As UInteger _
      ) As IntPtr

  Private Declare Function DestroyIcon Lib "user32" (ByVal hIcon As IntPtr) As Boolean

  Public Const SHGFI_ICON As UInt32 = &H100
  Public Const SHGFI_LARGEICON As UInt32 = &H0
  Public Const SHGFI_SMALLICON As UInt32 = &H1

  Public Function GetSmallIconForPath(ByVal path As String) As System.Drawing.Icon
    Dim sfi As New WinAPI.SHFileInfo
    'SHGFI_ICON 
    '        The hIcon member of the SHFILEINFO structure contains the handle to the icon representing the file. The caller is responsible for freeing this handle when it is no longer needed by using DestroyIcon. 
    'SHGFI_LARGEICON 
    '    Retrieves the shell-sized icon. If SHGFI_ICON is not specified as well, the function fails. 
    'SHGFI_OPENICON 
    '        Retrieves the open icon, if an icon is available with a different icon for the open state. To get the index of the open icon in the system image list, use the iIcon member of the SHFILEINFO structure returned in psfi. 

    Dim psI As IntPtr
    ' SHGFI_SMALLICON only has an effect together with SHGFI_ICON. The icon comes from sfi.hIcon;
    ' the return value psI is not consulted.
    psI = SHGetFileInfo(path, 0UI, sfi, System.Convert.ToUInt32(System.Runtime.InteropServices.Marshal.SizeOf(sfi)), WinAPI.SHGFI_ICON Or WinAPI.SHGFI_SMALLICON)
    Dim ico As System.Drawing.Icon = CType(System.Drawing.Icon.FromHandle(sfi.hIcon).Clone(), System.Drawing.Icon)
    DestroyIcon(sfi.hIcon)
    Return ico
  End Function
  Public Function GetLargeIconForPath(ByVal path As String) As System.Drawing.Icon
    Dim sfi As New WinAPI.SHFileInfo
    'SHGFI_ICON 
    '        The hIcon member of the SHFILEINFO structure contains the handle to the icon representing the file. The caller is responsible for freeing this handle when it is no longer needed by using DestroyIcon. 
    'SHGFI_LARGEICON 
    '    Retrieves the shell-sized icon. If SHGFI_ICON is not specified as well, the function fails. 
    'SHGFI_OPENICON 
    '        Retrieves the open icon, if an icon is available with a different icon for the open state. To get the index of the open icon in the system image list, use the iIcon member of the SHFILEINFO structure returned in psfi. 
    'SHGFI_SMALLICON 
    '    Retrieves the small icon. If SHGFI_ICON is not specified as well, the function fails. 
    '  SHGFI_SYSICONINDEX 
    '          Retrieves the index of a system image list icon. If successful, the iIcon member of psfi contains the zero-based system image list index. 
    '  SHGFI_TYPENAME 
    '          Retrieves the string that describes the file's type.
    Dim psI As IntPtr
    ' SHGFI_LARGEICON is 0, so SHGFI_ICON alone returns the large icon.
    psI = SHGetFileInfo(path, 0UI, sfi, System.Convert.ToUInt32(System.Runtime.InteropServices.Marshal.SizeOf(sfi)), WinAPI.SHGFI_ICON)
    Dim ico As System.Drawing.Icon = CType(System.Drawing.Icon.FromHandle(sfi.hIcon).Clone(), System.Drawing.Icon)
    DestroyIcon(sfi.hIcon)
    Return ico
  End Function

#Region " File Version Info "

  ''' <summary>
  ''' Every failure, whatever its cause, is reported as eNoVersion.
  ''' </summary>
  Private Enum VersionReturnValue As Int32
    OK = 1
    eNoVersion = 2
  End Enum

  'Structure to hold information returned by GetFileVersionInformation function.
  'Captures the version field of the FILEINFORMATION array.
  Private Structure FILEINFO
    Public CompanyName As String
    Public FileDescription As String
    Public FileVersion As String
    Public InternalName As String
    Public LegalCopyright As String
    Public OriginalFileName As String
    Public ProductName As String
    Public ProductVersion As String
  End Structure

  'Returns the file version from a file as a string in the format:
  'MajorVersion.MinorVersion.Release.Build 
  'On success, GetFileVersionString return the version as a string
  '            Also, tInfo is populated with string values for the other information contained in the FILEINFO structure
  'On Failure GetFileVersionString returns "" if an error occurred.
  Private Declare Function GetFileVersionInfo Lib "Version.dll" Alias "GetFileVersionInfoA" ( _
      ByVal lptstrFilename As String, _
      ByVal dwhandle As Int32, _
      ByVal dwlen As Int32, _
      ByVal lpData As Byte()) As Boolean

  Private Declare Function GetFileVersionInfoSize Lib "Version.dll" Alias "GetFileVersionInfoSizeA" ( _
      ByVal lptstrFilename As String, _
      ByVal lpdwHandle As Int32) As Int32

  'Returns selected elements of file version information
  'For Microsoft VB programs this information is in a VS_VERSION_INFO structure
  Private Declare Function VerQueryValue Lib "Version.dll" Alias "VerQueryValueA" ( _
      ByVal pBlock As Byte(), _
      ByVal lpSubBlock As String, _
      ByRef lplpBuffer As IntPtr, _
      ByRef puLen As Int32) As Boolean

  'Utility function used to copy pointers
  Private Declare Sub MoveMemory Lib "kernel32" Alias "RtlMoveMemory" (ByVal dest() As Byte, ByVal src As IntPtr, ByVal size As Int32)

  'Utility fuction used to copy pointers
  Private Declare Function lstrcpy Lib "kernel32" Alias "lstrcpyA" (ByVal lpString1 As StringBuilder, ByVal lpString2 As IntPtr) As IntPtr

  'Given a valid file name as an argument, ie: "c:\somedir\somefile.exe"
  'returns a FILEINFO structure.
  Private Function GetFileVersionInformation(ByVal pstrFileName As String, ByRef tFileInfo As FILEINFO) As VersionReturnValue
    Dim tString As StringBuilder 'Used to copy unmanaged pointers


    'Make sure the FILEINFO structure is fresh and clean
    tFileInfo.CompanyName = ""
    tFileInfo.FileDescription = ""
    tFileInfo.FileVersion = ""
    tFileInfo.InternalName = ""
    tFileInfo.LegalCopyright = ""
    tFileInfo.OriginalFileName = ""
    tFileInfo.ProductName = ""
    tFileInfo.ProductVersion = ""

    'Determine whether the OS can give us version information.
    'See http://support.microsoft.com/default.aspx?scid=kb;EN-US;q189991 :
    Dim lDummy As Int32 'This variable is used but its Value is irrelevant
    ' The second argument is passed by value, and its content does not affect the result.
    Dim lInfoSize As Int32 = GetFileVersionInfoSize(pstrFileName, lDummy)

    ' A size below 1 means either there is no version resource or the call failed.
    If lInfoSize < 1 Then
      'No version information available
      Return VersionReturnValue.eNoVersion
    End If

    'Get the version information
    Dim bInfo(lInfoSize) As Byte 'File version information
    ' The array is declared with upper bound lInfoSize, so it holds one byte more than the size
    ' reported.
    If GetFileVersionInfo(pstrFileName, 0, lInfoSize, bInfo) = False Then
      'won't fail - we already established version info exists
      Return VersionReturnValue.eNoVersion
    End If

    'Query the info buffer to get the language-charset value 
    Dim pValue As IntPtr 'Pointer to Buffer Value
    ' lInfoSize is reused here to receive the byte length of the translation value. Each later
    ' VerQueryValue call overwrites it again.
    If VerQueryValue(bInfo, "\VarFileInfo\Translation", pValue, lInfoSize) = False Then
      'No VarFileInfo\Translation field
      Return VersionReturnValue.eNoVersion
    End If

    'Pull the language-charset string from the pointer
    Dim bTmp(255) As Byte
    MoveMemory(bTmp, pValue, lInfoSize)

    'Build lang and charset strings. These will be used
    'to pull out the specific info from the info buffer
    'These looks like "000004b0" for lang= 0 charset = "04b0"
    Dim lLangAndCharSet As Int32 = bTmp(2) + bTmp(3) * 256 + bTmp(0) * 65536 + bTmp(1) * 16777216
    Dim sLangAndCharSet As String 'Should look like "000004B0"
    sLangAndCharSet = Hex(lLangAndCharSet)
    ' Hex drops leading zeros, so the text is left-padded to eight digits. Example: language 0
    ' with code page &H04B0 gives "4B0", which becomes "000004B0". The query paths below only
    ' match with all eight digits.
    Do Until Len(sLangAndCharSet) >= 8
      sLangAndCharSet = "0" & sLangAndCharSet
    Loop

    'Array of our FileVersionInfo field names
    Dim sFieldNames(7) As String
    sFieldNames(0) = "CompanyName"
    sFieldNames(1) = "FileDescription"
    sFieldNames(2) = "FileVersion"
    sFieldNames(3) = "InternalName"
    sFieldNames(4) = "LegalCopyright"
    sFieldNames(5) = "OriginalFileName"
    sFieldNames(6) = "ProductName"
    sFieldNames(7) = "ProductVersion"

    '----------------------------------------------------
    'Dump the version fields into the FILEINFO structure
    '----------------------------------------------------
    Dim lRetCode As Int32
    Dim sQuery As String
    For i As Int32 = 0 To 7
      tString = New StringBuilder(255)
      ' Example query: "\StringFileInfo\040904B0\FileVersion".
      sQuery = "\StringFileInfo\" & sLangAndCharSet & "\" & sFieldNames(i)
      lRetCode = VerQueryValue(bInfo, sQuery, pValue, lInfoSize)
      ' A single missing string field ends the whole lookup with eNoVersion. Fields already copied
      ' stay in tFileInfo, but GetFileVersionString ignores them because it only reads on OK.
      If lRetCode = False Then
        'If VerQueryValue failed, then clean up and bail
        Return VersionReturnValue.eNoVersion
      End If

      'Move string to field
      tString.Append(Marshal.PtrToStringAnsi(pValue))
      Dim sTmp As String = tString.ToString
      ' Only the text before the first null character is kept.
      Dim iPos As Int32 = InStr(sTmp, vbNullChar)

      If iPos > 0 Then
        sTmp = Mid(sTmp, 1, iPos - 1)
      End If

      ' The case numbers must stay in step with the order of sFieldNames above.
      Select Case i
        Case 0 : tFileInfo.CompanyName = sTmp
        Case 1 : tFileInfo.FileDescription = sTmp
        Case 2 : tFileInfo.FileVersion = sTmp
        Case 3 : tFileInfo.InternalName = sTmp
        Case 4 : tFileInfo.LegalCopyright = sTmp
        Case 5 : tFileInfo.OriginalFileName = sTmp
        Case 6 : tFileInfo.ProductName = sTmp
        Case 7 : tFileInfo.ProductVersion = sTmp
      End Select
    Next
    Return VersionReturnValue.OK

  End Function 'GetFileVersionInformation


  Public Function GetFileVersionString(ByVal fileName As String) As String
    Dim retStr As String
    Dim verInfo As FILEINFO

    If GetFileVersionInformation(fileName, verInfo) = VersionReturnValue.OK Then
      retStr = verInfo.FileVersion
    Else
      retStr = ""
    End If
    ' A file with no version resource and a file with an empty FileVersion both produce "Unknown".
    ' The return is therefore never empty.
    If retStr = "" Then retStr = "Unknown"
    Return retStr

  End Function 'GetFileVersionString
#End Region

#Region " Win API Functions "

  Private Declare Function EnumWindows Lib "user32" (ByVal lpEnumFunc As EnumWindowsProcDel, _
  ByVal lParam As Int32) As Boolean
  Private Delegate Function EnumWindowsProcDel(ByVal hWnd As IntPtr, ByVal lParam As Int32) As Boolean
  Public Declare Function IsIconic Lib "user32" (ByVal hWnd As IntPtr) As Boolean
  Public Declare Function IsWindowVisible Lib "user32" (ByVal hWnd As IntPtr) As Boolean
  ''' <summary>
  ''' ShowWindowAsync posts the request and returns without waiting for the target window's thread.
  ''' The default 5 is SW_SHOW.
  ''' </summary>
  Public Declare Function ShowWindow Lib "user32" Alias "ShowWindowAsync" (ByVal hWnd As IntPtr, _
                  Optional ByVal nCmdShow As Int32 = 5) As Boolean

  ''' <summary>
  ''' Same entry point as ShowWindow, with default 9 (SW_RESTORE), which brings a minimized window
  ''' back to its previous size.
  ''' </summary>
  Public Declare Function RestoreWindow Lib "user32" Alias "ShowWindowAsync" (ByVal hWnd As IntPtr, _
                  Optional ByVal nCmdShow As Int32 = 9) As Int32
  Public Declare Function ActivateWindow Lib "user32" Alias "SetForegroundWindow" (ByVal hWnd As IntPtr) As Boolean
  ''' <summary>
  ''' With bInvert 1 the window caption toggles its flash state once per call.
  ''' </summary>
  Public Declare Function FlashWindow Lib "user32" (ByVal hWnd As IntPtr, _
                  Optional ByVal bInvert As Int32 = 1) As Int32
  'Gets thread and process IDs for a specified window
  Private Declare Function GetWindowThreadProcessId Lib "user32" ( _
      ByVal hWnd As IntPtr, ByRef lpdwProcessId As Int32) As Int32
  Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" ( _
      ByVal hWnd As IntPtr, ByVal lpString As StringBuilder, _
      ByVal nMaxCount As Int32) As Int32

  Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Int32) As Int32
  Public Declare Function GetExitCodeProcess Lib "kernel32" _
      Alias "GetExitCodeProcess" (ByVal hProcess As Int32, ByRef lpExitCode As Int32) As Int32
  Public Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Int32, _
      ByVal bInheritHandle As Int32, ByVal dwProcessId As Int32) As Int32
  Public Declare Function TerminateProcess Lib "kernel32" Alias _
      "TerminateProcess" (ByVal m_hProcess As Int32, ByVal exitCode As Int32) As Int32

  Public Declare Function GetLongPathName Lib "kernel32" _
      Alias "GetLongPathNameA" (ByVal lpszShortPath As String, ByVal lpszLongPath As StringBuilder, ByVal cchBuffer As Int32) As Int32

  Public Const MAX_PATH As Int32 = 260
  ''' <summary>
  ''' GetExitCodeProcess reports this value (259) while the process is still running.
  ''' </summary>
  Public Const STILL_ACTIVE As Int32 = &H103
  Public Const PROCESS_QUERY_INFORMATION As Int32 = &H400

  ''' <summary>
  ''' This is the access right OpenProcess needs before GetExitCodeProcess can be used on the
  ''' handle.
  ''' </summary>
  Public Const fdwAccess As Int32 = PROCESS_QUERY_INFORMATION
#End Region

End Module
