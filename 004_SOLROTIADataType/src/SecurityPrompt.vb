' Shows the Windows credential dialog through credui and returns the entered user name and
' password to the caller. PopSecurityWindow fills in the dialog description and flags, then calls
' PromptForCredentials. That method sets the structure size, passes fixed-size StringBuilder
' buffers to the native call and copies the text back through ByRef parameters. Unless the user
' cancelled, PopSecurityWindow then calls ConfirmCredentials for the same target. ParseUserName is
' a separate wrapper that splits a full account name into user and domain parts, and every member
' is Shared, so no instance is needed.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Public Class SecurityPrompt

#Region "Constants and API Function Defintions"

    ''' <summary>
    ''' Bit flags passed unchanged to CredUIPromptForCredentials. The CONNECT_ values reuse bits of
    ''' other members (CONNECT_INTERACTIVE and EXCLUDE_CERTIFICATES are both &amp;H8), so a combined
    ''' value cannot tell them apart.
    ''' </summary>
    <Flags()> Public Enum CREDUI_FLAGS
        INCORRECT_PASSWORD = &H1
        DO_NOT_PERSIST = &H2
        REQUEST_ADMINISTRATOR = &H4
        EXCLUDE_CERTIFICATES = &H8
        REQUIRE_CERTIFICATE = &H10
        SHOW_SAVE_CHECK_BOX = &H40
        ALWAYS_SHOW_UI = &H80
        REQUIRE_SMARTCARD = &H100
        PASSWORD_ONLY_OK = &H200
        VALIDATE_USERNAME = &H400
        COMPLETE_USERNAME = &H800
        PERSIST = &H1000
        SERVER_CREDENTIAL = &H4000
        EXPECT_CONFIRMATION = &H20000
        GENERIC_CREDENTIALS = &H40000
        USERNAME_TARGET_CREDENTIALS = &H80000
        KEEP_USERNAME = &H100000
        CONNECT_INTERACTIVE = &H8
        CONNECT_PROMPT = &H10
        CONNECT_UPDATE_PROFILE = &H1
        CONNECT_REDIRECT = &H80
        CONNECT_COMMANDLINE = &H800
        CONNECT_CMD_SAVECRED = &H1000
    End Enum

    ''' <summary>
    ''' Sequential Unicode layout so the fields line up with the native dialog-description
    ''' structure; cbSize must hold the marshaled size, which PromptForCredentials sets just before
    ''' the call.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
    Public Structure CREDUI_INFO
        Public cbSize As Integer
        Public hwndParent As IntPtr
        <MarshalAs(UnmanagedType.LPWStr)> Public pszMessageText As String
        <MarshalAs(UnmanagedType.LPWStr)> Public pszCaptionText As String
        Public hbmBanner As IntPtr
    End Structure

    ''' <summary>
    ''' targetName is passed as a VB by-reference string buffer; user name and password come back in
    ''' caller-allocated StringBuilders whose capacities must match the max counts passed alongside
    ''' them.
    ''' </summary>
    Private Declare Unicode Function CredUIPromptForCredentials Lib "credui" Alias "CredUIPromptForCredentialsW" _
    (ByRef creditUR As CREDUI_INFO, _
    <MarshalAs(UnmanagedType.VBByRefStr)> ByRef targetName As String, _
    ByVal reserved1 As IntPtr, _
    ByVal iError As Integer, _
    ByVal userName As System.Text.StringBuilder, _
    ByVal maxUserName As Integer, _
    ByVal password As System.Text.StringBuilder, _
    ByVal maxPassword As Integer, _
    ByRef iSave As Integer, _
    ByVal flags As CREDUI_FLAGS) As CredUIReturnCodes

    Private Declare Unicode Function CredUIParseUserName Lib "credui" Alias "CredUIParseUserNameW" _
    (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef userName As String, _
    ByVal user As System.Text.StringBuilder, _
    ByVal userMaxChars As Integer, _
    ByVal domain As System.Text.StringBuilder, _
    ByVal domainMaxChars As Integer) As CredUIReturnCodes

    Private Declare Unicode Function CredUIConfirmCredentials Lib "credui" Alias "CredUIConfirmCredentialsW" _
    (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef targetName As String, _
    ByVal confirm As Boolean) As CredUIReturnCodes

    ''' <summary>
    ''' Each limit serves as both the StringBuilder capacity and the character count given to the
    ''' native call, so changing one keeps both in step.
    ''' </summary>
    Private Const MAX_USER_NAME As Integer = 100
    Private Const MAX_PASSWORD As Integer = 100
    Private Const MAX_DOMAIN As Integer = 100

    ' Windows Function to delete bitmap object
    <Runtime.InteropServices.DllImportAttribute("Gdi32", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function DeleteObject(ByVal hObject As IntPtr) As Boolean
    End Function

#End Region

#Region "Public Code ENUM"

    ''' <summary>
    ''' Values are Win32 error numbers, so a native result outside this list still converts but has
    ''' no named member.
    ''' </summary>
    Public Enum CredUIReturnCodes As Integer
        'Copied from winerror.h
        NO_ERROR = 0
        ERROR_CANCELLED = 1223
        ERROR_NO_SUCH_LOGON_SESSION = 1312
        ERROR_NOT_FOUND = 1168
        ERROR_INVALID_ACCOUNT_NAME = 1315
        ERROR_INSUFFICIENT_BUFFER = 122
        ERROR_INVALID_PARAMETER = 87
        ERROR_INVALID_FLAGS = 1004
    End Enum

#End Region

Public Shared userid As String
Public Shared password As String

Public Shared host As String = "\\fileserver.example\Share"

''' <summary>
''' The host, userid and password parameters shadow the Shared fields of the same names, so results
''' land in whatever variables the caller passes, not automatically in the fields.
''' </summary>
Public Shared Sub PopSecurityWindow(ByVal host As String, ByVal Handle As IntPtr, ByRef userid As String, ByRef password As String)
        Dim e As System.Exception
        Dim bmpWindowTitle As System.Drawing.Bitmap
        Dim CREDUI_FLAGS As CREDUI_FLAGS

        Dim r As CredUIReturnCodes

        Dim frm_information As New CREDUI_INFO

        Try
            frm_information.hwndParent = Handle
            frm_information.pszCaptionText = host
            frm_information.pszMessageText = String.Format("Please Enter Credentials for {0}", host)
        Catch e
            MsgBox("1->" & e.Message)
        End Try

        CREDUI_FLAGS = New CREDUI_FLAGS
        ' &H1 Or &H8 Or &H1000 gives &H1009.
        CREDUI_FLAGS = CREDUI_FLAGS.INCORRECT_PASSWORD Or CREDUI_FLAGS.EXCLUDE_CERTIFICATES Or CREDUI_FLAGS.PERSIST

        bmpWindowTitle = Nothing
        ' save is passed as True, which PromptForCredentials turns into the initial state of the
        ' dialog's save setting.
        r = PromptForCredentials(frm_information, host, 0, userid, password, True, CREDUI_FLAGS)
        DeleteObject(frm_information.hbmBanner)

        MsgBox(r.ToString)
        ' Only a cancel stops here; every other result code, including errors, goes on to
        ' ConfirmCredentials.
        If r = CredUIReturnCodes.ERROR_CANCELLED Then
            Exit Sub
        End If

        Try
            ' Confirming with True reports the entered credentials for this target as good to the
            ' credential UI.
            ConfirmCredentials(host, True)
        Catch e
            MsgBox(e.Message)
        End Try

    End Sub


#Region "public (1) Methods"

    Public Shared Function PromptForCredentials(ByRef creditUI As CREDUI_INFO, ByVal targetName As String, _
    ByVal netError As Integer, ByRef userName As String, _
    ByRef password As String, ByRef save As Boolean, ByVal flags As CREDUI_FLAGS) As CredUIReturnCodes

        Dim returnValue As CredUIReturnCodes

        Dim sbUserName As New Text.StringBuilder(MAX_USER_NAME)
        Dim sbPassword As New Text.StringBuilder(MAX_PASSWORD)
        Dim iSave As Integer

        ' CInt(True) is -1 in Visual Basic; any nonzero value reads as checked, and CBool turns
        ' whatever the dialog writes back into a Boolean (0 gives False).
        iSave = CInt(save)
        ' Set just before the call because the caller's structure may arrive with cbSize still
        ' zero.
        creditUI.cbSize = Marshal.SizeOf(creditUI)

        returnValue = CredUIPromptForCredentials(creditUI, targetName, _
         IntPtr.Zero, netError, sbUserName, MAX_USER_NAME, sbPassword, _
         MAX_PASSWORD, iSave, flags)

        ' The buffers are read whatever returnValue is, so on cancel or error the caller gets
        ' whatever text they hold.
        save = CBool(iSave)

        ' Assign returned username and password to BYREF values
        ' to return them to caller.
        userName = sbUserName.ToString
        password = sbPassword.ToString

        ' return the ReturnCode value
        Return returnValue

    End Function

    Public Shared Function ParseUserName(ByVal userName As String, _
    ByRef userPart As String, ByRef domainPart As String) As CredUIReturnCodes

        Dim returnValue As CredUIReturnCodes
        Dim sbUser As New Text.StringBuilder(MAX_USER_NAME)
        Dim sbDomain As New Text.StringBuilder(MAX_DOMAIN)

        ' Call the API Function
        returnValue = CredUIParseUserName(userName, sbUser, MAX_USER_NAME, _
         sbDomain, MAX_DOMAIN)

        ' Assign User portion of UserName to ByRef 
        ' userPart argument
        userPart = sbUser.ToString

        ' Assign Domain portion of UserName to ByRef 
        ' domainPart argument
        domainPart = sbDomain.ToString

        ' Return API value
        Return returnValue

    End Function

    ''' <summary>
    ''' Thin pass-through; the caller receives the native result code unchanged.
    ''' </summary>
    Public Shared Function ConfirmCredentials(ByVal target As String, _
    ByVal confirm As Boolean) As CredUIReturnCodes

        Return CredUIConfirmCredentials(target, confirm)

    End Function

#End Region

End Class
