' Manages copy-target accounts, which are FTP sites and local-device locations, kept as one
' binary-serialized list in a file under appPath. AccountLoaders reads the list into CCAccounts,
' creating a one-entry file first if none exists. It then rebuilds the tree with a single root
' category and reselects the requested node. Selecting a node fills the site panel or the
' local-device panel from the account whose SiteID sits in the node's Tag, and flags the active
' schedule row when that schedule uses a different account. CCAccounts is the state shared by
' loading, tree building, selection and saving, so ReadAccountsData has to run before LoadAccount,
' which only walks the in-memory list.
Imports System.Runtime.InteropServices
Imports System.IO
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinGrid
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.DataTypes
Imports SOLROTIA.DataType.Enums
Imports SOLROTIA.DataType.ConfigurationSetting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Scheduling_Manager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The file name is appended with no separator, so the file lands inside the application folder
    ''' only if appPath already ends with one.
    ''' </summary>
    Public FTPAccountsPath As String = appPath & "FTPAcounts.dat"
    ''' <summary>
    ''' The in-memory account list. ReadAccountsData replaces it wholesale, StartFTPAccountsFile
    ''' clears and reseeds it, and SaveAccounts writes it out in full.
    ''' </summary>
    Private CCAccounts As New List(Of CCAccount)
    Private Sites As New UltraTreeNode
    Private LocalDevices As New UltraTreeNode
    ''' <summary>
    ''' The root node AccountLoaders adds for the chosen category; its children are searched to
    ''' restore the selection.
    ''' </summary>
    Private MasterNode As New UltraTreeNode
    Dim BackupTypes As New ValueList
    Dim BackupLocations As New ValueList
    Dim OnEvent As New ValueList
    Dim Days As New ValueList
    Dim FrequencyValues As New ValueList
    Dim ExactCopyFreqValues As New ValueList
    Dim Hourly As New ValueList
    Private DefualtSchedule As Schedule = Nothing
    Public g_SchedulingMnager As Integer = 0
    Public Fsys As New Scripting.FileSystemObject
    Public AlllowCarbonCopy As Boolean = False
    Public Const NewTaskListName As String = "Type new task list name"
    Private Const SchedulesFile As String = "EzBackupSchedules1.txt"
    Public Const EZBACKUP_KEY As String = "Software\SOLROTIA\EzBackup 5.0\"

    Public CurrentConfiguration As CurrentConfigurationInfo = Nothing

    ''' <summary>
    ''' An ANSI SendMessageA import. A second SendMessage overload below takes a COPYDATASTRUCT and
    ''' is told apart from this one by its parameter types.
    ''' </summary>
    <DllImport("user32", EntryPoint:="SendMessageA", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> Private Shared Function SendMessage(<InAttribute()> ByVal hwnd As Long, <InAttribute()> ByVal wMsg As Long, <InAttribute()> ByVal wParam As Integer, <InAttribute()> ByVal lParam As Byte) As Long
    End Function
    <DllImport("user32", EntryPoint:="SendNotifyMessageA", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> Private Shared Function SendNotifyMessage(<InAttribute()> ByVal hwnd As Long, <InAttribute()> ByVal wMsg As Long, <InAttribute()> ByVal wParam As Integer, <InAttribute()> ByVal lParam As Byte) As Boolean
    End Function
    <DllImport("user32", EntryPoint:="RegisterWindowMessageA", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> Private Shared Function RegisterWindowMessage(<InAttribute(), MarshalAsAttribute(UnmanagedType.VBByRefStr)> ByRef lpString As String) As Integer
    End Function

    ''' <summary>
    ''' Message id that pairs with the COPYDATASTRUCT overload of SendMessage, which carries a block
    ''' of data to another window.
    ''' </summary>
    Const WM_COPYDATA As Integer = &H4A
    Const WM_USER As Integer = &H400

    Private _SelectedRestoreFile As String
    Private _OutlookMailFileTypeImageIndex As Integer = 11
    Private m_SetUpCopyListMode As SetUpCopyListMode = -1
    Private TaskFileList As New ArrayList
    Private _FileTypesImageIndexStart As Integer = 7

    <DllImport("user32.dll", SetLastError:=True)> _
    Private Shared Function FindWindow(ByVal lpClassName As Integer, ByVal lpWindowName As String) As IntPtr
    End Function

    ''' <summary>
    ''' lParam is passed by reference so the structure's address reaches the receiving window for
    ''' the duration of the call.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function SendMessage(ByVal hWnd As System.Runtime.InteropServices.HandleRef, ByVal Msg As UInteger, ByVal wParam As IntPtr, ByRef lParam As COPYDATASTRUCT) As IntPtr
    End Function

    ''' <summary>
    ''' Only the designer controls are built here; account data stays empty until AccountLoaders is
    ''' called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Reloads accounts from disk and rebuilds the tree. Only the category that contains
    ''' NodeToBeSelect is added, and that node is then made active and selected.
    ''' </summary>
    Public Sub AccountLoaders(Optional ByVal NodeToBeSelect As UltraTreeNode = Nothing)
        '' to load the  Accounts data Base
        CBServerType.SelectedIndex = 0

        ' On first run there is no file, so a single default FTP account is seeded and saved
        ' before the read below.
        If Not System.IO.File.Exists(FTPAccountsPath) Then
            StartFTPAccountsFile()
        End If
        ' The tree is cleared before reading so that every call rebuilds it from scratch instead
        ' of appending duplicate roots.
        UTreeSites.Nodes.Clear()
        ReadAccountsData(FTPAccountsPath, CCAccounts)

        Dim NewCCAccount As CCAccount
        ' Each AlternatePath account is passed to GlobalFunctions.IsTargetVolumeNeedToBeConnected;
        ' the result is not used here.
        For Each NewCCAccount In CCAccounts
            If NewCCAccount.AccoutType = Enums.BackupLocations.AlternatePath Then
                GlobalFunctions.IsTargetVolumeNeedToBeConnected(NewCCAccount)
            End If
        Next

        ' With no node requested the tree stays empty after the clear above, although CCAccounts
        ' has been reloaded.
        If NodeToBeSelect Is Nothing Then
            Return
        End If

        ' The category is picked by a case-insensitive substring of the path. For example,
        ' "Sites\New Site1" builds the Sites root with FTPNetwork accounts. Sites is tested first,
        ' so a path containing both words picks Sites.
        If NodeToBeSelect.FullPath.ToLower.Contains(("Sites").ToLower) Then
            MasterNode = UTreeSites.Nodes.Add("Sites")
            LoadAccount(MasterNode, Enums.BackupLocations.FTPNetwork)
        ElseIf NodeToBeSelect.FullPath.ToLower.Contains(("local devices").ToLower) Then
            MasterNode = UTreeSites.Nodes.Add("Local Devices")
            LoadAccount(MasterNode, Enums.BackupLocations.AlternatePath)
        End If

        Dim SiteNOde As UltraTreeNode
        ' The match is on full path text. Two accounts with the same SiteName give identical
        ' paths, and the first one wins.
        For Each SiteNOde In MasterNode.Nodes
            If SiteNOde.FullPath = NodeToBeSelect.FullPath Then

                UTreeSites.ActiveNode = SiteNOde
                UTreeSites.ActiveNode.Selected = True
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Adds one child under MasterNode for each account whose AccoutType equals Type. The text is
    ''' the SiteName, or "Error - " plus the SiteID when the name is Nothing or adding it fails.
    ''' </summary>
    Private Sub LoadAccount(ByRef MasterNode As UltraTreeNode, ByVal Type As Enums.BackupLocations)
        '' To load the site mode
        Try
            For Each CCAccount As CCAccount In CCAccounts
                Select Case CCAccount.AccoutType
                    Case Type
                        Dim SiteNOde As New UltraTreeNode
                        Try
                            If CCAccount.SiteName Is Nothing Then
                                SiteNOde = MasterNode.Nodes.Add("Error - " & CCAccount.SiteID)

                            Else
                                SiteNOde = MasterNode.Nodes.Add(CCAccount.SiteName)

                            End If
                        Catch ex As Exception
                            SiteNOde = MasterNode.Nodes.Add("Error - " & CCAccount.SiteID)
                        End Try
                        ' The Tag carries SiteID because display names need not be unique;
                        ' UTreeSites_AfterSelect finds the account by this Tag.
                        SiteNOde.Tag = CCAccount.SiteID

                End Select
            Next
        Catch ex As Exception
            ' Any failure stops the loop with a message. Nodes already added remain, and the root
            ' is still expanded below.
            MsgBox("ReLoadBackupLocations (2)  " & ex.Message)
        End Try
        MasterNode.Expanded = True

    End Sub

    ''' <summary>
    ''' Deserializes the whole file and, through ByRef, replaces the caller's list object. On any
    ''' exception the list is left exactly as passed in, with no message.
    ''' </summary>
    Private Sub ReadAccountsData(ByVal Path As String, ByRef Accounts As List(Of CCAccount))
        '' to load  Account data base
        Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Try

            ' Using closes the stream even when Deserialize throws.
            Using Rstream As New FileStream(Path, FileMode.Open, FileAccess.ReadWrite)

            Accounts = CType(formatter.Deserialize(Rstream), List(Of CCAccount))
            End Using
        Catch ex As Exception


        End Try
    End Sub
    ''' <summary>
    ''' Seeds the file with one placeholder site. Clearing first means the saved file holds only
    ''' this entry.
    ''' </summary>
    Private Sub StartFTPAccountsFile()
        Dim Accountinfo As New CCAccount
        Accountinfo.SiteName = "New Site1"
        ' The current tick count gives the new account an id that differs from one created at any
        ' other moment.
        Accountinfo.SiteID = Now.Ticks.ToString
        ' 21 is the standard FTP control port.
        Accountinfo.Port = 21
        Accountinfo.SiteIP = ""
        Accountinfo.ServerType = ServerTypes.Automatic
        Accountinfo.anonyoums = False
        Accountinfo.Encryption = False
        Accountinfo.UserName = ""
        Accountinfo.Password = ""
        Accountinfo.Notes = "Enter your Notes Here"
        CCAccounts.Clear()
        CCAccounts.Add(Accountinfo)
        ' Saved immediately so the ReadAccountsData call that follows in AccountLoaders finds a
        ' file.
        SaveAccounts()
    End Sub

    ''' <summary>
    ''' FileMode.Create truncates the file, so the whole list is rewritten on every save. Errors are
    ''' reported to the user in a message box.
    ''' </summary>
    Private Sub SaveAccounts()
        Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

        Dim MyStream As FileStream
        Dim Keylist As New Collection
        Try
            ' Serializing CCAccounts, a List(Of CCAccount), requires CCAccount and everything it
            ' holds to be serializable.
            MyStream = New FileStream(FTPAccountsPath, FileMode.Create, FileAccess.ReadWrite)
            formatter.Serialize(MyStream, CCAccounts)
            MyStream.Close()
        Catch ex As Exception
            MsgBox("SaveAccounts  " & ex.Message)

        End Try
    End Sub


    ''' <summary>
    ''' Fills the editor for the newly selected node in one of three ways: a root category gives a
    ''' blank form for a new location, an account node gives that account's fields, and an unmatched
    ''' node gives a blank form of its category.
    ''' </summary>
    Private Sub UTreeSites_AfterSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles UTreeSites.AfterSelect


        PanelAnonyoums.Enabled = False


        CBConnect.Checked = False

        CBConnect.Enabled = False

        Dim SelectedNode As UltraTreeNode
        Try
            BtnEdit.Text = "Edit"
            ' Only the first of the new selections is used.
            SelectedNode = e.NewSelections(0)
            Dim NodeAddressParts() As String = SelectedNode.FullPath.Split("\")
            ' A one-segment path is a root category node. The fields are cleared and the button
            ' becomes "New Location" instead of "Edit".
            If NodeAddressParts.Length = 1 Then
                Select Case NodeAddressParts(0)
                    Case "Sites"
                        TBSiteName.Text = ""
                        TBSiteIP.Text = ""
                        TBPort.Text = ""
                        CBServerType.SelectedIndex = 0
                        TBPassword.Text = ""
                        TBAccount.Text = ""
                        CBanonyoums.CheckState = CheckState.Unchecked
                        UTreeSites.Tag = ""
                        PanelSites.BringToFront()

                    Case "Local Devices"
                        cmbCCopyVolumes.Items.Clear()
                        TBSharedVolumePath.Text = ""
                        TBUniqeName.Text = ""
                        PanelLocalDevices.BringToFront()
                End Select
                BtnEdit.Text = "New Location"
                Return
            End If

            ' DoEvents lets pending UI messages run before the active node is highlighted;
            ' UTreeSites_BeforeSelect turns the previous node back to white.
            System.Windows.Forms.Application.DoEvents()
            UTreeSites.ActiveNode.Override.NodeAppearance.BackColor = Color.SkyBlue


            Dim NodeAddress As String = SelectedNode.FullPath.ToLower
            For Each CCAccount As CCAccount In CCAccounts
                ' Accounts with no SiteName are skipped here, even though LoadAccount shows them
                ' as "Error - " nodes. Selecting such a node falls through to the blank form
                ' below.
                If CCAccount.SiteName Is Nothing Then Continue For
                Try

                    ' The account is found by the SiteID that LoadAccount stored in the node's Tag.
                    If CCAccount.SiteID = CStr(SelectedNode.Tag) Then
                        Select Case CCAccount.AccoutType

                            Case Enums.BackupLocations.FTPNetwork
                                ' The account type must agree with the branch the node sits under;
                                ' otherwise the search moves on to the next account.
                                If Not UTreeSites.ActiveNode.FullPath.Contains("Sites") Then Continue For
                                TBSiteName.Text = CCAccount.SiteName
                                TBSiteIP.Text = CCAccount.SiteIP
                                TBPort.Text = CCAccount.Port
                                ' ServerType is used directly as the combo index, so the enum
                                ' order must match the combo items.
                                CBServerType.SelectedIndex = CCAccount.ServerType
                                TBPassword.Text = CCAccount.Password
                                TBAccount.Text = CCAccount.UserName
                                CBanonyoums.CheckState = CheckState.Unchecked
                                If CCAccount.anonyoums Then
                                    CBanonyoums.CheckState = CheckState.Checked
                                End If
                                ' UTreeSites.Tag holds the SiteID of the account shown in the
                                ' editor, or "" when the form is blank.
                                UTreeSites.Tag = CCAccount.SiteID
                                PanelAnonyoums.Enabled = True
                                CBConnect.Enabled = True
                                PanelSites.BringToFront()
                                ' Runs before AdjusteGuestVolumes, so the active schedule row is
                                ' flagged as soon as the shown account differs from its own.
                                IsCCopyAccountChanged(CCAccount.SiteID)
                                AdjusteGuestVolumes(ugrScheduls.ActiveRow, Enums.BackupLocations.FTPNetwork)
                                Return

                            Case Enums.BackupLocations.AlternatePath
                                If Not UTreeSites.ActiveNode.FullPath.Contains("Local Devices") Then Continue For

                                Dim Volume As IO.DriveInfo
                                cmbCCopyVolumes.Items.Clear()

                                TBUniqeName.Text = ""
                                TBSharedVolumePath.Text = ""
                                UTreeSites.Tag = CCAccount.SiteID

                                TBPassword.Text = CCAccount.Password
                                TBAccount.Text = CCAccount.UserName
                                CBanonyoums.CheckState = CheckState.Unchecked
                                If CCAccount.anonyoums Then
                                    CBanonyoums.CheckState = CheckState.Checked
                                End If
                                PanelLocalDevices.BringToFront()


                                ' The enumerated drive is not what gets added: each pass adds the
                                ' account's stored Volume, and Exit For ends the loop after the
                                ' first pass that succeeds. The combo therefore holds one locked
                                ' entry, and with no drives the fields stay blank.
                                For Each Volume In System.IO.DriveInfo.GetDrives()
                                    Try
                                        cmbCCopyVolumes.Items.Add(CCAccount.Volume)
                                        cmbCCopyVolumes.SelectedIndex = 0
                                        TBSharedVolumePath.Text = CCAccount.SharedVolumePath
                                        TBUniqeName.Text = CCAccount.SiteName
                                        cmbCCopyVolumes.Enabled = False
                                        IsCCopyAccountChanged(CCAccount.SiteID)
                                        Exit For
                                    Catch ex As Exception
                                    End Try
                                Next
                                AdjusteGuestVolumes(ugrScheduls.ActiveRow, Enums.BackupLocations.AlternatePath)
                                Return
                        End Select
                    End If
                Catch ex As Exception
                End Try

            Next


            ' No account matched, so the form is blanked for the node's category. The port
            ' defaults to 21 and the Tag is cleared.
            If NodeAddress.Contains("sites") Then
                TBSiteName.Text = ""
                TBSiteIP.Text = ""
                TBPort.Text = "21"
                CBServerType.SelectedIndex = 0
                TBPassword.Text = ""
                TBAccount.Text = ""
                CBanonyoums.CheckState = CheckState.Unchecked
                UTreeSites.Tag = ""
                PanelSites.BringToFront()

            ElseIf NodeAddress.Contains("local devices") Then
                cmbCCopyVolumes.Items.Clear()
                TBSharedVolumePath.Text = ""
                PanelLocalDevices.BringToFront()
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Compares the active schedule's account with the shown SiteID. If they differ, the "Job #"
    ''' cell gets the save3 image and a True Tag, marking the row as changed; nothing here clears
    ''' that mark.
    ''' </summary>
    Private Sub IsCCopyAccountChanged(ByVal SiteID As String)
        Dim CurrentRow As UltraGridRow = ugrScheduls.ActiveRow
        If CurrentRow Is Nothing Then Return
        ' The row Tag is the key that GetScheduleByID uses to find the schedule behind the grid
        ' row.
        Dim ASchedule As Schedule = GetScheduleByID(CurrentRow.Tag)
        If ASchedule.FTPAccount.SiteID <> SiteID Then
            ugrScheduls.Rows.Item(CurrentRow.Index).Cells("Job #").Appearance.Image = My.Resources.save3
            ugrScheduls.Rows.Item(CurrentRow.Index).Cells("Job #").Tag = True
        End If
    End Sub

    ''' <summary>
    ''' Resets the background of the currently selected node to white, undoing the SkyBlue set in
    ''' UTreeSites_AfterSelect. When nothing is selected, Item(0) throws and the exception is
    ''' ignored.
    ''' </summary>
    Private Sub UTreeSites_BeforeSelect(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinTree.BeforeSelectEventArgs) Handles UTreeSites.BeforeSelect
        Try
            UTreeSites.SelectedNodes.Item(0).Override.NodeAppearance.BackColor = Color.White

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Releases the designer's component container before the base form disposes itself; Finally
    ''' makes the base call run even if that throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Designer-created controls. WithEvents lets the Handles clauses above bind their events.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ugrScheduls As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents PanelSchedule As System.Windows.Forms.Panel
    Friend WithEvents TbScheduleDescription As System.Windows.Forms.TextBox
    Friend WithEvents UDScheduls As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents tvJobListFiles As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents TaskFilesList As System.Windows.Forms.ComboBox
    Friend WithEvents TBJobListName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuJobList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GBCCLocation As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TBNotes As System.Windows.Forms.TextBox
    Friend WithEvents PanelCCFTP1 As System.Windows.Forms.Panel
    Friend WithEvents CBEncryption As System.Windows.Forms.CheckBox
    Friend WithEvents CBPasswordProtection As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TBPassowrd As System.Windows.Forms.TextBox
    Friend WithEvents TBAccountUserName As System.Windows.Forms.TextBox
    Friend WithEvents EventLog1 As System.Diagnostics.EventLog
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewScheduleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateNewScheduleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteAllSchedulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UGBNotes As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents PrintSchedules As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Documents As System.Windows.Forms.PictureBox
    Friend WithEvents Music As System.Windows.Forms.PictureBox
    Friend WithEvents Images As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Videos As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTipManager As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents FTPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TBAcountFTP As System.Windows.Forms.TextBox
    Friend WithEvents PanelCCFTP As System.Windows.Forms.Panel
    ''' <summary>
    ''' The tree of account categories and sites that AccountLoaders fills and whose selection
    ''' drives the editor panels.
    ''' </summary>
    Friend WithEvents UTreeSites As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TBPort As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TBSiteIP As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBSiteName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TBAccount As System.Windows.Forms.TextBox
    Friend WithEvents CBanonyoums As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CBServerType As System.Windows.Forms.ComboBox
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TBPassword As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its text switches between "Edit" and "New Location" according to whether an account node or
    ''' a root category is selected.
    ''' </summary>
    Friend WithEvents BtnEdit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PanelAnonyoums As System.Windows.Forms.Panel
    Friend WithEvents PanelSites As System.Windows.Forms.Panel
    Friend WithEvents PanelLocalDevices As System.Windows.Forms.Panel
    Friend WithEvents CBConnect As System.Windows.Forms.CheckBox
    Friend WithEvents cmbCCopyVolumes As System.Windows.Forms.ComboBox
    Friend WithEvents lblDestDrive As System.Windows.Forms.Label
    Friend WithEvents TBSharedVolumePath As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents TBUniqeName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PanelSelectFilesGroup As System.Windows.Forms.Panel
    Friend WithEvents UBSelectedFiles As Infragistics.Win.Misc.UltraGroupBox

End Class
