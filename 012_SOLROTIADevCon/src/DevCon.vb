' Drives the external devcon.exe command-line tool to restart, remove, rescan, disable or enable
' devices, and reduces its exit code to a plain success or failure result. The public methods get
' a device ID either from a string the caller passes or from the native GetDiskDriveDeviceID
' lookup by disk index. They pass that ID through private wrappers that add the instance prefix
' and build the command line. Every wrapper ends in RunDevCon, which starts devcon hidden,
' captures its standard output, waits for it and returns its exit code. All members are Shared and
' no state is kept between calls.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Diagnostics
Imports Microsoft.VisualBasic

Public Class DevCon
    Private Const MAX_DEVICE_ID_LEN As Integer = 256
    ''' <summary>
    ''' Fills deviceID with the ID of the disk at diskIndex as an ANSI string. GetDiskDeviceID
    ''' treats a return of 0 as success and sizes the buffer to MAX_DEVICE_ID_LEN plus one
    ''' character, leaving room for a terminator.
    ''' </summary>
    Private Declare Function GetDiskDriveDeviceID Lib "EzImage.dll" (ByVal diskIndex As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal deviceID As System.Text.StringBuilder) As Integer
    ''' <summary>
    ''' Exit codes read from devcon. RunDevCon converts the raw process exit code to this type, and
    ''' DevConSucceeded accepts both 0 and 1 as success.
    ''' </summary>
    Private Enum DevConReturnCodes
        Success = 0
        Success_RestartRequired = 1
        Failure = 2
        SyntaxError = 3
    End Enum
    Private Enum DevConCommands
        ListClass
        RemoveDevice
        RescanDevices
        RestartDevice
        disable
        enable
    End Enum
    Private Const InstanceIdPrefix As String = "@"
    Private Const LogFile As String = "DevConOutput.log"
    ''' <summary>
    ''' Maps each command to the devcon verb that goes first on the command line. Any value outside
    ''' the enum falls back to help.
    ''' </summary>
    Private Shared ReadOnly Property DevConSyntax(ByVal command As DevConCommands) As String
        Get
            Select Case command
                Case DevConCommands.ListClass : Return "listclass"
                Case DevConCommands.RemoveDevice : Return "remove"
                Case DevConCommands.RescanDevices : Return "rescan"
                Case DevConCommands.RestartDevice : Return "restart"
                Case DevConCommands.disable : Return "disable"
                Case DevConCommands.enable : Return "enable"
                Case Else : Return "help"
            End Select
        End Get
    End Property
    Private Shared ReadOnly Property DevConSucceeded(ByVal result As DevConReturnCodes) As Boolean
        Get
            If DevConReturnCodes.Success = result Or DevConReturnCodes.Success_RestartRequired = result Then Return True Else Return False
        End Get
    End Property
    Public Enum ReturnCodes
        SUCCESS
        FAILURE
    End Enum
    Public Enum WindowsVersions
        v2000
        UpgradeToXP
        Reserved2
        Reserved3
        NT
        XP
        Vista
        Server2008
    End Enum
    ''' <summary>
    ''' The ID is returned with InstanceIdPrefix in front, so devcon treats it as an instance ID.
    ''' </summary>
    Private Shared ReadOnly Property Instance(ByVal deviceInstanceID As String) As String
        Get
            Return InstanceIdPrefix & deviceInstanceID
        End Get
    End Property
    Private Shared Function RunDevCon(ByVal command As DevConCommands, Optional ByVal parameter As String = "") As DevConReturnCodes
        Dim path As String
        Dim devconApp As New Process()
        Dim devconPath As String = "C:\Windows\System32\devcon.exe"
        path = Windows.Forms.Application.StartupPath & CStr(System.IO.Path.DirectorySeparatorChar)
        devconPath = "devcon.exe"
        devconApp.StartInfo.FileName = devconPath
        devconApp.StartInfo.Arguments = DevConSyntax(command)
        devconApp.StartInfo.Arguments &= " " & parameter
        devconApp.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        devconApp.StartInfo.CreateNoWindow = True
        devconApp.StartInfo.RedirectStandardOutput = True
        ' UseShellExecute has to be False for RedirectStandardOutput to take effect.
        devconApp.StartInfo.UseShellExecute = False
        devconApp.StartInfo.WorkingDirectory = path
        Try
            devconApp.Start()
        Catch ex As Exception
            devconApp.Dispose()
            Return DevConReturnCodes.Failure
        End Try
        Try
            ' The output is read to the end before waiting, so devcon cannot stall on a full
            ' output pipe while this thread waits for it to exit.
            log("DevCon " + devconApp.StartInfo.Arguments + "> " & devconApp.StandardOutput.ReadToEnd)
            devconApp.WaitForExit(5000)
            ' The integer exit code converts to DevConReturnCodes. The Finally block disposes the
            ' process on every path, including exceptions.
            Return devconApp.ExitCode
        Finally
            devconApp.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' With no Guid, asks the native lookup for the disk's ID and returns it upper-cased, or an
    ''' empty string when the lookup returns nonzero. A non-empty Guid is returned unchanged and no
    ''' native code is called.
    ''' </summary>
    Private Shared Function GetDiskDeviceID(ByVal diskIndex As Integer, Optional ByVal Guid As String = "") As String
        Dim deviceId As StringBuilder = New StringBuilder(DevCon.MAX_DEVICE_ID_LEN + 1)
        If Guid = "" Then
            If GetDiskDriveDeviceID(diskIndex, deviceId) = 0 Then
                GetDiskDeviceID = deviceId.ToString.ToUpper
                Exit Function
            Else
                Return String.Empty
            End If
        End If
        Return Guid
    End Function
    Private Shared Function RemoveDevice(ByVal deviceID As String) As DevConReturnCodes
        Return RunDevCon(DevConCommands.RemoveDevice, deviceID)
    End Function
    Private Shared Function RemoveDeviceInstance(ByVal deviceInstanceID As String) As DevConReturnCodes
        Return RemoveDevice(Instance(deviceInstanceID))
    End Function
    Private Shared Function RestartDevice(ByVal deviceID As String) As DevConReturnCodes
        Return RunDevCon(DevConCommands.RestartDevice, deviceID)
    End Function
    Private Shared Function RestartDeviceInstance(ByVal deviceInstanceID As String) As DevConReturnCodes
        Return RestartDevice(Instance(deviceInstanceID))
    End Function
    Private Shared Function RescanDevices() As DevConReturnCodes
        Return RunDevCon(DevConCommands.RescanDevices)
    End Function
    ''' <summary>
    ''' Produces a command such as "disable hwids X": Parameter is the first argument after the verb
    ''' and HardwareID the second.
    ''' </summary>
    Private Shared Function DisableDevice(ByVal Parameter As String, ByVal HardwareID As String) As DevConReturnCodes
        Return RunDevCon(DevConCommands.disable, String.Format("{0} {1}", Parameter, HardwareID))
    End Function
    Private Shared Function EnableDevice(ByVal Parameter As String, ByVal HardwareID As String) As DevConReturnCodes
        Return RunDevCon(DevConCommands.enable, String.Format("{0} {1}", Parameter, HardwareID))
    End Function
    Private Shared Sub log(ByVal msg As String)
    End Sub
    ''' <summary>
    ''' Resolves the ID the same way GetDiskDeviceID does, then restarts it as an instance ID.
    ''' Reports SUCCESS when devcon exits with 0 or 1; an empty resolved ID skips devcon and yields
    ''' FAILURE.
    ''' </summary>
    Public Shared Function ReloadDiskDrive(ByVal diskIndex As Integer, Optional ByVal Guid As String = "") As ReturnCodes
        Dim DeviceId As String = "", result As ReturnCodes = ReturnCodes.FAILURE
        If Guid = "" Then DeviceId = GetDiskDeviceID(diskIndex, Guid) Else DeviceId = Guid
        If DeviceId <> "" Then
            If DevConSucceeded(RestartDeviceInstance(DeviceId)) Then result = ReturnCodes.SUCCESS
        End If
        Return result
    End Function
    ''' <summary>
    ''' Follows the same flow as ReloadDiskDrive but removes the device instance. The Guid goes
    ''' through GetDiskDeviceID, which returns it unchanged when it is non-empty.
    ''' </summary>
    Public Shared Function DisconnectDiskDrive(ByVal diskIndex As Integer, Optional ByVal Guid As String = "") As ReturnCodes
        Dim deviceId As String
        Dim result As ReturnCodes = ReturnCodes.FAILURE
        deviceId = GetDiskDeviceID(diskIndex, Guid)
        If deviceId <> "" Then
            If DevConSucceeded(RemoveDeviceInstance(deviceId)) Then result = ReturnCodes.SUCCESS
        End If
        Return result
    End Function
    ''' <summary>
    ''' Needs no ID: the result depends only on the exit code of a plain rescan.
    ''' </summary>
    Public Shared Function ScanDiskDrive() As ReturnCodes
        Dim result As ReturnCodes = ReturnCodes.FAILURE
        If DevConSucceeded(RescanDevices) Then result = ReturnCodes.SUCCESS
        Return result
    End Function
    ''' <summary>
    ''' Unlike ReloadDiskDrive, this passes the string without the instance prefix, so devcon
    ''' receives it exactly as given. An empty string returns FAILURE without starting devcon.
    ''' </summary>
    Public Shared Function RestartDiskDrive(ByVal DiskGuide As String) As ReturnCodes
        Dim result As ReturnCodes = ReturnCodes.FAILURE
        If DiskGuide <> "" Then If DevConSucceeded(RestartDevice(DiskGuide)) Then result = ReturnCodes.SUCCESS
        Return result
    End Function
    ''' <summary>
    ''' Targets devices by hardware ID through the hwids argument rather than by instance ID.
    ''' </summary>
    Public Shared Function DisableHardware(ByVal HardwareId As String) As ReturnCodes
        Dim result As ReturnCodes = ReturnCodes.FAILURE
        If DevConSucceeded(DisableDevice("hwids", HardwareId)) Then result = ReturnCodes.SUCCESS
        Return result
    End Function
    ''' <summary>
    ''' Mirrors DisableHardware with the enable verb and the same hwids argument.
    ''' </summary>
    Public Shared Function EnableHardware(ByVal HardwareId As String) As ReturnCodes
        Dim result As ReturnCodes = ReturnCodes.FAILURE
        If DevConSucceeded(EnableDevice("hwids", HardwareId)) Then result = ReturnCodes.SUCCESS
        Return result
    End Function
End Class
