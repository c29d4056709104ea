Imports Infragistics.Win.UltraWinTree
Imports SOLROTIA.DataType
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary


''' <summary>
''' Shows a saved EzConfiguration as two side-by-side trees: field names in UTConfiguration and
''' their values in UTConfigurationValues. On load the form lists every EzConfiguration.dat found at
''' a non-CD, non-removable drive root and auto-opens the last one, unless ViewSpecific has already
''' filled the tree. Picking a file from the list, or browsing for one, runs SelectedIndexChanged,
''' which deserializes the file into LoadedConfiguration and calls LoadConfigurationTreeView to
''' rebuild both trees. The Set*TreeValue helpers read from LoadedConfiguration, so it must be
''' assigned before any tree build. Group nodes in both trees share keys, which lets the expand and
''' collapse handlers mirror the name tree onto the value tree.
''' </summary>
Public Class Configuration
    ''' <summary>
    ''' The configuration that every Set*TreeValue helper reads from; it is replaced by each file
    ''' load or ViewSpecific call and stays Nothing until one of them runs.
    ''' </summary>
    Public LoadedConfiguration As SOLROTIA.DataType.ConfigurationSetting.EzConfiguration = Nothing

    Public Counter As Integer = 0

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


    End Sub
    ''' <summary>
    ''' Fills the file list on form load. Drive.Name is a root such as "C:\", so each candidate path
    ''' looks like "C:\EzConfiguration.dat".
    ''' </summary>
    Private Sub Configuration_Load(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
                                   Handles MyBase.Load

        CBConfigurationFilesList.Items.Clear()
        For Each Drive As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()

            ' CD-ROM and removable drives are skipped, so configurations on those drives can only
            ' be opened with the Browse button.
            If Drive.DriveType <> IO.DriveType.CDRom AndAlso Drive.DriveType <> IO.DriveType.Removable Then

                If IO.File.Exists(Drive.Name & "EzConfiguration.dat") Then
                    CBConfigurationFilesList.Items.Add(Drive.Name & "EzConfiguration.dat")

                End If
            End If
        Next
        ' Selecting the last found file raises SelectedIndexChanged, which loads and displays it.
        ' The guard skips this when ViewSpecific already built the tree, so that view is not
        ' overwritten. If no file was found, the index becomes -1 and the empty text loads
        ' nothing.
        If UTConfiguration.Nodes.Count = 0 Then CBConfigurationFilesList.SelectedIndex = CBConfigurationFilesList.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Shows a configuration object the caller already has, instead of one read from disk, then
    ''' blocks in ShowDialog until the form closes. Any error while building the tree is ignored,
    ''' and the dialog still opens.
    ''' </summary>
    Public Sub ViewSpecific(ByVal Configuration As SOLROTIA.DataType.ConfigurationSetting.EzConfiguration)
        Try

            ' This must be assigned before the tree build, because the value helpers read
            ' LoadedConfiguration rather than their Configuration argument.
            LoadedConfiguration = Configuration
            Me.LoadConfigurationTreeView(Configuration, Me.UTConfiguration)

        Catch ex As Exception


        End Try
        ' The tree is built before the dialog opens, so the Load handler finds nodes already
        ' present and does not auto-select a file. The root node's key is the combo box text at
        ' build time.
        Me.ShowDialog()

    End Sub

    ''' <summary>
    ''' Lets the user pick a .dat file anywhere on disk. It is appended to the list and selected,
    ''' and that selection triggers the load. Picking the same file twice adds a duplicate entry.
    ''' </summary>
    Private Sub ButtonBrowse_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
                                   Handles ButtonBrowse.Click

        ' Clearing the name keeps the previous selection from being pre-filled in the dialog.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "DAT files (*.dat)|*.dat"


        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            CBConfigurationFilesList.Items.Add(OpenFileDialog1.FileName)
            CBConfigurationFilesList.SelectedIndex = CBConfigurationFilesList.Items.Count - 1
        End If

    End Sub

    ''' <summary>
    ''' Loads whatever path is in the combo box text and rebuilds both trees from it. Read or
    ''' deserialize failures are reported to the user in a message box, and the previous
    ''' LoadedConfiguration and trees are left in place.
    ''' </summary>
    Private Sub CBConfigurationFilesList_SelectedIndexChanged(ByVal sender As System.Object, _
                                                              ByVal e As System.EventArgs) _
                                                              Handles CBConfigurationFilesList.SelectedIndexChanged
        Dim Configuration As String
        Dim ConfigurationSerializer As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        ' The binder is built around the EzConfiguration type, and the formatter consults it when
        ' resolving the types stored in the file.
        ConfigurationSerializer.Binder = New SOLROTIA.DataType.DataFileBinder(GetType(SOLROTIA.DataType.ConfigurationSetting.EzConfiguration))

        Configuration = CBConfigurationFilesList.Text

        ' An empty text, as when the list is cleared or the index is -1, does nothing.
        If Configuration <> "" Then
            Dim InputFileStream As FileStream = Nothing

            Try
                InputFileStream = New FileStream(Configuration, FileMode.Open, FileAccess.Read)
                ' Deserialize returns Object, and it is assigned straight to the typed field. If
                ' the file holds some other type, the conversion throws and its message is shown.
                LoadedConfiguration = ConfigurationSerializer.Deserialize(InputFileStream)
                InputFileStream.Close()
                ' The stream is closed before the tree is built, so the file is not held open
                ' during UI work.
                Me.LoadConfigurationTreeView(LoadedConfiguration, Me.UTConfiguration)

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                ' This covers the failure path where the close above was skipped. Closing a
                ' FileStream that is already closed has no effect.
                If InputFileStream IsNot Nothing Then InputFileStream.Close()
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds both trees from scratch, walking EzConfiguration_Enum in declaration order. For
    ''' each member it adds a name node under RootNode and a matching value node under the "Values"
    ''' root. Grouped members get a group node with the same key in both trees, plus one child per
    ''' sub-enum member. Only the name tree is passed in; the value tree is always
    ''' Me.UTConfigurationValues. An exception thrown by a helper without its own Try escapes to the
    ''' caller's handler, leaving the trees partly built.
    ''' </summary>
    Public Sub LoadConfigurationTreeView(ByVal Configuration As SOLROTIA.DataType.ConfigurationSetting.EzConfiguration, _
                                         ByRef tree As UltraTree)

        Dim Drives As New UltraTreeNode
        Dim Element As String
        Dim Configs As SOLROTIA.DataType.ConfigurationSetting.EzConfiguration_Enum
        Dim RootNode As New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim Drives_Name As New UltraTreeNode
        Dim DriveElement As SOLROTIA.DataType.DiskDrive.DiskDrive_Enum
        Dim IncrementalBackupVolume As UltraTreeNode
        Dim IV As SOLROTIA.DataType.ConfigurationSetting.IncrementalVolume_Enum
        Dim ExactCopyRoot As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim ExactCopyInfo As SOLROTIA.DataType.ConfigurationSetting.ExactCopyInfo_Enum
        Dim LicenseRoot As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim LicenseInfo As SOLROTIA.DataType.ConfigurationSetting.LicenseInfo_Enum
        Dim ValueRoot As New UltraTreeNode
        Dim Drives_Value As New UltraTreeNode
        Dim Drives_BackupValue As New UltraTreeNode
        Dim LicenseValueRoot As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim ExactCopyValueRoot As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim IncrementalBackupVolumeValueRoot As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim PreviosSourceDriveRoot As New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim PreviosSourceDriveValueRoot As New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim PreviosBackupDriveValueRoot As New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim PreviosBackupDriveRoot As New Infragistics.Win.UltraWinTree.UltraTreeNode


        tree.ViewStyle = ViewStyle.Standard
        tree.Override.NodeStyle = NodeStyle.Default
        tree.Override.ShowExpansionIndicator = ShowExpansionIndicator.Default
        ' Clearing first means repeated loads do not stack old nodes under new ones.
        tree.Nodes.Clear()
        ' The root is keyed by the file path, for example "C:\EzConfiguration.dat". The expand and
        ' collapse handlers detect it by the ":\" in that key and map it to the "Values" root.
        RootNode = tree.Nodes.Add(CBConfigurationFilesList.Text)
        RootNode.Override.NodeStyle = NodeStyle.OptionButton
        RootNode.Override.NodeAppearance.ForeColor = Color.Blue
        RootNode.Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

        Me.UTConfigurationValues.ViewStyle = ViewStyle.Standard
        Me.UTConfigurationValues.Override.NodeStyle = NodeStyle.Default
        Me.UTConfigurationValues.Nodes.Clear()
        ' NodeStyle is set to Default above and then to OptionButton here, so OptionButton is what
        ' applies.
        Me.UTConfigurationValues.Override.NodeStyle = NodeStyle.OptionButton
        Me.UTConfigurationValues.Override.NodeAppearance.ForeColor = Color.Blue
        Me.UTConfigurationValues.Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        ' Keyed "Values", the key both expand and collapse handlers look up to find the value
        ' root.
        ValueRoot = Me.UTConfigurationValues.Nodes.Add("Values")

        ' Element is the enum member's name, so each Case below must match an enum name exactly. A
        ' member matching no Case falls into Case Else.
        For Each Configs In [Enum].GetValues(GetType(SOLROTIA.DataType.ConfigurationSetting.EzConfiguration_Enum))

            Element = Configs.ToString
            Select Case Element

                Case "License"

                    ' Both group nodes get the key "License Info", so expanding the name group
                    ' expands the matching value group.
                    LicenseRoot = RootNode.Nodes.Add("License Info")
                    LicenseValueRoot = ValueRoot.Nodes.Add("License Info")
                    For Each LicenseInfo In [Enum].GetValues(GetType(SOLROTIA.DataType.ConfigurationSetting.LicenseInfo_Enum))
                        ' The helper call inside String.Format runs first and adds the value node,
                        ' then the name node is added. The helper always returns "", so the text
                        ' is just the sub-member name. For example, "IsValid" gets the key
                        ' "LicenseIsValid" in both trees.
                        LicenseRoot.Nodes.Add(Element & LicenseInfo.ToString, String.Format("{0}{1}", _
                                                                               LicenseInfo.ToString, _
                                                                               SetLicenseTreeValue(Element, _
                                                                                                  LicenseInfo.ToString, _
                                                                                                  LicenseValueRoot)))
                    Next

                Case "SourceDrive"

                    'added for the children drives
                    Drives_Name = RootNode.Nodes.Add("Source Drive")
                    Drives_Value = ValueRoot.Nodes.Add("Source Drive")


                    For Each DriveElement In [Enum].GetValues(GetType(SOLROTIA.DataType.DiskDrive.DiskDrive_Enum))
                        ' Unlike the other drive groups, the visible text here includes the
                        ' prefix. For example, DiskIndex shows as "SourceDriveDiskIndex", while
                        ' under Backup Drive it shows as "DiskIndex".
                        Drives_Name.Nodes.Add(Element & DriveElement.ToString, String.Format("{0}{1}", _
                                                                                         Element & DriveElement.ToString, _
                                                                                         SetDriveTreeValue(Element, _
                                                                                                           DriveElement.ToString, _
                                                                                                           Drives_Value)))
                    Next


                Case "BackupDrive"
                    Drives = RootNode.Nodes.Add("Backup Drive")
                    'added for the children drives
                    Drives_BackupValue = ValueRoot.Nodes.Add("Backup Drive")
                    For Each DriveElement In [Enum].GetValues(GetType(SOLROTIA.DataType.DiskDrive.DiskDrive_Enum))
                        ' SetDriveTreeValue receives Element ("BackupDrive") as its SelectedDrive
                        ' argument and uses it to pick the drive through
                        ' LoadedConfiguration.Drive.
                        Drives.Nodes.Add(Element & DriveElement.ToString, String.Format("{0}{1}", _
                                                                                        DriveElement.ToString, _
                                                                                        SetDriveTreeValue(Element, _
                                                                                                          DriveElement.ToString, _
                                                                                                          Drives_BackupValue)))
                    Next

                Case "PreviosSourceDrive"

                    ' A configuration with no previous source drive gets no group in either tree,
                    ' so both trees stay aligned.
                    If Not Configuration.PreviosSourceDrive Is Nothing Then

                        PreviosSourceDriveRoot = RootNode.Nodes.Add("Previos Source Drive")
                        PreviosSourceDriveValueRoot = ValueRoot.Nodes.Add("Previos Source Drive")
                        For Each DriveElement In [Enum].GetValues(GetType(SOLROTIA.DataType.DiskDrive.DiskDrive_Enum))
                            PreviosSourceDriveRoot.Nodes.Add(Element & DriveElement.ToString, String.Format("{0}{1}", _
                                                                                             Element & DriveElement.ToString, _
                                                                                             SetDriveTreeValue(Element, _
                                                                                                               DriveElement.ToString, _
                                                                                                               PreviosSourceDriveValueRoot)))
                        Next
                    End If

                Case "PreviosBackupDrive"
                    If Not Configuration.PreviosBackupDrive Is Nothing Then
                        PreviosBackupDriveRoot = RootNode.Nodes.Add("Previos Backup Drive")
                        PreviosBackupDriveValueRoot = ValueRoot.Nodes.Add("Previos Backup Drive")
                        For Each DriveElement In [Enum].GetValues(GetType(SOLROTIA.DataType.DiskDrive.DiskDrive_Enum))
                            PreviosBackupDriveRoot.Nodes.Add(Element & DriveElement.ToString, String.Format("{0}{1}", _
                                                                                             Element & DriveElement.ToString, _
                                                                                             SetDriveTreeValue(Element, _
                                                                                                               DriveElement.ToString, _
                                                                                                               PreviosBackupDriveValueRoot)))
                        Next
                    End If

                Case "ExactCopy"
                    ' The whole Exact Copy group is shown only when a source drive is set on
                    ' ExactCopy.
                    If Not Configuration.ExactCopy.SourceDrive Is Nothing Then
                        ExactCopyRoot = RootNode.Nodes.Add("Exact Copy")
                        ExactCopyValueRoot = ValueRoot.Nodes.Add("Exact Copy")
                        For Each ExactCopyInfo In [Enum].GetValues(GetType(SOLROTIA.DataType.ConfigurationSetting.ExactCopyInfo_Enum))
                            ExactCopyRoot.Nodes.Add(Element & ExactCopyInfo.ToString, String.Format("{0}{1}", _
                                                                                                     ExactCopyInfo.ToString, _
                                                                                                     SetExactCopyTreeValue(Element, _
                                                                                                                           ExactCopyInfo.ToString, _
                                                                                                                           ExactCopyValueRoot)))
                        Next

                    End If

                Case "SourceDriveSymbolicName"

                    ' The key gets an underscore suffix in both trees, for example
                    ' "SourceDriveSymbolicName_", so it differs from the
                    ' "SourceDrive"+"SymbolicName" key used in the drive group.
                    Me.SetTreeValue(Element, ValueRoot)
                    RootNode.Nodes.Add(String.Format("{0}", Element & "_"))

                Case "BackupDriveSymbolicName"

                    Me.SetTreeValue(Element, ValueRoot)
                    RootNode.Nodes.Add(String.Format("{0}", Element & "_"))

                Case "IncrementalVolume"

                    ' The group node is keyed "Incremental Volume" in both trees. Each child's key
                    ' joins the element name and the sub-member name, as in
                    ' "IncrementalVolumeDriveLetter".
                    IncrementalBackupVolume = RootNode.Nodes.Add("Incremental Volume")
                    IncrementalBackupVolumeValueRoot = ValueRoot.Nodes.Add("Incremental Volume")

                    For Each IV In [Enum].GetValues(GetType(SOLROTIA.DataType.ConfigurationSetting.IncrementalVolume_Enum))
                        IncrementalBackupVolume.Nodes.Add(Element & IV.ToString, String.Format("{0}{1}", _
                                                                                               IV.ToString, _
                                                                                               SetIncrementalTreeValue(Element, _
                                                                                                                       IV.ToString, _
                                                                                                                       IncrementalBackupVolumeValueRoot)))
                    Next

                Case Else

                    ' The value row is attempted first; SetTreeValue catches its own errors with a
                    ' message box. This Try then silently drops a name row whose Add fails, so
                    ' that one field is missing instead of the whole build stopping.
                    Try

                        Me.SetTreeValue(Element, ValueRoot)
                        RootNode.Nodes.Add(String.Format("{0}", Element))

                    Catch ex As Exception
                    End Try


            End Select
        Next Configs
        ' Only the root is expanded, so group nodes start collapsed in both trees.
        RootNode.Expanded = True
    End Sub


    ''' <summary>
    ''' Adds one top-level value row for a scalar field, keyed by the element name. Members shown as
    ''' groups (License, the drives, IncrementalVolume, ExactCopy) have no branch here, or only an
    ''' empty one, so no value row is added for them. The return value is always "" and is not used
    ''' by the callers. Any exception, such as reading from a Nothing LoadedConfiguration, is shown
    ''' in a message box and no row is added.
    ''' </summary>
    Private Function SetTreeValue(ByVal Element As String, _
                                  ByRef tree As UltraTreeNode)
        Try

            ' An enum member handled by Case Else in LoadConfigurationTreeView but matching no
            ' branch here gets a name row with no value row, which shifts the two trees out of
            ' step.
            Select Case Element

                Case "IsValidConfiguration"
                    tree.Nodes.Add(Element, LoadedConfiguration.IsValidConfiguration.ToString)

                Case "Version"
                    tree.Nodes.Add(Element, LoadedConfiguration.Version)

                Case "User"
                    tree.Nodes.Add(Element, LoadedConfiguration.User)

                Case "User_Computer_ID"
                    tree.Nodes.Add(Element, LoadedConfiguration.User_Computer_ID)

                Case "ProductType"
                    tree.Nodes.Add(Element, LoadedConfiguration.ProductType.ToString)


                Case "License"

                Case "Initialization_Date"
                    ' ToLongDateString formats the date by the current culture's long date pattern
                    ' and drops the time part.
                    tree.Nodes.Add(Element, LoadedConfiguration.Initialization_Date.ToLongDateString)

                Case "BackupMode"
                    tree.Nodes.Add(Element, LoadedConfiguration.BackupMode.ToString)

                Case "ImageType"
                    tree.Nodes.Add(Element, LoadedConfiguration.ImageType.ToString)

                Case "ContainsValidImage"
                    tree.Nodes.Add(Element, LoadedConfiguration.ContainsValidImage.ToString)

                Case "LastImage_BackupDate"
                    tree.Nodes.Add(Element, LoadedConfiguration.LastImage_BackupDate.ToLongDateString)

                Case "LastBackupUpdateDate"
                    tree.Nodes.Add(Element, LoadedConfiguration.LastBackupUpdateDate.ToLongDateString)

                Case "LastImage_BytesTransferred_MB"
                    tree.Nodes.Add(Element, LoadedConfiguration.LastImage_BytesTransferred_MB)

                Case "LastImage_TimeTaken_Mins"
                    tree.Nodes.Add(Element, LoadedConfiguration.LastImage_TimeTaken_Mins)

                Case "LastImage_RestoreDate_IsValid"
                    tree.Nodes.Add(Element, LoadedConfiguration.LastImage_RestoreDate_IsValid.ToString)

                Case "LastImage_RestoreDate"
                    tree.Nodes.Add(Element, LoadedConfiguration.LastImage_RestoreDate.ToLongDateString)

                Case "SourceDrive "

                Case "BackupDrive "

                Case "PreviosSourceDrive "

                Case "PreviosBackupDrive "

                Case "SourceDriveIsConsistent"
                    tree.Nodes.Add(Element, LoadedConfiguration.SourceDriveIsConsistent.ToString)

                Case "BackupDriveIsConsistent"
                    tree.Nodes.Add(Element, LoadedConfiguration.BackupDriveIsConsistent)

                Case "SourceDriveSymbolicName"
                    ' The underscore key matches the name node that LoadConfigurationTreeView adds
                    ' for this element.
                    tree.Nodes.Add(Element & "_", LoadedConfiguration.SourceDriveSymbolicName)

                Case "BackupDriveSymbolicName"
                    tree.Nodes.Add(Element & "_", LoadedConfiguration.BackupDriveSymbolicName)

                Case "IncrementalVolume"

                Case "ConfigurationFilePath"
                    tree.Nodes.Add(Element, LoadedConfiguration.ConfigurationFilePath)

                Case "SharedVolume"
                    tree.Nodes.Add(Element, LoadedConfiguration.SharedVolume)

                Case "SharedVolumeSerialNumber"
                    tree.Nodes.Add(Element, LoadedConfiguration.SharedVolumeSerialNumber)

                Case "WindoswsVersion"
                    tree.Nodes.Add(Element, LoadedConfiguration.WindoswsVersion.ToString)

                Case "ExactCopy "

            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return ""

    End Function

    ''' <summary>
    ''' Adds one License value row under the given group node, keyed by prefix plus field name, for
    ''' example "LicenseIsValid". Names not matched here add nothing, and the function always
    ''' returns "".
    ''' </summary>
    Private Function SetLicenseTreeValue(ByVal SelectedDrive As String, _
                                         ByVal Element As String, _
                                         ByRef tree As UltraTreeNode)
        Select Case Element

            Case "IsValid"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.License.IsValid.ToString)

            Case "LicenseType"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.License.LicenseType.ToString)
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Mirrors SetLicenseTreeValue for the IncrementalVolume fields. It has no Try, so an exception
    ''' here reaches LoadConfigurationTreeView's caller.
    ''' </summary>
    Private Function SetIncrementalTreeValue(ByVal SelectedDrive As String, _
                                            ByVal Element As String, _
                                            ByRef tree As UltraTreeNode)

        Select Case Element

            Case "IsValid"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.IncrementalVolume.IsValid.ToString)

            Case "DriveLetter"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.IncrementalVolume.DriveLetter)

            Case "SerialNumber"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.IncrementalVolume.SerialNumber)

            Case "SymbolicName"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.IncrementalVolume.SymbolicName)

            Case "DeviceName"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.IncrementalVolume.DeviceName)

            Case "SharedPath"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.IncrementalVolume.SharedPath)

            Case "ImagePath"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.IncrementalVolume.ImagePath)

        End Select

        Return ""
    End Function

    ''' <summary>
    ''' Adds one ExactCopy value row. Drive entries show only the drive's ModelNumber.
    ''' </summary>
    Private Function SetExactCopyTreeValue(ByVal SelectedDrive As String, _
                                               ByVal Element As String, _
                                               ByRef tree As UltraTreeNode)

        ' Any exception is swallowed, so a failing field simply has no value row and the tree
        ' build goes on.
        Try
            Select Case Element

                Case "SourceDrive"
                    tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.ExactCopy.SourceDrive.ModelNumber)


                Case "BackupDrive"
                    tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.ExactCopy.BackupDrive.ModelNumber)

                Case "Frequency"
                    tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.ExactCopy.Frequency)

                Case "DayOfDayWeek"
                    tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.ExactCopy.DayOfDayWeek)

                Case "ImageType"
                    tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.ExactCopy.ImageType.ToString)

            End Select

        Catch ex As Exception

        End Try
        Return ""
    End Function


    ''' <summary>
    ''' Adds one drive value row, choosing the drive with LoadedConfiguration.Drive(SelectedDrive),
    ''' where SelectedDrive is an element name such as "SourceDrive" or "PreviosBackupDrive". The
    ''' row key is that name plus the field, for example "BackupDriveSerialNumber". It has no Try,
    ''' so a failure stops the tree build and reaches the caller's handler.
    ''' </summary>
    Private Function SetDriveTreeValue(ByVal SelectedDrive As String, _
                                    ByVal Element As String, _
                                    ByRef tree As UltraTreeNode)

        Select Case Element

            Case "DiskIndex"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).DiskIndex)

            Case "EzImageIndex"
                ' The enum name and the property read differ here (EzImageIndex reads Index), as
                ' they also do for FirstDriveLetter, NoTargetAvalible, TotalPartitions, DD4Device
                ' and Rotation.
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).Index)

            Case "ModelNumber"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).ModelNumber)

            Case "VendorModelNumber"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).VendorModelNumber)

            Case "SerialNumber"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).SerialNumber)

            Case "InterfaceType"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).InterfaceType)

            Case "Capacity"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).Capacity)

            Case "IsBootable"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).IsBootable.ToString)

            Case "IsSystemDisk"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).IsSystemDisk.ToString)

            Case "Volume"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).Volume)
            Case "FirstDriveLetter"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).DriveLetter)

            Case "DriveLetters"
                ' For this field, and for VolumeSerialNumber, VolumeName, Partitions, Sig,
                ' DeviceLayout, DD4DeviceInformation and RotartionDrives, the row shows the field
                ' name itself rather than a value from the drive.
                tree.Nodes.Add(SelectedDrive & Element, Element)

            Case "VolumeSerialNumber"
                tree.Nodes.Add(SelectedDrive & Element, Element)

            Case "VolumeName"
                tree.Nodes.Add(SelectedDrive & Element, Element)

            Case "Partitions"
                tree.Nodes.Add(SelectedDrive & Element, Element)

            Case "IsFixedDisk"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).IsFixedDisk.ToString)

            Case "MediaIsLoaded"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).MediaIsLoaded.ToString)

            Case "IncrementalVolume_SerialNumber"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).IncrementalVolume_SerialNumber)

            Case "Removed"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).Removed.ToString)

            Case "Sig"
                tree.Nodes.Add(SelectedDrive & Element, Element)

            Case "Virtual"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).Virtual.ToString)

            Case "Type"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).Type.ToString)

            Case "ProductID"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).ProductID)

            Case "VendorID"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).VendorID)

            Case "DiskID"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).DiskID)

            Case "EzTouchId"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).EzTouchId.ToString)

            Case "EzTouchPressed"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).EzTouchPressed.ToString)

            Case "NoTargetAvalible"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).NoTarget.ToString)

            Case "RemovalPolicy"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).RemovalPolicy.ToString)

            Case "OriginalPolicy"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).OriginalPolicy.ToString)

            Case "BusType"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).BusType)

            Case "AdjustedVendorId"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).AdjustedVendorId)

            Case "DeviceLayout"
                tree.Nodes.Add(SelectedDrive & Element, Element)

            Case "Guid"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).Guid)

            Case "SymbolicName"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).SymbolicName)

            Case "PortId"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).PortId)

            Case "TotalPartitions"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).TotalValidPartitions)

            Case "DiskSignature"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).DiskSignature)

            Case "DD4Device"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).IsDD4Device.ToString)

            Case "Rotation"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).IsRotationValid.ToString)

            Case "DD4DeviceInformation"
                tree.Nodes.Add(SelectedDrive & Element, Element)

            Case "RotartionDrives"
                tree.Nodes.Add(SelectedDrive & Element, Element)

            Case "DeviceInstanceId"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).DeviceInstanceId)

            Case "Vid"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).Vid)

            Case "Pid"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).Pid)

            Case "TotalValidPartitions"
                tree.Nodes.Add(SelectedDrive & Element, LoadedConfiguration.Drive(SelectedDrive).TotalValidPartitions)

        End Select
        ' The empty string keeps the String.Format text in the callers equal to the bare label.
        Return ""

    End Function

    Private Sub UTConfiguration_PopulateFileTreeNode(ByVal path As String, _
                                                     ByRef node As UltraTreeNode)

    End Sub
    ''' <summary>
    ''' Keeps the value tree in step with the name tree when a node collapses. The root maps to
    ''' "Values", and a group node maps to the value-tree group with the same key. Any error, such
    ''' as a missing "Values" node, is ignored.
    ''' </summary>
    Private Sub UTConfiguration_AfterCollapse(ByVal sender As Object, _
                                              ByVal e As Infragistics.Win.UltraWinTree.NodeEventArgs) Handles UTConfiguration.AfterCollapse
        Dim SelectedNode As String = ""

        Try
            SelectedNode = e.TreeNode.Key()
            ' Only the root's key is a file path, so the ":\" test picks out the root from the
            ' group nodes.
            If SelectedNode.Contains(":\") Then
                SelectedNode = "Values"
                UTConfigurationValues.Nodes.Item(SelectedNode).Expanded = False
                Return
            End If

            Dim utnNode As Infragistics.Win.UltraWinTree.UltraTreeNode
            ' Only the children of "Values" are searched, since group nodes are the only
            ' collapsible nodes below the root. Leaf keys find no match and change nothing.
            For Each utnNode In UTConfigurationValues.Nodes
                If utnNode.Key = "Values" Then
                    For Each utnNode2 As Infragistics.Win.UltraWinTree.UltraTreeNode In utnNode.Nodes
                        If utnNode2.Key = SelectedNode Then
                            utnNode2.Expanded = False
                            Return
                        End If
                    Next

                End If
            Next

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The expand counterpart of AfterCollapse, with the same key mapping. It also scrolls the
    ''' matching value group into view so the values sit beside their names.
    ''' </summary>
    Private Sub UTConfiguration_AfterExpand(ByVal sender As Object, _
                                            ByVal e As Infragistics.Win.UltraWinTree.NodeEventArgs) Handles UTConfiguration.AfterExpand
        Dim SelectedNode As String = ""


        Try
            SelectedNode = e.TreeNode.Key()
            If SelectedNode.Contains(":\") Then
                SelectedNode = "Values"
                UTConfigurationValues.Nodes.Item(SelectedNode).Expanded = True
                Return
            End If

            Dim utnNode As Infragistics.Win.UltraWinTree.UltraTreeNode
            For Each utnNode In UTConfigurationValues.Nodes
                If utnNode.Key = "Values" Then
                    For Each utnNode2 As Infragistics.Win.UltraWinTree.UltraTreeNode In utnNode.Nodes
                        If utnNode2.Key = SelectedNode Then
                            utnNode2.Expanded = True
                            ' BringIntoView scrolls the value tree so the newly expanded group is
                            ' visible.
                            utnNode2.BringIntoView()
                            Return
                        End If
                    Next

                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

End Class
