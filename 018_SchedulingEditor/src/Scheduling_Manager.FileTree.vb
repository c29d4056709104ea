' Builds and refills the file-selection tree that a schedule row keeps in its "Backup Type" cell
' tag. The tree has a "Selected Files" root with branches for file types, My Documents, source
' volumes and guest volumes. CreateFileSystemTreeView lays out that skeleton, filling folders one
' level deep and giving each non-empty subfolder a placeholder child. LoadJobListToTreeView then
' reads a job-list text file and checks, or creates and checks, the node for each saved entry.
' Node keys carry the meaning: folders and files are keyed by full path, file and application
' types by "*--" plus the type name, and guest entries sit between "*--GuestVolumes Start:" and
' "*--GuestVolumes End:" lines. The "Frequency" cell tag remembers which job list is loaded, so
' picking the same list again does not rebuild the tree.
Imports SOLROTIA.DataType
Imports System.IO
Imports Infragistics.Win.UltraWinTree
Imports System.Resources
Imports EzUtilities
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Shared

Partial Public Class Scheduling_Manager
    Inherits System.Windows.Forms.Form

#Region "Scheduling Editor Global Variables"
#End Region


#Region "File List Nodes Handling"
    ''' <summary>
    ''' Expects a tree already laid out by CreateFileSystemTreeView, because every branch below is
    ''' fetched by key. If the job-list file does not exist, both lists stay empty and only the
    ''' collapse and expand steps at the end run.
    ''' </summary>
    Public Sub LoadJobListToTreeView(ByVal FilePath As String, ByRef tree As Infragistics.Win.UltraWinTree.UltraTree)
        Dim RootNode As New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim SelectedFileTypesList As New ArrayList
        Dim GuestFilesList As New ArrayList
        Dim SelectedFileTypes As Infragistics.Win.UltraWinTree.UltraTreeNode = tree.Nodes("Selected Files").Nodes("Specific File Types")
        Dim SelectedFilesGuestVolumes As Infragistics.Win.UltraWinTree.UltraTreeNode = tree.Nodes("Selected Files").Nodes("Selected Files Guest Volumes")
        Dim MyDocumentsNode As Infragistics.Win.UltraWinTree.UltraTreeNode = tree.Nodes("Selected Files").Nodes("My Documents Folder")
        ' The My Documents branch holds one child keyed by the folder's full path, added by
        ' LoadMyDocumentsNode; saved subfolders of My Documents are hung beneath that child.
        Dim MyDocumentsLeafNode As Infragistics.Win.UltraWinTree.UltraTreeNode = tree.Nodes("Selected Files").Nodes("My Documents Folder").Nodes(System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments))
        Dim Path As String
        Dim SourceVolumesNodes As Infragistics.Win.UltraWinTree.UltraTreeNode = tree.Nodes("Selected Files").Nodes("Source Device")
        Dim GusetVolumesNodes As Infragistics.Win.UltraWinTree.UltraTreeNode = tree.Nodes("Selected Files").Nodes("Selected Files Guest Volumes")
        ' GetJobListFilesWithoutGuest and GetGuestFiles each open and read the whole file, so it
        ' is read twice.
        If File.Exists(FilePath) Then
            GetJobListFilesWithoutGuest(SelectedFileTypesList, FilePath)
            GetGuestFiles(GuestFilesList, FilePath)

        End If
        ' Type entries keep their "*--" prefix, so the line is exactly the key of the matching
        ' type node; a line with no matching node is ignored by the empty catch.
        For Each Item As String In SelectedFileTypesList
            If Item.Contains("*--") Then
                Try


                    SelectedFileTypes.Nodes(Item).CheckedState = CheckState.Checked
                Catch ex As Exception
                End Try
            End If

        Next
        Dim NodePath As String
        ' The remaining lines are paths. A path inside My Documents is rebuilt under the My
        ' Documents branch, and every other path goes to the source-volume branch through
        ' AddNewItem.
        For Each FilePathItem In SelectedFileTypesList
            If FilePathItem.Contains("*--") Then
                Continue For
            End If
            NodePath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            If FilePathItem.Contains(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)) Then
                ' Equality means the whole documents folder was saved, which checks the branch
                ' node itself rather than building a chain.
                If FilePathItem.Equals(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)) Then
                    MyDocumentsNode.CheckedState = CheckState.Checked
                Else
                    Dim MyDocumentsPath As String
                    MyDocumentsPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                    ' With My Documents at D:\Docs, the entry D:\Docs\Work\a.txt leaves Path as
                    ' "Work\a.txt". The loop below then creates or reuses the keys D:\Docs\Work
                    ' and D:\Docs\Work\a.txt.
                    Path = FilePathItem.Replace(MyDocumentsPath + "\", String.Empty)

                    RootNode = MyDocumentsLeafNode

                    For Each I As String In Path.Split("\".ToCharArray())
                        Try
                            ' The catch treats an ArgumentException from Add as the key already
                            ' being present from an earlier entry that shared this folder. It
                            ' continues from that existing node and expands it.
                            RootNode = RootNode.Nodes.Add(MyDocumentsPath + "\" + I, I)
                        Catch ex As ArgumentException

                            RootNode = RootNode.Nodes(MyDocumentsPath + "\" + I)
                            RootNode.Expanded = True
                        End Try

                        RootNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox
                        ' Each folder on the way is marked Indeterminate as partly selected; only
                        ' the last segment, the saved item itself, ends Checked after the loop.
                        RootNode.CheckedState = CheckState.Indeterminate
                        MyDocumentsPath = MyDocumentsPath + "\" + I
                    Next
                    RootNode.CheckedState = CheckState.Checked

                End If
            Else
                AddNewItem(FilePathItem, SourceVolumesNodes)
            End If

        Next

        ' Guest entries are rebuilt through AddNewItem under the guest-volume branch, in the same
        ' way as source paths.
        For Each vIems In GuestFilesList

            AddNewItem(vIems, SelectedFilesGuestVolumes)
        Next
        ' Collapsing every top-level node and then re-expanding only the fixed branches hides the
        ' folder chains opened above, while the saved selections stay one click away.
        Dim ss As Infragistics.Win.UltraWinTree.NodeEnumerator = tree.Nodes.GetEnumerator
        While ss.MoveNext
            Dim s As Infragistics.Win.UltraWinTree.UltraTreeNode = ss.Current
            s.CollapseAll()
        End While
        tree.Nodes("Selected Files").Expanded = True
        SelectedFileTypes.Expanded = True
        SelectedFilesGuestVolumes.Expanded = True
        MyDocumentsNode.Expanded = True
        MyDocumentsLeafNode.Expanded = True
        SourceVolumesNodes.Expanded = True
        GusetVolumesNodes.Expanded = True


    End Sub
    ''' <summary>
    ''' Collects the lines between the first start and end guest markers, with the markers
    ''' themselves excluded. Reading stops at the first end marker, so any later guest block is not
    ''' read. Without an end marker, every line after the start marker is taken. The list is cleared
    ''' first, so the caller's previous contents are replaced.
    ''' </summary>
    Private Sub GetGuestFiles(ByRef GuestFilesList As ArrayList, ByVal FilePath As String)
        Dim line As String
        Dim GuestVolumesOn As Boolean = False
        GuestFilesList.Clear()
        Dim file As System.IO.StreamReader = System.IO.File.OpenText(FilePath)
        Do While file.Peek() <> -1
            line = file.ReadLine()
            If line.Contains("*--GuestVolumes Start:") Then
                GuestVolumesOn = True
                Continue Do
            End If
            If line.Contains("*--GuestVolumes End:") Then
                Exit Do
            End If
            If GuestVolumesOn Then
                GuestFilesList.Add(line)
            End If

        Loop
        file.Close()
    End Sub
    ''' <summary>
    ''' Keeps every line outside guest blocks and drops the marker lines, which makes it the
    ''' counterpart of GetGuestFiles. Reading resumes after each end marker, so several blocks are
    ''' all skipped. A start marker with no end marker drops the rest of the file.
    ''' </summary>
    Private Sub GetJobListFilesWithoutGuest(ByRef JobFilesList As ArrayList, ByVal FilePath As String)
        Dim line As String
        Dim LoadFilePath As Boolean = True
        JobFilesList.Clear()
        Dim file As System.IO.StreamReader = System.IO.File.OpenText(FilePath)
        Do While file.Peek() <> -1
            line = file.ReadLine()
            If line.Contains("*--GuestVolumes Start:") Then
                LoadFilePath = False
                Continue Do
            End If
            If line.Contains("*--GuestVolumes End:") Then
                LoadFilePath = True
                Continue Do
            End If
            If LoadFilePath Then
                JobFilesList.Add(line)
            End If

        Loop
        file.Close()

    End Sub
    ''' <summary>
    ''' True when the given text contains any configured application type as a substring; for
    ''' example, if "Outlook Mail" is a configured type, the key "*--Outlook Mail" matches it.
    ''' </summary>
    Private Function IsThatAnapplicationItem(ByVal ApplicationType As String) As Boolean
        Dim rm As New ResourceManager(GetType(Scheduling_Manager))
        Dim ApplicationTypeItem As String
        For i As Integer = 0 To m_ApplicationsTypes.Length - 1
            ApplicationTypeItem = m_ApplicationsTypes(i)
            If ApplicationType.Contains(ApplicationTypeItem) Then
                Return True
            End If

        Next
        Return False
    End Function
    ''' <summary>
    ''' Each of these three tests looks only at the node's direct children, by key.
    ''' </summary>
    Private Function IsFileTypeNodesLoaded(ByRef tree As Infragistics.Win.UltraWinTree.UltraTreeNode) As Boolean

        Return tree.Nodes.IndexOf("File Types") > -1
    End Function
    Private Function IsApplicationsTypeNodesLoaded(ByRef tree As Infragistics.Win.UltraWinTree.UltraTreeNode) As Boolean

        Return tree.Nodes.IndexOf("Applications") > -1
    End Function
    Private Function IsMyDocumentsNodeLoaded(ByRef tree As Infragistics.Win.UltraWinTree.UltraTreeNode) As Boolean

        Return tree.Nodes.IndexOf(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)) > -1
    End Function
    ''' <summary>
    ''' Rebuilds one saved path as a chain of checkbox nodes under the given branch. It starts with
    ''' a volume node keyed like "E:\", then adds one node per remaining segment, keyed by the
    ''' accumulated path. Existing nodes are reused, so entries on the same volume share their
    ''' ancestors. Unlike the My Documents branch, every node on the chain is set Checked, not
    ''' Indeterminate.
    ''' </summary>
    Public Sub AddNewItem(ByVal Item As String, ByVal tree As Infragistics.Win.UltraWinTree.UltraTreeNode)

        Dim Path() As String
        Dim tnode As New Infragistics.Win.UltraWinTree.UltraTreeNode

        Path = Item.Split("\".ToCharArray())
        Dim VolumeName As String = Path(0)
        Dim ShortPath As String
        ' For E:\Data\x.doc, VolumeName is "E:" and ShortPath is "Data\x.doc", which gives the
        ' keys E:\, E:\Data and E:\Data\x.doc.
        ShortPath = Item.Replace(Path(0) + "\", "")
        Try

            tnode = tree.Nodes.Add(VolumeName + "\")
            tnode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox
        Catch x As ArgumentException
            ' When the volume node is already there, it is fetched by its key and expanded.
            Try
                tnode = tree.Nodes(VolumeName + "\")

                tnode.Expanded = True

            Catch ex As ArgumentException

            End Try

        End Try
        Dim PathItme() As String
        PathItme = ShortPath.Split("\".ToCharArray())
        For Each I As String In PathItme
            Try
                ' Empty segments come from a trailing separator or a bare volume. They add no
                ' node, but the current node is still styled and checked, and VolumeName still
                ' gains a separator.
                If I <> "" Then
                    tnode = tnode.Nodes.Add(VolumeName + "\" + I, I)
                End If

            Catch x As ArgumentException
                tnode = tnode.Nodes(VolumeName + "\" + I)

                tnode.Expanded = True
            End Try

            tnode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox

            tnode.CheckedState = CheckState.Checked
            VolumeName = VolumeName + "\" + I
        Next
        ' The accumulated path equals the entry once every segment has been walked, so the saved
        ' item itself is drawn in red. For "E:\", the remainder is empty and the single empty
        ' segment leaves tnode on the volume node. VolumeName becomes "E:\", so the volume node
        ' turns red.
        If VolumeName = Item Then
            tnode.CheckedState = CheckState.Checked
            tnode.Override.NodeAppearance.ForeColor = Color.Red
        End If

    End Sub

#Region "MyDocuments Node Utilities"


    ''' <summary>
    ''' Adds the documents folder under the branch, keyed by its full path and labelled "My
    ''' Documents", then fills one level of its contents. In single-file restore mode the node keeps
    ''' the tree's default style instead of a checkbox. If no shell icon is available, it falls back
    ''' to the folder resource image.
    ''' </summary>
    Private Sub LoadMyDocumentsNode(ByRef tree As Infragistics.Win.UltraWinTree.UltraTreeNode)

        Dim tNode As Infragistics.Win.UltraWinTree.UltraTreeNode = tree.Nodes.Add( _
        Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), _
        "My Documents")
        If m_SetUpCopyListMode <> SetUpCopyListMode.IncrementalRestore_SingleFile Then
            tNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox
        End If
        Try
            tNode.LeftImages.Add(WinAPI.GetSmallIconForPath(tNode.Key).ToBitmap)
        Catch ex As Exception
            tNode.LeftImages.Add(My.Resources.Folder)
        End Try
        PopulateFileTreeNode(tNode.Key, tNode)
    End Sub
    ''' <summary>
    ''' Adds one node per source volume, always as a checkbox, labelled with the volume name in
    ''' parentheses. The whole loop sits inside one try, so an exception from any volume ends the
    ''' loop and the volumes after it are not listed.
    ''' </summary>
    Private Sub LoadSourceDriveFileTree(ByRef tree As Infragistics.Win.UltraWinTree.UltraTreeNode)

        Dim tNode As Infragistics.Win.UltraWinTree.UltraTreeNode
        Try
            For Each vItem As String In SourceVolumes
                tNode = AddFileSystemTree(vItem, tree)
                tNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox
                tNode.Text = "Local Drive (" + vItem + ")"
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Works like the source-volume loader but for target volumes, and keeps the style
    ''' AddFileSystemTree chose. There is no try here, so an exception propagates to the caller.
    ''' </summary>
    Private Sub LoadDestinationDriveFileTree(ByRef tree As Infragistics.Win.UltraWinTree.UltraTreeNode)

        Dim tNode As Infragistics.Win.UltraWinTree.UltraTreeNode

        For Each vItem As String In TargetVolumes

            tNode = AddFileSystemTree(vItem, tree)
            tNode.Text = "EzBackup Drive (" + vItem + ")"
        Next

    End Sub


    ''' <summary>
    ''' Adds a node keyed and labelled by the path, fills its first level and returns it so callers
    ''' can relabel or restyle it. Outside single-file restore mode the node is set to the default
    ''' style. A failed icon lookup leaves it without an icon.
    ''' </summary>
    Private Function AddFileSystemTree(ByVal path As String, ByRef tree As Infragistics.Win.UltraWinTree.UltraTreeNode) As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim tNode As Infragistics.Win.UltraWinTree.UltraTreeNode = tree.Nodes.Add(path)
        If m_SetUpCopyListMode <> SetUpCopyListMode.IncrementalRestore_SingleFile Then
            tNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.Default

        End If
        Try
            tNode.LeftImages.Add(WinAPI.GetSmallIconForPath(tNode.Key).ToBitmap)
        Catch ex As Exception
        End Try
        PopulateFileTreeNode(path:=path, node:=tNode)
        Return tNode
    End Function

    ''' <summary>
    ''' Fills exactly one level under the node: subfolders first, then files, each keyed by its full
    ''' path and shown by its last name. Any subfolder with contents gets a placeholder child keyed
    ''' by its path plus "\FAKE_NODE", so it shows as expandable without its contents being read
    ''' now. An exception from listing the path itself is caught at the bottom, and the node keeps
    ''' whatever was added before it.
    ''' </summary>
    Private Sub PopulateFileTreeNode(ByVal path As String, ByRef node As Infragistics.Win.UltraWinTree.UltraTreeNode)
        Dim FolderPaths() As String
        Dim FolderPathNameEnd As String
        Try
            For Each FolderPath As String In System.IO.Directory.GetDirectories(path)
                Dim DirInfo As DirectoryInfo

                Try
                    DirInfo = New DirectoryInfo(FolderPath)


                    ' The attribute mask is nonzero only for hidden folders, which are skipped;
                    ' the recycle-bin folder is skipped below by its last path segment.
                    If (DirInfo.Attributes And System.IO.FileAttributes.Hidden) Then
                        Continue For
                    End If

                    FolderPaths = FolderPath.Split("\".ToCharArray())
                    FolderPathNameEnd = FolderPaths(FolderPaths.Length - 1)
                    If (FolderPathNameEnd.Equals("$RECYCLE.BIN")) Then
                        Continue For
                    End If
                    Dim fileInodeNode As Infragistics.Win.UltraWinTree.UltraTreeNode = node.Nodes.Add(FolderPath, FolderPathNameEnd)

                    If m_SetUpCopyListMode <> SetUpCopyListMode.IncrementalRestore_SingleFile Then
                        fileInodeNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox
                    End If

                    Try
                        fileInodeNode.LeftImages.Add(WinAPI.GetSmallIconForPath(fileInodeNode.Key).ToBitmap)
                    Catch ex As Exception
                        ' No shell icon (no shell32 on Mono): the folder keeps the default icon.
                    End Try
                    Try
                        ' Reading the subfolder's contents is what detects a folder the user
                        ' cannot open: an UnauthorizedAccessException removes the node just added,
                        ' so that folder never appears.
                        If System.IO.Directory.GetFiles(FolderPath).Length > 0 OrElse System.IO.Directory.GetDirectories(FolderPath).Length > 0 Then
                            fileInodeNode.Nodes.Add(FolderPath + "\FAKE_NODE")
                        End If
                    Catch ex As UnauthorizedAccessException
                        fileInodeNode.Remove()
                    Catch ex As InvalidOperationException

                    End Try

                Catch ex As ArgumentException
                Catch ex As IO.IOException
                End Try


            Next
            Dim fileInodeInfo As DirectoryInfo = New DirectoryInfo(path)
            ' Files are listed only after all subfolders, so they follow the folders among the
            ' node's children.
            For Each FileObject In fileInodeInfo.GetFiles
                Try
                    If (FileObject.Attributes And System.IO.FileAttributes.Hidden) Then
                        Continue For
                    End If

                    ' A file with this name is always left out of the tree.
                    If FileObject.Name = "TaskInfo.dat" Then
                        Continue For
                    End If
                    Dim fileLeafNode As Infragistics.Win.UltraWinTree.UltraTreeNode = node.Nodes.Add(FileObject.FullName, FileObject.Name)

                    ' In single-file restore mode files get option buttons instead of checkboxes;
                    ' this is the only style change that mode makes to file nodes.
                    If m_SetUpCopyListMode <> SetUpCopyListMode.IncrementalRestore_SingleFile Then
                        fileLeafNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox
                    Else
                        fileLeafNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.OptionButton
                    End If

                    ' If the icon lookup fails here, the surrounding try catches it after the node
                    ' was added, so the file still appears without an icon.
                    fileLeafNode.LeftImages.Add(WinAPI.GetSmallIconForPath(fileLeafNode.Key).ToBitmap)
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds one checkbox node per entry in m_FileTypes, keyed "*--" plus the type so job-list lines
    ''' match it directly. Its image is the one named at the same index in m_FileTypeImages. When
    ''' the two arrays differ in length no type node is added at all, which keeps names and images
    ''' paired by index.
    ''' </summary>
    Private Sub LoadFileTypeNodes(ByRef parentNode As Infragistics.Win.UltraWinTree.UltraTreeNode)

        ' Retrieve expressions for
        ' file types.
        Dim rm As New ResourceManager(GetType(Scheduling_Manager))
        'If you changed this adding some new file types you have to check if those files  type exists in windows registry 
        'if they are not exist you have to add the type in the registry by using the reg file for some applications 

        Dim FileTypeImage As String
        Dim FileTypeItem As String
        Dim FileTypeNode As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim Image As Image
        If m_FileTypes.Length <> m_FileTypeImages.Length Then
            Return
        End If
        For i As Integer = 0 To m_FileTypes.Length - 1
            FileTypeItem = m_FileTypes(i)
            FileTypeNode = parentNode.Nodes.Add("*--" + FileTypeItem, FileTypeItem)
            FileTypeImage = m_FileTypeImages(i)
            ' The image is looked up by resource name in the form's resources, and a name that is
            ' not found yields Nothing.
            Image = CType(rm.GetObject(FileTypeImage), Image)
            FileTypeNode.LeftImages.Add(Image)
            FileTypeNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox

        Next



    End Sub

    ''' <summary>
    ''' Lists only the application types reported as installed, keyed "*--" plus the name like the
    ''' file-type nodes. Every such node uses the Outlook resource icon, whatever its index.
    ''' </summary>
    Private Sub LoadApplicationsNodes(ByRef parentNode As Infragistics.Win.UltraWinTree.UltraTreeNode)

        ' Retrieve expressions for
        ' file types.
        Dim rm As New ResourceManager(GetType(Scheduling_Manager))
        Dim ApplicationTypeImage As String
        Dim ApplicationTypeItem As String
        Dim ApplicationTypeNode As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim Image As Image

        For i As Integer = 0 To m_ApplicationsTypes.Length - 1
            ApplicationTypeItem = m_ApplicationsTypes(i)
            'So first we check if any of that application type is instaled.  
            If IsCurrentApplicationInsttaled(ApplicationTypeItem) Then

                ApplicationTypeNode = parentNode.Nodes.Add("*--" + ApplicationTypeItem, ApplicationTypeItem)
                ApplicationTypeImage = m_ApplicationsTypeImages(i)
                Image = My.Resources.OUTLOOK.ToBitmap
                ApplicationTypeNode.LeftImages.Add(Image)
                ApplicationTypeNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox

            End If

        Next
    End Sub

    ''' <summary>
    ''' Returns True as soon as one configured application type is reported as installed, and False
    ''' for an empty list.
    ''' </summary>
    Private Function AnySupportedeApplicationInsttaled() As Boolean
        Dim ApplicationTypeItem As String
        For i As Integer = 0 To m_ApplicationsTypes.Length - 1
            ApplicationTypeItem = m_ApplicationsTypes(i)
            If IsCurrentApplicationInsttaled(ApplicationTypeItem) Then
                Return True
            End If

        Next
        Return False


    End Function


    ''' <summary>
    ''' Outlook Mail defers to its availability check and Access is always False. Any other name
    ''' falls off the end of the function, which returns the Boolean default False.
    ''' </summary>
    Private Function IsCurrentApplicationInsttaled(ByVal Application As String) As Boolean

        Select Case Application
            Case "Outlook Mail"
                Return IsOutlookMailFileTypeAvailable()

            Case "Access"
                Return False
        End Select


    End Function
    Private Function IsOutlookMailFileTypeAvailable() As Boolean
        Return True

    End Function
    ''' <summary>
    ''' Adds the single Outlook mail type node, keyed "*--" plus OutlookMailFileType, with the image
    ''' named by OutlookMailImage.
    ''' </summary>
    Private Sub LoadOutlookMailFileTypeNode(ByRef parentNode As Infragistics.Win.UltraWinTree.UltraTreeNode)

        Dim rm As New ResourceManager(GetType(Scheduling_Manager))
        Dim Image As Image
        Dim ApplicationTypeNode As Infragistics.Win.UltraWinTree.UltraTreeNode

        Image = CType(rm.GetObject(OutlookMailImage), Image)
        ApplicationTypeNode = parentNode.Nodes.Add("*--" + OutlookMailFileType, OutlookMailFileType)
        ApplicationTypeNode.LeftImages.Add(Image)
        ApplicationTypeNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox


    End Sub
#End Region
#End Region


#Region "Form Designer"



#End Region


    ''' <summary>
    ''' Handles a pick in the job-list combo for the schedule row that is active in the grid; with
    ''' no active row nothing happens.
    ''' </summary>
    Private Sub TaskFilesList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaskFilesList.SelectedIndexChanged

        Dim DataRow As UltraGridRow



        DataRow = ugrScheduls.ActiveRow
        If DataRow Is Nothing Then
            Return
        End If
        'Get the schedule
        Dim Schedule As DataTypes.Schedule = Me.GetScheduleByID(DataRow.Tag)

        Dim TreeView As Infragistics.Win.UltraWinTree.UltraTree
        ' The row's "Backup Type" cell tag holds that schedule's selection tree, and its
        ' "Frequency" cell tag holds the path of the job list currently loaded into that tree.
        TreeView = DataRow.Cells("Backup Type").Tag
        Dim JobListFilePath As String


        ' Index 0 starts a new job list. The name box becomes editable and shows the placeholder
        ' name in red, the loaded-list tag is cleared, and an empty skeleton tree is built.
        If TaskFilesList.SelectedIndex = 0 Then
            TBJobListName.Text = ""
            TBJobListName.Focus()
            TBJobListName.ReadOnly = False
            TBJobListName.Text = NewTaskListName
            TBJobListName.ForeColor = Color.Red
            DataRow.Cells("Frequency").Tag = ""
            'Create New file system tree
            CreateFileSystemTreeView(TreeView, DataRow)

        Else
            '-----------------------------------------------------------------------------------------------------------------================
            'If the new selected Joblist <> current Joblist, you will need to load the new Joblist as follows:
            'Set tag to the new Joblist
            'Clean Treview
            'Load new Job list
            'In case that the selected Job list equal to current Joblist
            'do not load the Job list again and do not change the current tree nodes/Tag
            '----------------------------------------------------------------------------------
            TBJobListName.ForeColor = Color.Black
            TBJobListName.Text = TaskFilesList.Text
            ' For the entry "Daily" and an appPath of "C:\App\", the path is
            ' C:\App\JobLists\Daily.ezbjoblist, so appPath must end with a separator.
            JobListFilePath = appPath + "JobLists\" + TaskFilesList.Text + ".ezbjoblist"
            tvJobListFiles.ViewStyle = Infragistics.Win.UltraWinTree.ViewStyle.OutlookExpress
            Dim CurrentLoadedJobList As String
            CurrentLoadedJobList = DataRow.Cells("Frequency").Tag
            ' The comparison ignores case, so picking the list that is already loaded keeps the
            ' tree and its current checks. Otherwise the tag is updated first, then the tree is
            ' rebuilt and refilled from the file.
            If Not CurrentLoadedJobList Is Nothing AndAlso JobListFilePath.ToLower = CurrentLoadedJobList.ToLower Then
                'Do Not Reload the joblist since it is already loaded
            Else
                DataRow.Cells("Frequency").Tag = JobListFilePath
                TreeView.Nodes.Clear()
                CreateFileSystemTreeView(TreeView, DataRow)
                LoadJobListToTreeView(JobListFilePath, TreeView)
            End If


            ' Runs whether or not the tree was reloaded.
            PopulateSchedulesSelectedFilesTree(DataRow)
            TBJobListName.Focus()

        End If

    End Sub
    ''' <summary>
    ''' Clears the tree and builds the fixed skeleton whose keys LoadJobListToTreeView and
    ''' AdjusteGuestVolumes look up. That skeleton is "Selected Files" with children for file types,
    ''' "My Documents Folder", "Source Device" and "Selected Files Guest Volumes". The row is passed
    ''' down so that IsThatSharedVolume can test each drive against that row.
    ''' </summary>
    Public Sub CreateFileSystemTreeView(ByRef tree As Infragistics.Win.UltraWinTree.UltraTree, ByVal arow As UltraGridRow)
        tree.ViewStyle = Infragistics.Win.UltraWinTree.ViewStyle.Standard
        tree.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.Default
        tree.Override.ShowExpansionIndicator = Infragistics.Win.UltraWinTree.ShowExpansionIndicator.Default
        'clean old file selection
        tree.Nodes.Clear()
        Dim RootNode As Infragistics.Win.UltraWinTree.UltraTreeNode = tree.Nodes.Add("Selected Files")
        RootNode.Override.NodeAppearance.ForeColor = Color.DarkGreen
        RootNode.Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        RootNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.Default
        Dim SelectedFileTypes As Infragistics.Win.UltraWinTree.UltraTreeNode = RootNode.Nodes.Add("Specific File types")
        LoadFileTypeNodes(SelectedFileTypes)

        Dim MyDocuments As Infragistics.Win.UltraWinTree.UltraTreeNode = RootNode.Nodes.Add("My Documents Folder")
        LoadMyDocumentsNode(MyDocuments)

        Dim SourceVolume As Infragistics.Win.UltraWinTree.UltraTreeNode = RootNode.Nodes.Add("Source Device", "Source Device Volumes")
        LoadSourceDriveFileTree(SourceVolume)
        Dim GuestVolumes As Infragistics.Win.UltraWinTree.UltraTreeNode = RootNode.Nodes.Add("Selected Files Guest Volumes", "Guest Volumes")
        GuestVolumes.Override.NodeAppearance.ForeColor = Color.Blue
        GuestVolumes.Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

        LoadAllPosibleGuestVolumes(GuestVolumes, arow)
        RootNode.Expanded = True
    End Sub
    Private Sub LoadAllPosibleGuestVolumes(ByVal GuestVolume As Infragistics.Win.UltraWinTree.UltraTreeNode, ByVal arow As UltraGridRow)
        Dim tNode As Infragistics.Win.UltraWinTree.UltraTreeNode
        ' Offers as guest volumes the fixed and network drives that are neither source nor target
        ' volumes and that IsThatSharedVolume does not flag for this row. Source and target
        ' volumes are matched by the exact drive name DriveInfo gives. Each offered drive gets a
        ' placeholder child so it shows as expandable. A failure on one drive skips only that
        ' drive.
        For Each drive As DriveInfo In System.IO.DriveInfo.GetDrives()
            Try
                If drive.DriveType = DriveType.Fixed OrElse drive.DriveType = DriveType.Network Then
                    'First filter out the source volumes and target volume
                    If Array.IndexOf(SourceVolumes, drive.Name) <> -1 Then
                        Continue For
                    End If
                    If Array.IndexOf(TargetVolumes, drive.Name) <> -1 Then
                        Continue For
                    End If

                    If IsThatSharedVolume(arow, drive.Name) Then
                        Continue For
                    End If
                    tNode = New Infragistics.Win.UltraWinTree.UltraTreeNode
                    tNode = GuestVolume.Nodes.Add(drive.Name)
                    tNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox
                    Try
                        tNode.LeftImages.Add(WinAPI.GetSmallIconForPath(tNode.Key).ToBitmap)
                    Catch ex As Exception
                        ' No shell icon (no shell32 on Mono): the volume keeps the default icon.
                    End Try

                    tNode.Nodes.Add(drive.Name + "\FAKE_NODE")
                End If


            Catch ex As Exception

            End Try
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the guest-volume branch of the row's tree for the given location. A row without a
    ''' tree, or a tree without that branch, is left unchanged.
    ''' </summary>
    Private Sub AdjusteGuestVolumes(ByVal arow As UltraGridRow, ByVal Location As Enums.BackupLocations)
        Dim GuestVolumesNodes As Infragistics.Win.UltraWinTree.UltraTreeNode = Nothing
        Dim RootNodes As Infragistics.Win.UltraWinTree.NodeEnumerator
        Dim SelectedFilesNode As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim SelectedFilesNodes As Infragistics.Win.UltraWinTree.NodeEnumerator
        If arow.Cells("Backup Type").Tag Is Nothing Then
            Return
        End If
        Dim TreeView As Infragistics.Win.UltraWinTree.UltraTree = arow.Cells("Backup Type").Tag
        RootNodes = TreeView.Nodes.GetEnumerator
        While RootNodes.MoveNext
            SelectedFilesNode = RootNodes.Current
            SelectedFilesNodes = SelectedFilesNode.Nodes.GetEnumerator
            ' Exit While leaves only the inner loop, so the scan goes on through every root and
            ' the last matching branch found is the one used.
            While SelectedFilesNodes.MoveNext
                Dim GuestSelectedFilesNode As Infragistics.Win.UltraWinTree.UltraTreeNode = SelectedFilesNodes.Current
                If GuestSelectedFilesNode.Key = "Selected Files Guest Volumes" Then
                    GuestVolumesNodes = GuestSelectedFilesNode
                    Exit While
                End If
            End While
        End While
        If GuestVolumesNodes Is Nothing Then
            Return
        End If
        ' Clearing drops any checks made under the guest branch before the drives are listed
        ' again.
        GuestVolumesNodes.Nodes.Clear()
        Dim tNode As Infragistics.Win.UltraWinTree.UltraTreeNode
        For Each drive As DriveInfo In System.IO.DriveInfo.GetDrives()
            Try
                If drive.DriveType = DriveType.Fixed OrElse drive.DriveType = DriveType.Network Then
                    'First filter out the source volumes and target volume
                    If Array.IndexOf(SourceVolumes, drive.Name) <> -1 Then
                        Continue For
                    End If
                    If Array.IndexOf(TargetVolumes, drive.Name) <> -1 Then
                        Continue For
                    End If
                    'Second case Application -=-=[Disable|Enable] 

                    If Location <> Enums.BackupLocations.Application Then
                        ' For any location other than Application, the volume chosen in the copy
                        ' combo and the volumes IsThatSharedVolume flags for the row are also left
                        ' out; for Application, both of these filters are skipped.
                        If drive.Name = cmbCCopyVolumes.Text Then
                            'We dont need to show the Copy To Volume at the guest volume since we need to add it to the source not to the guestvolume
                            Continue For
                        End If

                        If IsThatSharedVolume(arow, drive.Name) Then
                            Continue For
                        End If
                    End If

                    tNode = New Infragistics.Win.UltraWinTree.UltraTreeNode
                    tNode = GuestVolumesNodes.Nodes.Add(drive.Name)
                    tNode.Override.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox
                    Try
                        tNode.LeftImages.Add(WinAPI.GetSmallIconForPath(tNode.Key).ToBitmap)
                    Catch ex As Exception
                        ' No shell icon (no shell32 on Mono): the volume keeps the default icon.
                    End Try

                    ' The placeholder child keyed by the drive name plus "\FAKE_NODE" makes the
                    ' volume expandable before any of its folders are read.
                    tNode.Nodes.Add(drive.Name + "\FAKE_NODE")
                End If

            Catch ex As Exception

            End Try
        Next
    End Sub


End Class
