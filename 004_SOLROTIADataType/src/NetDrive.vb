' A modal wizard form that maps a free drive letter to a local folder, to a network path, or, for
' the FTP option, only sends the user to an outside tool. ConnectSharedVolume shows the form. The
' user picks a mapping type and a drive letter, then picks a path through the Setup Connection
' label. Next calls MapNetworkDrives: for a local folder, ShareFolder first creates a Win32_Share
' through WMI and rewrites the path to UNC form. AddConnect then calls WNetAddConnection2, and on
' success the path is kept in SelectedSharedPath and the result is OK. osMappingType.Value steers
' every step, and the FTP item's gray color doubles as the license flag.
Imports System.Runtime.InteropServices
Imports SOLROTIA.Win32
Imports System.ComponentModel
Imports System.IO
Imports Microsoft.Win32
Imports EzMsgBox

Public Class NetDrive

    ''' <summary>
    ''' Set by MapNetworkDrives only after AddConnect returns without throwing. ConnectSharedVolume
    ''' reads it once the dialog ends with OK.
    ''' </summary>
    Public SelectedSharedPath As String = "'"

    ''' <summary>
    ''' Sequential layout, so the fields must stay in the native NETRESOURCE order. Being a class,
    ''' it reaches the API as a pointer to the structure.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Class NETRESOURCE

        Public dwScope As Integer
        Public dwType As Integer
        Public dwDisplayType As Integer
        Public dwUsage As Integer
        <MarshalAs(UnmanagedType.LPTStr)> _
        Public lpLocalName As String
        <MarshalAs(UnmanagedType.LPTStr)> _
        Public lpRemoteName As String
        <MarshalAs(UnmanagedType.LPTStr)> _
        Public lpComment As String
        <MarshalAs(UnmanagedType.LPTStr)> _
        Public lpProvider As String

    End Class

    ''' <summary>
    ''' Bound to the Unicode entry point. It returns a Win32 error code (0 on success) and does not
    ''' throw; AddConnect turns codes into exceptions.
    ''' </summary>
    Public Declare Function WNetAddConnection2 Lib "mpr.dll" Alias "WNetAddConnection2W" ( _
    ByVal lpNetResource As NETRESOURCE, _
    ByVal lpPassword As String, _
    ByVal lpUserName As String, _
    ByVal dwFlags As Integer _
    ) As Integer


  ''' <summary>
  ''' DialogResult is preset to Cancel, so any way of closing the form other than a successful Next
  ''' counts as cancelled. On OK the account passed by reference is filled from the form's state and
  ''' handed to CCAcountManager.Add.
  ''' </summary>
  Public Sub ConnectSharedVolume(ByRef Acct As DataTypes.CCAccount)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ShowDialog()

        If Me.DialogResult = System.Windows.Forms.DialogResult.OK Then
            Acct.AccoutType = Enums.BackupLocations.Other
            Acct.anonyoums = True
            Acct.SharedVolumePath = SelectedSharedPath
            Acct.Volume = CBAvalibleVolumes.Text
            CCAcountManager.Add(Acct)
        End If

        Me.Close()

    End Sub

#Region "Disconnect"
    ''' <summary>
    ''' Backslashes are stripped before WScript.Network removes the mapping, so "Z:\" becomes "Z:".
    ''' </summary>
    Public Sub DisconnectSharedVolume(ByVal Volume As String)
        Dim ReplaceString As String
        ReplaceString = Volume.Replace("\", "")

        Dim objNet
        objNet = CreateObject("WScript.Network")
        objNet.RemoveNetworkDrive(ReplaceString)
        objNet = Nothing
    End Sub
#End Region

    Public Const NO_ERROR As Integer = 0

    Public Const CONNECT_UPDATE_PROFILE As Integer = &H1

    Public Const CONNECT_CMD_SAVECRED As Integer = &H1000

    ''' <summary>
    ''' Flags lets members be combined with Or. Credential-UI bits and connection bits share this
    ''' enum, and some values repeat (PERSIST and CONNECT_CMD_SAVECRED are both &amp;H1000), so
    ''' turning a value into text may print either name.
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

#Region "Return Codes"
    ''' <summary>
    ''' Win32 error numbers as plain values, for comparing against results.
    ''' </summary>
    Public Enum CredUIReturnCodes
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

    Public Const RESOURCETYPE_DISK As Integer = &H1
    Public Const RESOURCETYPE_PRINT As Integer = &H2
    Public Const RESOURCETYPE_ANY As Integer = &H0

    Public Const RESOURCE_CONNECTED As Integer = &H1
    Public Const RESOURCE_REMEMBERED As Integer = &H3
    Public Const RESOURCE_GLOBALNET As Integer = &H2

    Public Const RESOURCEDISPLAYTYPE_DOMAIN As Integer = &H1
    Public Const RESOURCEDISPLAYTYPE_GENERIC As Integer = &H0
    Public Const RESOURCEDISPLAYTYPE_SERVER As Integer = &H2
    Public Const RESOURCEDISPLAYTYPE_SHARE As Integer = &H3

    Public Const RESOURCEUSAGE_CONNECTABLE As Integer = &H1
    Public Const RESOURCEUSAGE_CONTAINER As Integer = &H2

    Public Const ERROR_ACCESS_DENIED As Long = 5
    Public Const ERROR_ALREADY_ASSIGNED As Long = 85
    Public Const ERROR_BAD_DEV_TYPE As Long = 66
    Public Const ERROR_BAD_DEVICE As Long = 1200
    Public Const ERROR_BAD_NET_NAME As Long = 67
    Public Const ERROR_BAD_PROFILE As Long = 1206
    Public Const ERROR_BAD_PROVIDER As Long = 1204
    Public Const ERROR_BUSY As Long = 170
    Public Const ERROR_CANCELLED As Long = 1223
    Public Const ERROR_CANNOT_OPEN_PROFILE As Long = 1205
    Public Const ERROR_DEVICE_ALREADY_REMEMBERED As Long = 1202
    Public Const ERROR_EXTENDED_ERROR As Long = 1208
    Public Const ERROR_INVALID_PASSWORD As Long = 86
    Public Const ERROR_NO_NET_OR_BAD_PATH As Long = 1203
    Public Const ERROR_NETWORK_PATH_NOT_FOUND As Long = 2202
    Public Const ERROR_INVALID_USER As Long = 53

    ''' <summary>
    ''' The loop sets SelectedIndex to 0 on each pass, so the first free letter ends up selected.
    ''' With no free letters the whole control panel is disabled. All three buttons start disabled;
    ''' TBSharedLocation_TextChanged enables them once a path is entered.
    ''' </summary>
    Private Sub NetDrive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DriveList As ArrayList
        DriveList = GlobalFunctions.Get_AllAvailableDriveLetter()
        PanelNetDriveControls.Enabled = True

        CBAvalibleVolumes.Items.Clear()
        Dim d
        For Each d In DriveList
            CBAvalibleVolumes.Items.Add(d)
            CBAvalibleVolumes.SelectedIndex = 0
        Next

        ' The gray color set here is the only license state that osMappingType_ValueChanged later
        ' checks to refuse the FTP option.
        If GlobalModeul.LicenseSystem.Features.AllowCarbonCopy = False Then

            'DIsable the FTP options
            osMappingType.Items(2).Appearance.ForeColor = Color.Gray

        End If


        If CBAvalibleVolumes.Items.Count = 0 Then
            PanelNetDriveControls.Enabled = False
        End If

        osMappingType.Value = "Shared Folder"
        SetButtonPositions(False, False, False)
    End Sub


    ''' <summary>
    ''' The private "rootFolder" field is set by reflection so the tree starts at the Desktop.
    ''' SetValue fails if the framework's FolderBrowserDialog has no such field. The text box is
    ''' only changed when OK returns a non-empty path.
    ''' </summary>
    Private Sub UBBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim SelectedFolder As String = ""
        Select Case osMappingType.Value
            Case "Shared Folder"
                FolderBrowserDialog1.Description = "Select a folder to share:"
                FolderBrowserDialog1.ShowNewFolderButton = True
                Dim FBDType As Type
                Dim fiRootFolder As System.Reflection.FieldInfo
                FBDType = FolderBrowserDialog1.GetType()
                fiRootFolder = FBDType.GetField("rootFolder", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                fiRootFolder.SetValue(FolderBrowserDialog1, Environment.SpecialFolder.Desktop)
                If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    If FolderBrowserDialog1.SelectedPath <> "" Then
                        TBSharedLocation.Text = FolderBrowserDialog1.SelectedPath
                    End If
                End If

            Case "Shared Network"
                FolderBrowserDialog1.Description = "Select a network path to share:"
                FolderBrowserDialog1.ShowNewFolderButton = True
                TBSharedLocation.Text = GetNetworkFolders(FolderBrowserDialog1)

            Case "Shared FTP Site"
                FolderBrowserDialog1.Description = "Select a FTP Location to share:"
                FolderBrowserDialog1.ShowNewFolderButton = False
                TBSharedLocation.Text = ""

        End Select


    End Sub


    ''' <summary>
    ''' Roots the dialog at the special folder given by number through the same private field. It
    ''' returns "" on cancel, which then clears the shared location box and so disables Next.
    ''' </summary>
    Public Shared Function GetNetworkFolders(ByVal oFolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog) As String
        Dim FBDType As Type
        Dim fiRootFolder As System.Reflection.FieldInfo
        FBDType = oFolderBrowserDialog.GetType()
        fiRootFolder = FBDType.GetField("rootFolder", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        fiRootFolder.SetValue(oFolderBrowserDialog, CType(18, Environment.SpecialFolder))
        If oFolderBrowserDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Return oFolderBrowserDialog.SelectedPath
        Else
            Return ""
        End If
    End Function


    ''' <summary>
    ''' Parameters are in the order Back, Cancel, Next. Border colors are reset on every call.
    ''' </summary>
    Public Sub SetButtonPositions(ByVal Back As Boolean, ByVal Cancel As Boolean, ByVal _Next As Boolean)

        UBBack.Appearance.BorderColor = Color.Black
        UBNext.Appearance.BorderColor = Color.Black
        UBCancle.Appearance.BorderColor = Color.Black

        UBBack.Enabled = Back
        UBNext.Enabled = _Next
        UBCancle.Enabled = Cancel


    End Sub


    ''' <summary>
    ''' Next is enabled only when the location box holds text. Back and Cancel are enabled on every
    ''' call, whether the box is empty or not.
    ''' </summary>
    Private Sub TBSharedLocation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBSharedLocation.TextChanged
        If TBSharedLocation.TextLength = 0 Then
            SetButtonPositions(True, True, False)
        Else
            SetButtonPositions(True, True, True)
        End If
    End Sub


    Private Sub UBNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBNext.Click
        ' The button panel is disabled while the connection runs, so a second click cannot start a
        ' second attempt.
        PanelButtons.Enabled = False
        If TBSharedLocation.Text <> "" AndAlso CBAvalibleVolumes.Text <> "" Then
            ' The text box is passed ByRef to a ByRef parameter, so VB copies the rewritten value
            ' back and the box then shows the UNC path produced by ShareFolder.
            ' MapNetworkDrives shows a failed connection and returns False; OK is set, and the
            ' dialog closes, only when the drive was mapped.
            If MapNetworkDrives(CBAvalibleVolumes.Text, TBSharedLocation.Text) Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If
        PanelButtons.Enabled = True
    End Sub

    ''' <summary>
    ''' EnumNetworkDrives returns a flat list that alternates drive name and remote path, hence Step
    ''' 2 and the pairing of i with i + 1. For example, items "Z:" and "\\PC1\Data" print "Drive Z:
    ''' = \\PC1\Data".
    ''' </summary>
    Public Shared Sub ViewMappedDrives()
        Dim objNet, colDrives
        Dim i As Integer
        objNet = CreateObject("WScript.Network")
        '
        ' Show mapped network drives
        '
        Console.WriteLine("Network Drive Mappings")
        colDrives = objNet.EnumNetworkDrives

        For i = 0 To colDrives.Count - 1 Step 2
            Console.WriteLine("Drive " & colDrives.Item(i) & " = " & _
                colDrives.Item(i + 1))
        Next
        '
        ' Clean up
        '
        colDrives = Nothing
        objNet = Nothing
    End Sub

    ''' <summary>
    ''' For "Shared Folder" the path is first turned into a share by ShareFolder. If that fails,
    ''' ShareFolder shows the error and leaves the path unchanged, so the connection is still tried
    ''' with the local path. Password and UserName stay Nothing here. Any exception from AddConnect
    ''' is shown and turned into False.
    ''' </summary>
    Private Function MapNetworkDrives(ByVal DriveLetter As String, ByRef SharedPath As String) As Boolean

        Dim Password As String = Nothing
        Dim UserName As String = Nothing

        Select Case osMappingType.Value
            Case "Shared Folder"

                ShareFolder(SharedPath)

            Case "Shared Network"

                    'Do nothing
        End Select


        'clean up the drive letter
        Dim LetterSelected As String = DriveLetter.Replace("\", "")

        Try
            AddConnect(SharedPath, LetterSelected, Password, UserName)
            SelectedSharedPath = SharedPath
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The NETRESOURCE describes a connectable disk share, with the drive letter as the local name.
    ''' "Shared Network" gets persistent, saved-credential flags, while any other type not matched
    ''' leaves flags at 0. Only after a silent first attempt fails does it retry with interactive
    ''' prompt flags, which lets the system ask for credentials.
    ''' </summary>
    Public Sub AddConnect(ByVal SharedPath As String, ByVal DriveLetter As String, ByVal UserName As String, ByVal Password As String)
        Dim nr As New NETRESOURCE
        Dim res As Integer = 0
        Dim flags As Integer = 0

        nr.dwScope = RESOURCE_GLOBALNET
        nr.dwType = RESOURCETYPE_DISK
        nr.dwDisplayType = RESOURCEDISPLAYTYPE_SHARE
        nr.dwUsage = RESOURCEUSAGE_CONNECTABLE

        nr.lpLocalName = DriveLetter
        nr.lpRemoteName = SharedPath


        Select Case osMappingType.Value
            Case "Shared Folder"

                ' A local shared folder gets one attempt with no credentials.
                ' CONNECT_UPDATE_PROFILE makes the mapping persistent. A non-zero code throws out
                ' of this method, and the caller shows it.
                res = WNetAddConnection2(nr, Nothing, Nothing, CONNECT_UPDATE_PROFILE)
                Select Case res
                    Case NO_ERROR
                        MsgBox(String.Format("Volume {0} was succesfully maped to: {1}", nr.lpLocalName, nr.lpRemoteName))
                        Return
                    Case Else
                        Throw New Win32Exception(res)
                End Select

            Case "Shared Network"

                flags = CONNECT_CMD_SAVECRED Or CONNECT_UPDATE_PROFILE
        End Select

        'this is the second phas for connecting to the selected Location

        'Try connecting

        res = WNetAddConnection2(nr, Nothing, Nothing, flags)
        ' The Try covers only the retry, so the Win32Exception thrown below is caught here and
        ' thrown on with the code.
        Try

            Select Case res
                ' A first-attempt success returns with no message, unlike the retry and the
                ' "Shared Folder" path, which both confirm with a message box.
                Case NO_ERROR 'Succesfully connected
                    Return
                Case Else 'Failed on first try, lets pass in the user info
            End Select

            flags = CONNECT_CMD_SAVECRED Or CONNECT_UPDATE_PROFILE Or CREDUI_FLAGS.CONNECT_INTERACTIVE Or CREDUI_FLAGS.CONNECT_PROMPT

            res = WNetAddConnection2(nr, Password, UserName, flags)
            Select Case res
                Case NO_ERROR
                    MsgBox(String.Format("Volume {0} was succesfully maped to: {1}", nr.lpLocalName, nr.lpRemoteName))
                Case Else
                    Throw New Win32Exception(res)
            End Select

        Catch ex As Exception
            ' A failure here reaches the caller, which shows it and does not set
            ' SelectedSharedPath when both attempts failed.
            Throw New Win32Exception(res, String.Format("Net Connection Failed with error code:{0}{1}{2}", res, vbNewLine, ex.Message))
        End Try

    End Sub


    ''' <summary>
    ''' Builds a "net use &lt;drive&gt; &lt;path&gt; /user:&lt;name&gt; &lt;password&gt;" command,
    ''' with each value quoted. The process runs hidden and the call blocks until net.exe exits. Its
    ''' exit code is not checked, and only a failure to start is shown.
    ''' </summary>
    Public Sub StartVolume(ByVal Volume As String, ByVal user As String, ByVal password As String, ByVal SharedPath As String)

        Dim P As New Process
        P.StartInfo.Arguments = String.Format("use {0} {1} /user:{2} {3}", QuoteArgument(Volume), QuoteArgument(SharedPath), QuoteArgument(user), QuoteArgument(password))
        P.StartInfo.FileName = "net.exe"
        P.StartInfo.UseShellExecute = False
        P.StartInfo.Verb = "runas"
        P.StartInfo.CreateNoWindow = True
        P.StartInfo.RedirectStandardInput = False
        P.StartInfo.RedirectStandardOutput = True
        P.StartInfo.WorkingDirectory = GlobalModeul.AppPath
        P.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Try
            P.Start()

            P.WaitForExit()
            P.Close()
            P.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles quotes as \" and adds a backslash when the value ends in one, so the closing quote
    ''' is not escaped under the usual Windows argument-splitting rules. For example, \\PC1\Data\
    ''' becomes "\\PC1\Data\\". Null or empty input comes back unchanged, leaving an empty spot in
    ''' the command.
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal Value As String) As String
        If String.IsNullOrEmpty(Value) Then Return Value
        Dim Escaped As String = Value.Replace("""", "\""")
        If Escaped.EndsWith("\") Then Escaped &= "\"
        Return """" & Escaped & """"
    End Function


    ''' <summary>
    ''' The ByRef parameters pass straight through, so anything SecurityPrompt writes to them
    ''' reaches the caller. IntPtr.Zero is passed as the second argument.
    ''' </summary>
    Public Shared Sub PopSecurityWindow(ByVal Host As String, ByRef userid As String, ByRef password As String)
        SecurityPrompt.PopSecurityWindow(Host, IntPtr.Zero, userid, password)
    End Sub

#Region "Share Folder"
    ''' <summary>
    ''' Calls WMI Win32_Share.Create with the folder's last path segment as the share name;
    ''' "C:\Data" gives "Data". A ReturnValue of 0 means created, and any other value takes the
    ''' admin-share route. On success or WMI failure, folderToShare is rewritten to a UNC path. If
    ''' an exception is thrown it is shown and the argument is left as it was.
    ''' </summary>
    Public Shared Sub ShareFolder(ByRef folderToShare As String)
        Try

            Dim NewFolderToBeShared As String = ""
            Dim SharedDriveExchangeFolder As String = ""

            Dim machineName As String = Environment.MachineName.ToString()
            Dim userName As String = GlobalFunctions.GetSharedUserName()
            Dim wmiClass As New Management.ManagementClass("Win32_Share")
            Dim wmiMethodParameters As Management.ManagementBaseObject = wmiClass.GetMethodParameters("Create")
            Dim vFolderName As String = IO.Path.GetFileName(folderToShare)
            wmiMethodParameters("Description") = "EzBackup Shared Drive"
            wmiMethodParameters("Name") = vFolderName
            wmiMethodParameters("Path") = folderToShare
            wmiMethodParameters("Type") = 0  'disk drive
            Dim wmiOutParameters As Management.ManagementBaseObject = wmiClass.InvokeMethod("Create", wmiMethodParameters, Nothing)

            If System.Convert.ToUInt32(wmiOutParameters.Properties("ReturnValue").Value) <> 0 Then
                ' Create failed (for example the name is shared already): the folder is reached
                ' through its drive's admin share instead: folder C:\Data on machine PC1 becomes
                ' \\PC1\C$\Data.
                NewFolderToBeShared = String.Format("\\{0}\{1}", machineName, folderToShare.Replace(":", "$"))
                folderToShare = NewFolderToBeShared

            Else
                ' The share was created: folder C:\Data on machine PC1 becomes \\PC1\Data.
                NewFolderToBeShared = String.Format("\\{0}\{1}", machineName, vFolderName)
                folderToShare = NewFolderToBeShared
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
#End Region


    ''' <summary>
    ''' The label's Y position is moved to sit beside the chosen option row. The text box is
    ''' read-only for a local folder, so that path only comes from the folder dialog, but it can be
    ''' typed for a network path.
    ''' </summary>
    Private Sub osMappingType_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles osMappingType.ValueChanged
        LblSelectPath.Text = "Setup Connection"
        Select Case osMappingType.Value

            Case "Shared Folder"
                CBAvalibleVolumes.Enabled = True
                TBSharedLocation.ReadOnly = True
                TBSharedLocation.Text = ""
                LblSelectPath.Location = New Point(229, 34)
                TBSharedDriveInfo.Text = GetMappingOptionText()


            Case "Shared Network"
                CBAvalibleVolumes.Enabled = True

                LblSelectPath.Location = New Point(229, 57)
                TBSharedDriveInfo.Text = GetMappingOptionText()
                TBSharedLocation.ReadOnly = False
                TBSharedLocation.Text = ""

            Case "Shared FTP Site"

                ' A gray FTP item means the license disallows it. The selection is switched back
                ' to the first option and nothing else changes here.
                If osMappingType.Items(2).Appearance.ForeColor = Color.Gray Then
                    osMappingType.CheckedIndex = 0
                    Exit Sub
                End If

                CBAvalibleVolumes.Enabled = False

                TBSharedLocation.ReadOnly = True
                LblSelectPath.Text = "http://www.netdrive.net"
                osMappingType.Value = "Shared FTP Site"

                LblSelectPath.Location = New Point(229, 75)
                TBSharedDriveInfo.Text = GetMappingOptionText()

        End Select

    End Sub


    ''' <summary>
    ''' Also restyles the info box: black regular text on every call, red bold only for FTP. In the
    ''' format strings, {0} is a new line, which splits the numbered steps onto separate lines.
    ''' </summary>
    Private Function GetMappingOptionText() As String
        Dim Info As String = ""
        TBSharedDriveInfo.ForeColor = Color.Black
        TBSharedDriveInfo.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
        Select Case osMappingType.Value

            Case "Shared Folder"
                Info = String.Format("1. Select a drive letter for the connection{0}2. Click Setup Connection to select a folder to share{0}3. Verify the selected folder in the Shared Location box{0}4. Click on Finish to create the shared folder", vbNewLine)
            Case "Shared Network"
                Info = String.Format("1. Select a drive letter for the connection{0}2. Click Setup Connection to select a network path or type a path in{0}   the shared location box{0}3. Verify the selected network path in the Shared Location box{0}4. Click on Finish to create the shared network path", vbNewLine)
            Case "Shared FTP Site"
                Info = String.Format("To create an FTP connection we recommend using the NetDrive application. The NetDrive application is a MacroData Inc product,Please read the license aggrement provided by MacroData Inc (www.netdrive.net) before using it. Once you create an FTP drive using the NetDrive, EzBackup will be able to see and use it.", vbNewLine)
                TBSharedDriveInfo.ForeColor = Color.Red
                TBSharedDriveInfo.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
        End Select
        Return Info
    End Function

    ''' <summary>
    ''' On a modal form, setting DialogResult closes it, and ConnectSharedVolume then sees Cancel
    ''' and records nothing.
    ''' </summary>
    Private Sub UBBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBBack.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub UBCancle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBCancle.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The label acts as the Setup Connection button. It works like UBBrowse_Click, except that the
    ''' FTP option opens a web page through GlobalModeul.LaunchURL instead of changing the path.
    ''' </summary>
    Private Sub LblSelectPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblSelectPath.Click

        Dim SelectedFolder As String = ""
        Select Case osMappingType.Value


            Case "Shared Folder"
                FolderBrowserDialog1.Description = "Select a folder to share:"
                FolderBrowserDialog1.ShowNewFolderButton = True
                Dim FBDType As Type
                Dim fiRootFolder As System.Reflection.FieldInfo
                FBDType = FolderBrowserDialog1.GetType()
                fiRootFolder = FBDType.GetField("rootFolder", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                fiRootFolder.SetValue(FolderBrowserDialog1, Environment.SpecialFolder.Desktop)
                If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    If FolderBrowserDialog1.SelectedPath <> "" Then
                        TBSharedLocation.Text = FolderBrowserDialog1.SelectedPath
                    End If
                End If

            Case "Shared Network"
                FolderBrowserDialog1.Description = "Select a network path to share:"
                FolderBrowserDialog1.ShowNewFolderButton = True
                TBSharedLocation.Text = GetNetworkFolders(FolderBrowserDialog1)

            Case "Shared FTP Site"
                GlobalModeul.LaunchURL("http://www.netdrive.net")

        End Select
    End Sub

End Class
