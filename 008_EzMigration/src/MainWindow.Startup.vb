' Holds the main form's startup logic, a drag helper that moves a see-through snapshot of a
' control with the cursor, and helpers for values under HKEY_LOCAL_MACHINE. InitializeEzMigration
' runs the startup steps in a fixed order: window handle, licensing, command-line arguments,
' exception handlers, AutoPlay setup and message polling. CheckEzImageRegistryKeys registers the
' EzImage service and adds it to a class key's UpperFilters, then sets an InitialReboot flag.
' CheckForInitialReboot reads that flag and offers a restart. DragControl, DraggingTimer_Tick and
' IsDragAndDropOperation share _DragControlCopy, whose Tag carries the dragged control from the
' drag to the drop check.
Imports System.Runtime.InteropServices.Marshal
Imports System.Threading
Imports Microsoft.Win32.SafeHandles
Imports System.Runtime.InteropServices


Imports Infragistics.Win.UltraWinEditors

Imports System.Drawing.Drawing2D
Imports SOLROTIA.DataType
Imports Microsoft.Win32
Imports System.IO

Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form


#Region "REG KEYS"
#End Region
#Region "Public Chain Veriables"
#End Region
#Region "Private Startup Functions"

    ''' <summary>
    ''' Ticks only between DragControl's Start and Stop calls, so it moves the snapshot while
    ''' DoDragDrop runs its own loop. The snapshot is centered on the cursor: cursor at client
    ''' (300,200) with a 100x40 snapshot gives location (250,180). Each Integer minus Double result
    ''' is rounded back to Integer when it is assigned.
    ''' </summary>
    Private Sub DraggingTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DraggingTimer.Tick

        Dim mousePoint As Point = Me.PointToClient(System.Windows.Forms.Cursor.Position)
        mousePoint.X = mousePoint.X - _DragControlCopy.Width / 2
        mousePoint.Y = mousePoint.Y - _DragControlCopy.Height / 2
        ' When the snapshot would come within 10 pixels of the right edge of FormSize, the tick
        ' returns early and the image stays at its last position.
        If mousePoint.X > FormSize.Width - (_DragControlCopy.Size.Width + 10) Then
            Exit Sub

        End If
        ' Only the top-left Y is tested against the full height, so the snapshot can still extend
        ' past the bottom edge.
        If mousePoint.Y > FormSize.Height Then
            Exit Sub
        End If

        _DragControlCopy.Location = mousePoint
    End Sub


    ''' <summary>
    ''' A single picture box is reused for every drag. Its Tag holds the source control from
    ''' DragControl until IsDragAndDropOperation reads it and clears it.
    ''' </summary>
    Private WithEvents _DragControlCopy As Infragistics.Win.UltraWinEditors.UltraPictureBox

    ''' <summary>
    ''' Draws ctrl into a bitmap of the same size and shows it as a floating copy above the other
    ''' controls. DoDragDrop does not return until the drop or cancel happens, so the timer runs for
    ''' exactly that time. The copy is then removed from Controls, but its Tag and location are kept
    ''' for IsDragAndDropOperation.
    ''' </summary>
    Private Sub DragControl(ByRef ctrl As Control)
        Dim controlImage As New Bitmap(ctrl.Width, ctrl.Height)
        ctrl.DrawToBitmap(controlImage, New Rectangle(0, 0, ctrl.Width, ctrl.Height))

        _DragControlCopy.AllowDrop = True
        _DragControlCopy.BackColor = Color.White
        ' The old image is disposed only after the new one is assigned, so the box never shows a
        ' disposed bitmap. Each drag frees the snapshot from the previous drag.
        Dim previousImage As Object = _DragControlCopy.Image
        _DragControlCopy.Image = controlImage
        If TypeOf previousImage Is IDisposable Then
            CType(previousImage, IDisposable).Dispose()
        End If
        _DragControlCopy.Size = controlImage.Size
        ' Stores the source control, which IsDragAndDropOperation hands back through its ByRef
        ' parameter.
        _DragControlCopy.Tag = ctrl

        Dim mousePoint As Point = Me.PointToClient(System.Windows.Forms.Cursor.Position)
        mousePoint.X = mousePoint.X - _DragControlCopy.Width / 2
        mousePoint.Y = mousePoint.Y - _DragControlCopy.Height / 2
        _DragControlCopy.Location = mousePoint

        _DragControlCopy.Appearance.AlphaLevel = 127


        Me.Controls.Add(_DragControlCopy)
        _DragControlCopy.BringToFront()

        ' The timer has to start before the blocking DoDragDrop call and stop after it returns;
        ' otherwise the snapshot would not follow the cursor.
        DraggingTimer.Start()
        ctrl.DoDragDrop(ctrl, DragDropEffects.Move)
        DraggingTimer.Stop()
        Me.Controls.Remove(_DragControlCopy)
    End Sub
    ''' <summary>
    ''' Pixel tolerance that IsDragAndDropOperation uses to compare the snapshot's last position
    ''' with the current cursor.
    ''' </summary>
    Private Const DISK_GROUPBOX_SPACING As Integer = 20
    ''' <summary>
    ''' Returns True when the snapshot's last location lies within DISK_GROUPBOX_SPACING of the
    ''' centered cursor position, and passes back the source control and that location. Example:
    ''' location (250,180) against a centered cursor at (240,175) gives differences of 10 and 5,
    ''' both 20 or less, so the result is True. Negative differences always pass.
    ''' </summary>
    Private Function IsDragAndDropOperation(ByRef draggedControlReference As Control, ByRef location As Point)
        If _DragControlCopy.Tag Is Nothing Then
            Return False
        End If

        Dim mousePoint As Point = Me.PointToClient(System.Windows.Forms.Cursor.Position)
        mousePoint.X = mousePoint.X - _DragControlCopy.Width / 2
        mousePoint.Y = mousePoint.Y - _DragControlCopy.Height / 2

        Dim originalLocation As Point = _DragControlCopy.Location
        If ((originalLocation.X - mousePoint.X) <= DISK_GROUPBOX_SPACING) Then
            If ((_DragControlCopy.Location.Y - mousePoint.Y) <= DISK_GROUPBOX_SPACING) Then
                draggedControlReference = _DragControlCopy.Tag
                _DragControlCopy.Tag = Nothing
                location = _DragControlCopy.Location
                Return True
            End If
        End If

        ' Tag is cleared on both the True and False paths, so a second call returns False until
        ' DragControl runs again.
        _DragControlCopy.Tag = Nothing
        Return False
    End Function

    ''' <summary>
    ''' The snapshot sits under the cursor, so it accepts Move here to keep the drop cursor valid
    ''' while passing over it.
    ''' </summary>
    Private Sub DragControlCopy_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _DragControlCopy.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' InitializeMainWnd runs first so the form has a handle before licensing dialogs use it as
    ''' owner. The exception handlers are attached only after licensing and argument processing, so
    ''' errors in those earlier steps do not reach them.
    ''' </summary>
    Private Sub InitializeEzMigration()

        InitializeMainWnd()

        InitializeLicensing()
        ActivateWindow(Me.Handle)
        ProcessCommandLineArgs()
        SetupUnhandledExceptionHandlers()


        SystemPath = Environment.SystemDirectory
        ' An AutoPlay setup failure is only logged, so startup continues and the message queue
        ' still starts.
        Try
            QueryCancelAutoPlay.Program.Initilization()
        Catch ex As Exception
            WriteToLog("QueryCancelAutoPlay.Program.Initilization(111111111111111111) ->" & ex.Message)
        End Try

        EzMigration.WebServices.MessageQueue.StartCheckingForMessages()
    End Sub
    Private Sub InitializeMainWnd()
        ' Reading Handle forces the window handle to be created.
        Dim forceHandleEnsure As IntPtr = Me.Handle
    End Sub
    ''' <summary>
    ''' On WOW64, file-system redirection is turned off so that SystemPath's drivers folder is the
    ''' real 64-bit one. The Finally block restores redirection even if a copy throws. Every copy
    ''' overwrites an existing file, and Bcdedit.exe is copied only on 64-bit systems.
    ''' </summary>
    Private Sub ModifyDriversPath()
        Dim oldvalue As Long
        If (IsWow64) Then
            Wow64DisableWow64FsRedirection(oldvalue)
            Try
                File.Copy(AppPath & "System32\x64\EzImage64.sys", SystemPath & "\drivers\EzImage64.sys", True)
                File.Copy(AppPath & "System32\x64\DevCon.exe", AppPath & "DevCon.exe", True)
                File.Copy(SystemPath & "\Bcdedit.exe", AppPath & "Bcdedit.exe", True)
            Finally
                Wow64RevertWow64FsRedirection(oldvalue)
            End Try
        Else
            File.Copy(AppPath & "System32\x86\EzImage.sys", SystemPath & "\drivers\EzImage.sys", True)
            File.Copy(AppPath & "System32\x86\DevCon.exe", AppPath & "DevCon.exe", True)
        End If
    End Sub
    ''' <summary>
    ''' CheckEzImageRegistryKeys runs first and may set InitialReboot itself, so the run that
    ''' installs the filter prompts for a restart at once. Returns "Valid" when the flag is missing
    ''' or empty and "InValid" otherwise. The flag is deleted only when the user answers Yes, so
    ''' answering No brings the prompt back on the next start. EZMIGRATION_KEY must already exist.
    ''' </summary>
    Public Function CheckForInitialReboot() As String
        Dim EzMigrationRegKey As RegistryKey
        EzMigrationRegKey = Registry.LocalMachine
        CheckEzImageRegistryKeys()
        EzMigrationRegKey = EzMigrationRegKey.OpenSubKey(EZMIGRATION_KEY, True)
        If ((EzMigrationRegKey.GetValue("InitialReboot", String.Empty) = String.Empty)) Then
            EzMigrationRegKey.Close()
            Return "Valid"
        ElseIf Not (EzMigrationRegKey.GetValue("InitialReboot", String.Empty) = String.Empty) Then
            Dim InitialReboot As New RestartDialog
            Dim runonceRegKey As RegistryKey
            Dim currrentuserRegKey As RegistryKey
            currrentuserRegKey = Registry.LocalMachine
            runonceRegKey = Registry.LocalMachine

            ' The splash screen is hidden before the modal restart dialog so it does not cover the
            ' dialog.
            SplashScreen.Hide()

            Dim result As DialogResult = RestartDialog.ShowRestartDialog(Me)
            InitialReboot.Dispose()

            If result = DialogResult.Yes Then
                EzMigrationRegKey.DeleteValue("InitialReboot")
                EzMigrationRegKey.Close()
                Utilities.DiskManager.RebootSystem()
                Return "InValid"
            Else
                EzMigrationRegKey.Close()
                Return "InValid"
            End If
        End If
        Return "Valid"
    End Function
    ''' <summary>
    ''' Returns "yes" when bootrecordcorrection holds any non-empty value, which
    ''' SetBcdBootCorrection writes, and "no" when the value is missing. It also runs
    ''' CheckEzImageRegistryKeys as a side effect.
    ''' </summary>
    Public Function CheckForBcdbootCorrection() As String
        Dim EzMigrationRegKey As RegistryKey
        EzMigrationRegKey = Registry.LocalMachine
        CheckEzImageRegistryKeys()
        EzMigrationRegKey = EzMigrationRegKey.OpenSubKey(EZMIGRATION_KEY, True)
        Dim bootRecordCorrection As Object = EzMigrationRegKey.GetValue("bootrecordcorrection", String.Empty)
        EzMigrationRegKey.Close()
        If ((bootRecordCorrection = String.Empty)) Then
            Return "no"
        Else
            Return "yes"
        End If
    End Function
    ''' <summary>
    ''' Does nothing if the class key is missing. Setup runs when the EzImage service key is missing
    ''' or when "EzImage" is not in UpperFilters. Setup writes the service values, places EzImage in
    ''' the filter list and sets InitialReboot to "1".
    ''' </summary>
    Private Sub CheckEzImageRegistryKeys()
        'Ensure the EzImage registry keys are present.
        Dim SystemRegKey As RegistryKey
        Dim CurrentControlSetRegKey As RegistryKey
        Dim EzMigrationRegKey As RegistryKey

        SystemRegKey = Registry.LocalMachine
        CurrentControlSetRegKey = Registry.LocalMachine
        EzMigrationRegKey = Registry.LocalMachine
        Dim needsFilterSetup As Boolean = True
        Dim FilterLocation As Integer = 1
        EzMigrationRegKey = EzMigrationRegKey.OpenSubKey(EZMIGRATION_KEY, True)

        If (SystemRegKey.OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4D36E967-E325-11CE-BFC1-08002BE10318}") Is Nothing) Then
            If EzMigrationRegKey IsNot Nothing Then EzMigrationRegKey.Close()
            Return
        End If
        CurrentControlSetRegKey = SystemRegKey.OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4D36E967-E325-11CE-BFC1-08002BE10318}", True)
        Dim CurUpperFilters As String()
        ' A missing UpperFilters value is treated as an empty array, so the loop simply does not
        ' run.
        CurUpperFilters = CurrentControlSetRegKey.GetValue("UpperFilters", New String() {})
        For i As Integer = 1 To CurUpperFilters.Length

            If CurUpperFilters(i - (1)) = "EzImage" Then
                needsFilterSetup = False
                Exit For
            End If
        Next
        CurrentControlSetRegKey.Close()
        If (SystemRegKey.OpenSubKey("SYSTEM\CurrentControlSet\Services\EzImage") Is Nothing) Or needsFilterSetup Then
            CurrentControlSetRegKey = SystemRegKey.OpenSubKey("SYSTEM\CurrentControlSet\Services", True)
            ' CreateSubKey opens the key if it already exists, so this does not fail when only the
            ' filter entry was missing.
            CurrentControlSetRegKey.CreateSubKey("EzImage")
            CurrentControlSetRegKey.Close()
            CurrentControlSetRegKey = SystemRegKey.OpenSubKey("SYSTEM\CurrentControlSet\Services\EzImage", True)
            CurrentControlSetRegKey.SetValue("ImagePath", If(IsWow64, "System32\Drivers\EzImage64.sys", "System32\Drivers\EzImage.sys"))
            CurrentControlSetRegKey.SetValue("DisplayName", "Contoso EzImage")
            CurrentControlSetRegKey.SetValue("ErrorControl", 1, RegistryValueKind.DWord)
            CurrentControlSetRegKey.SetValue("Start", 0, RegistryValueKind.DWord)
            CurrentControlSetRegKey.SetValue("Type", 1, RegistryValueKind.DWord)
            CurrentControlSetRegKey.Close()

            CurrentControlSetRegKey = SystemRegKey.OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4D36E967-E325-11CE-BFC1-08002BE10318}", True)
            Dim UpperFilters As String()
            UpperFilters = CurrentControlSetRegKey.GetValue("UpperFilters", New String() {})

            ' If EzImage is already listed, the list is left as it is, but InitialReboot is still
            ' set because the service key was just written.
            For i As Integer = 1 To UpperFilters.Length
                If UpperFilters(i - (1)) = "EzImage" Then
                    GoTo EndProcess
                End If
            Next
            For i As Integer = 1 To UpperFilters.Length
                If UpperFilters(i - (1)) = "PartMgr" Then
                    GoTo NextStep
                End If
            Next
            ' With no PartMgr entry, EzImage goes first in a new array one element longer, because
            ' the VB upper bound equals the old Length. Example: {"a","b"} becomes
            ' {"EzImage","a","b"}, and an empty list becomes {"EzImage"}.
            Dim NewUpperFilters(0 To UpperFilters.Length) As String

            FilterLocation = 1

            NewUpperFilters(FilterLocation - 1) = "EzImage"
            FilterLocation = FilterLocation + 1
            For CopyFilters As Integer = 1 To UpperFilters.Length
                NewUpperFilters(FilterLocation - 1) = UpperFilters(CopyFilters - 1)
                FilterLocation = FilterLocation + 1
            Next
            CurrentControlSetRegKey.SetValue("UpperFilters", NewUpperFilters, RegistryValueKind.MultiString)
            GoTo EndProcess
NextStep:
            ' EzImage is inserted directly before PartMgr: {"x","PartMgr"} becomes
            ' {"x","EzImage","PartMgr"}. The array has room for a single insertion.
            Dim NewUpperFiltersSecond(0 To UpperFilters.Length) As String
            FilterLocation = 1
            For CopyFilters As Integer = 1 To UpperFilters.Length
                If UpperFilters(CopyFilters - (1)) = "PartMgr" Then
                    NewUpperFiltersSecond(FilterLocation - 1) = "EzImage"
                    FilterLocation = FilterLocation + 1
                End If
                NewUpperFiltersSecond(FilterLocation - 1) = UpperFilters(CopyFilters - 1)
                FilterLocation = FilterLocation + 1
            Next

            CurrentControlSetRegKey.SetValue("UpperFilters", NewUpperFiltersSecond, RegistryValueKind.MultiString)

EndProcess:
            CurrentControlSetRegKey.Close()

            ' CheckForInitialReboot reads this flag on the next check and prompts for a restart.
            EzMigrationRegKey.SetValue("InitialReboot", "1")
            EzMigrationRegKey.Close()
        Else
            If EzMigrationRegKey IsNot Nothing Then EzMigrationRegKey.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes the flag that CheckForBcdbootCorrection reports, then calls
    ''' SetEzMigrationToRunOnceAfterIntialReboot to arrange for the program to start again.
    ''' </summary>
    Private Sub SetBcdBootCorrection()
        Dim SystemRegKey As RegistryKey
        Dim CurrentControlSetRegKey As RegistryKey
        Dim EzMigrationRegKey As RegistryKey

        SystemRegKey = Registry.LocalMachine
        CurrentControlSetRegKey = Registry.LocalMachine
        EzMigrationRegKey = Registry.LocalMachine
        Dim needsFilterSetup As Boolean = True
        Dim FilterLocation As Integer = 1
        EzMigrationRegKey = EzMigrationRegKey.OpenSubKey(EZMIGRATION_KEY, True)
        EzMigrationRegKey.SetValue("bootrecordcorrection", "yes")
        EzMigrationRegKey.Close()
        SetEzMigrationToRunOnceAfterIntialReboot()

    End Sub
    ''' <summary>
    ''' Creates the registration subkey, then records the user name, machine name, time and the
    ''' registered name and email in it. The time value Now is stored as its string form.
    ''' </summary>
    Private Sub MarkAsRegistered()
        Dim USERegistryKey As RegistryKey
        Dim ManagedMachineRegistryKey As RegistryKey
        USERegistryKey = Registry.LocalMachine
        ManagedMachineRegistryKey = Registry.LocalMachine
        USERegistryKey = USERegistryKey.OpenSubKey(EZMIGRATION_KEY, True)
        USERegistryKey.CreateSubKey(EZREGISTRATION_VALUE)
        ManagedMachineRegistryKey = ManagedMachineRegistryKey.OpenSubKey("Software\SOLROTIA\EzMigration\EzRegistration", True)
        ManagedMachineRegistryKey.SetValue("User", Environment.UserName)
        ManagedMachineRegistryKey.SetValue("Machine Name", Environment.MachineName)
        ManagedMachineRegistryKey.SetValue("Registration Time", Now)
        ManagedMachineRegistryKey.SetValue("Name", ResisteredUserName)
        ManagedMachineRegistryKey.SetValue("Email", RegisteredUserEmail)
        ManagedMachineRegistryKey.Close()
        USERegistryKey.Close()
    End Sub
    ''' <summary>
    ''' Checks only whether the registration subkey exists and does not look at the values
    ''' MarkAsRegistered writes.
    ''' </summary>
    Private Function IsRegistered() As Boolean
        Dim USERegistryKey As RegistryKey
        USERegistryKey = Registry.LocalMachine
        USERegistryKey = USERegistryKey.OpenSubKey(EZMIGRATION_KEY)
        If USERegistryKey.OpenSubKey(EZREGISTRATION_VALUE) IsNot Nothing Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' If the product is not activated, hides the splash screen and stores the result of the modal
    ''' activation dialog in LicenseSystem.
    ''' </summary>
    Private Sub InitializeLicensing()
        LicenseSystem = Licensing.LincenseInfo.IndentifyLicenseSchem(Enums.ProductsType.EzMigration, Nothing)

        TechSupportForm.CheckFullRegistration()

        If (LicenseSystem.IsActivated = False) Then
            SplashScreen.Hide()
            LicenseSystem.StatusofActivation = ActivationDialog.ShowActivationDialog(Me, LicenseSystem)
            If (LicenseSystem.StatusofActivation = Licensing.Licensing.ActivationStatus.ActivationFailure) Then
                For Each drive As DiskDrive In drivesList
                    If drive.IsSystemDisk = True Then
                    End If
                Next
                Return
            End If
        End If
    End Sub

    Private Sub ProcessCommandLineArgs()
        ' The first element is the executable path. Only numeric arguments are passed to
        ' ProcessArgument, in their command-line order.
        Dim argumentList() As String = Environment.GetCommandLineArgs()
        If (argumentList.Length > 0) Then
            For Each argument As String In argumentList
                If (IsNumeric(argument)) Then
                    ProcessArgument(Integer.Parse(argument))
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Returns Nothing when INSTALLDIR is missing.
    ''' </summary>
    Public Function GetEzMigrationInstalledPath() As String
        Dim EzMigratioRegistryKey As RegistryKey
        EzMigratioRegistryKey = Registry.LocalMachine
        EzMigratioRegistryKey = EzMigratioRegistryKey.OpenSubKey(EZMIGRATION_KEY, True)
        Return CType(EzMigratioRegistryKey.GetValue("INSTALLDIR"), String)
    End Function
#Region "Get and Set Preference Value"
    ''' <summary>
    ''' Writes only when the Preferences key already exists; if it does not, the call does nothing
    ''' and the key is not created.
    ''' </summary>
    Public Sub SetPerferncenValue(ByVal Preference As String, ByVal Value As String)

        Dim EzMigrationRegKey, EzMigraionPerfernceRegKey As RegistryKey

        EzMigrationRegKey = Registry.LocalMachine
        EzMigraionPerfernceRegKey = Registry.LocalMachine

        'Check to see if EzMigration's preferences key is present
        Dim preferencesCheckKey As RegistryKey = EzMigrationRegKey.OpenSubKey("Software\SOLROTIA\EzMigration\Preferences", False)
        If Not (preferencesCheckKey Is Nothing) Then
            preferencesCheckKey.Close()

            EzMigraionPerfernceRegKey = EzMigrationRegKey.OpenSubKey("Software\SOLROTIA\EzMigration\Preferences", True)
            EzMigraionPerfernceRegKey.SetValue(Preference, Value)

            EzMigraionPerfernceRegKey.Close()

        End If
    End Sub
    ''' <summary>
    ''' Returns "" when the Preferences key is missing and Nothing when the named value is missing.
    ''' If an exception occurs, it shows two message boxes and returns "".
    ''' </summary>
    Public Function GetPerferncenValue(ByVal Preference As String, ByVal Name As String) As String

        Dim EzMigrationRegKey, EzMigraionPerfernceRegKey As RegistryKey

        EzMigrationRegKey = Registry.LocalMachine
        Dim strValue As String = ""
        EzMigraionPerfernceRegKey = Registry.LocalMachine
        Try
            'Check to see if EzMigration's preferences key is present
            Dim preferencesCheckKey As RegistryKey = EzMigrationRegKey.OpenSubKey("Software\SOLROTIA\EzMigration\Preferences", False)
            If Not (preferencesCheckKey Is Nothing) Then
                preferencesCheckKey.Close()

                EzMigraionPerfernceRegKey = EzMigrationRegKey.OpenSubKey("Software\SOLROTIA\EzMigration\Preferences", True)
                strValue = CType(EzMigraionPerfernceRegKey.GetValue(Name), String)

                EzMigraionPerfernceRegKey.Close()

            End If
            Return strValue
        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox(String.Format("{0} \Preferences Name: {1}", EZMIGRATION_KEY, Name))

            Return ""


        End Try

    End Function
#End Region

    ''' <summary>
    ''' Only DisplayPrompt is handled; it calls PromptAtStartup(False) and then shows the
    ''' home-screen prompt. Any other number is ignored.
    ''' </summary>
    Private Sub ProcessArgument(ByVal argument As Integer)
        Select Case argument
            'Prompt on startup
            Case CommandLineArguments.DisplayPrompt
                PromptAtStartup(False)
                PanelHomeScreen_DisplayPrompt(True)
        End Select
    End Sub
    Private Sub SetupUnhandledExceptionHandlers()
        ' One handler covers exceptions from any thread in the domain, and the other covers
        ' exceptions raised on the Windows Forms UI thread.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf UnhandledExceptionHandler
        AddHandler System.Windows.Forms.Application.ThreadException, AddressOf UnhandledGuiExceptionHandler
    End Sub

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit dispose, and the Finally block makes sure
        ' the base class always disposes.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
