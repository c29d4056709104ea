' Lets a user keep three exclusion lists (directories, specific files, file extensions) and stores
' each in its own binary file joined to AppPath. On load, the stored lists are read into the three
' public List fields, and the selector's ValueChanged handler copies the chosen list into
' ExcludeFilesList for editing. ExcludeFilesList.Tag records which category the list box holds.
' Saving copies the list box back into the matching field and writes that file. The Save button's
' Enabled state is the unsaved-changes flag; its Tag set to "Reboot" marks that a change was
' written or removed.
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

Public Class ExcludedFiles

    Public DirectoriesExclutionList As List(Of String) = New List(Of String)
    Public FilesExclutionList As List(Of String) = New List(Of String)
    Public FilesExtentionExclutionList As List(Of String) = New List(Of String)
    Public ExcludeFilesToBeRemoved As List(Of String) = New List(Of String)
    Public InitialDirectory As String = "E:\Program Files\SOLROTIA\EzBackup 5.0"
    ''' <summary>
    ''' Cleared by ExcludeFiles_Save_Click and set by SaveExclutionDataList when writing throws, so
    ''' the click handler can tell whether this save failed.
    ''' </summary>
    Private ExclutionSaveFailed As Boolean

    ''' <summary>
    ''' Limits deserialization to the types an exclusion list holds, so a stored file naming any
    ''' other type is refused rather than instantiated.
    ''' </summary>
    Private Class ExclusionListBinder
        Inherits SerializationBinder

        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            ' Type.GetType gives Nothing for a type it cannot resolve, which matches none of the
            ' allowed types and falls through to the exception.
            Dim requested As Type = Type.GetType(typeName & ", " & assemblyName)
            If requested Is GetType(List(Of String)) OrElse requested Is GetType(String) OrElse requested Is GetType(String()) Then
                Return requested
            End If
            Throw New SerializationException("Unexpected type in exclusion list")
        End Function
    End Class

#Region "Excluded Files and Directories "
    ''' <summary>
    ''' Editor is not read. The list box is not filled here; that is left to the selector's
    ''' ValueChanged handler.
    ''' </summary>
    Sub LoadExculdeFilesData(Optional ByVal Editor As String = "Exclude")
        LoadExclutionDataList("Exclude_Directoies.dat", DirectoriesExclutionList)
        LoadExclutionDataList("Exclude_Specific_Files.dat", FilesExclutionList)
        LoadExclutionDataList("Exclude_Files_Extension.dat", FilesExtentionExclutionList)
        UBOptionsGroup.Text = "Excluded List"

        osExcludeFileList.Value = "Directories"
        Me.Text = "Excluded Items(Files/Directories)"
    End Sub
    ''' <summary>
    ''' Passed ByRef so the deserialized list replaces the caller's field outright instead of being
    ''' copied into it.
    ''' </summary>
    Sub LoadExclutionDataList(ByVal ExcludeFile As String, ByRef array As List(Of String))

        Dim MyExcludedFile As String = AppPath + ExcludeFile
        Dim bformatter As New BinaryFormatter
        bformatter.Binder = New ExclusionListBinder
        ' Cleared up front, so a missing file or a read that throws leaves the field as an empty
        ' list.
        array.Clear()
        Try

            If File.Exists(MyExcludedFile) Then
                Using stream As Stream = New FileStream(MyExcludedFile, FileMode.Open, FileAccess.ReadWrite)

                    ' The binder raises SerializationException for unexpected types, and the Catch
                    ' below absorbs it.
                    array = DirectCast(bformatter.Deserialize(stream), List(Of String))
                End Using
            End If

        Catch er As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Any exception, including directory creation, only raises ExclutionSaveFailed; the caller
    ''' reports it.
    ''' </summary>
    Private Sub SaveExclutionDataList(ByVal ExcludeFile As String, ByRef array As List(Of String))
        Dim MyExcludedFile As String = AppPath + ExcludeFile
        Dim bformatter As New BinaryFormatter
        Try
            ' Creates the parent folder first, because FileMode.Create makes the file but not
            ' missing folders.
            If Not Directory.Exists(Path.GetDirectoryName(MyExcludedFile)) Then Directory.CreateDirectory(Path.GetDirectoryName(MyExcludedFile))
            Dim stream As Stream = New FileStream(MyExcludedFile, FileMode.Create, FileAccess.Write)

            bformatter.Serialize(stream, array)
            stream.Close()
        Catch er As Exception
            ExclutionSaveFailed = True

        End Try
    End Sub
    ''' <summary>
    ''' The save prompt runs before Tag is updated, so ExcludeFiles_Save_Click still writes the
    ''' category that was on screen, not the newly chosen one.
    ''' </summary>
    Private Sub osExcludeFileList_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles osExcludeFileList.ValueChanged

        If ExcludeFiles_Save.Enabled = True AndAlso MsgBox("Would you like to save changes?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ExcludeFiles_Save_Click(sender, e)
        End If
        ExcludeFilesList.Items.Clear()
        ExcludeFiles_Remove.Enabled = False
        ExcludeFiles_Save.Enabled = False
        ExcludeFileExtetion.Enabled = False
        ExcludeFile_Add.Text = "Browse"
        BrowseToolStripButton.Enabled = True
        ' Tag is what ExcludeFiles_Save_Click switches on to pick the target list and file.
        ExcludeFilesList.Tag = osExcludeFileList.Value

        Select Case osExcludeFileList.Value
            Case "Directories"
                For Each FileItem As String In DirectoriesExclutionList
                    ExcludeFilesList.Items.Add(FileItem)
                Next
                LblExcludeListDirection.Text = "Click the Browse button to select directory to exclude"
            Case "Specific File"
                For Each FileItem As String In FilesExclutionList
                    ExcludeFilesList.Items.Add(FileItem)
                Next
                LblExcludeListDirection.Text = "Click the Browse button to select specific file to exclude"
            ' The extension category cannot be edited here: the option is greyed and the selector
            ' is moved to index 1, and the method returns before the list is filled.
            Case "Files Extension"
                BrowseToolStripButton.Enabled = False
                osExcludeFileList.Items(2).Appearance.ForeColor = Color.Gray
                osExcludeFileList.CheckedIndex = 1
                Exit Sub
        End Select
        ' Preselecting the first item lets Remove act at once.
        If ExcludeFilesList.Items.Count > 0 Then
            ExcludeFilesList.SelectedIndex = 0
            ExcludeFiles_Remove.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Handles all three categories; for extensions, the typed text is used instead of a dialog.
    ''' </summary>
    Private Sub ExcludeFile_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcludeFile_Add.Click
        Select Case osExcludeFileList.Value
            Case "Directories"
                ExcludeFolderBrowserDialog.ShowNewFolderButton = False

                If ExcludeFolderBrowserDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    If ExcludeFolderBrowserDialog.SelectedPath <> "" Then
                        ' Trimming and re-adding one backslash makes "C:\Data" and "C:\Data\" the
                        ' same entry, so the duplicate check sees them as equal.
                        If Not ExcludeFilesList.Items.Contains(ExcludeFolderBrowserDialog.SelectedPath.TrimEnd("\"c) + "\") Then
                            ExcludeFilesList.Items.Add(ExcludeFolderBrowserDialog.SelectedPath.TrimEnd("\"c) + "\")
                            ExcludeFiles_Save.Enabled = True
                        End If
                    End If
                End If
            Case "Specific File"
                ' Cleared first, so a cancelled dialog leaves FileName empty and nothing is added,
                ' even though ShowDialog's result is not checked.
                ExcludeOpenFileDialog.FileName = ""
                ExcludeOpenFileDialog.InitialDirectory = InitialDirectory
                ExcludeOpenFileDialog.Filter = "All files (*.*)|*.*"
                ExcludeOpenFileDialog.ShowDialog()
                If ExcludeOpenFileDialog.FileName <> "" Then
                    If Not ExcludeFilesList.Items.Contains(ExcludeOpenFileDialog.FileName) Then
                        ExcludeFilesList.Items.Add(ExcludeOpenFileDialog.FileName)
                        ExcludeFiles_Save.Enabled = True
                    End If
                End If
            Case "Files Extension"
                ' Accepts "*.txt" but rejects "*." (too short) and "*.*" (after dropping the first
                ' character, ".*" still holds a star).
                If ExcludeFileExtetion.Text.Length > 2 AndAlso Not ExcludeFilesList.Items.Contains(ExcludeFileExtetion.Text) AndAlso Not ExcludeFileExtetion.Text.Remove(0, 1).Contains("*") Then
                    ExcludeFilesList.Items.Add(ExcludeFileExtetion.Text)
                    ' Resets to the bare prefix that ExcludeFileExtetion_TextChanged keeps in
                    ' place.
                    ExcludeFileExtetion.Text = "*."
                    ExcludeFiles_Save.Enabled = True
                End If
        End Select
        If ExcludeFilesList.Items.Count > 0 Then
            ExcludeFilesList.SelectedIndex = 0
            ExcludeFiles_Remove.Enabled = True
        End If
    End Sub

    Private Sub ExcludeFiles_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcludeFiles_Remove.Click
        ' An entry equal to AppPath cannot be removed.
        If ExcludeFilesList.SelectedItem <> AppPath Then
            ExcludeFilesList.Items.Remove(ExcludeFilesList.SelectedItem)
            ExcludeFiles_Save.Enabled = True
            ' Removal marks the change as needing a reboot even before it is saved.
            ExcludeFiles_Save.Tag = "Reboot"
            If ExcludeFilesList.Items.Count = 0 Then
                ExcludeFiles_Remove.Enabled = False
            End If
        End If
    End Sub

    Private Sub ExcludeFiles_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcludeFiles_Save.Click

        ExclutionSaveFailed = False
        ' Switches on the list box's Tag rather than the selector's Value, so the list written is
        ' the one actually shown.
        Select Case ExcludeFilesList.Tag
            Case "Directories"
                DirectoriesExclutionList.Clear()
                ' Each field list is rebuilt from the list box, which replaces the stored entries
                ' rather than merging with them.
                For Each direct As Object In ExcludeFilesList.Items
                    DirectoriesExclutionList.Add(direct)
                Next
                SaveExclutionDataList("Exclude_Directoies.dat", DirectoriesExclutionList)
            Case "Specific File"
                FilesExclutionList.Clear()
                For Each spficfile As Object In ExcludeFilesList.Items
                    FilesExclutionList.Add(spficfile)
                Next
                SaveExclutionDataList("Exclude_Specific_Files.dat", FilesExclutionList)
            Case "Files Extension"
                FilesExtentionExclutionList.Clear()
                For Each spficfile As Object In ExcludeFilesList.Items
                    FilesExtentionExclutionList.Add(spficfile)
                Next
                SaveExclutionDataList("Exclude_Files_Extension.dat", FilesExtentionExclutionList)
        End Select
        ' On failure, Save stays enabled and Tag is left as it was, so the change still counts as
        ' unsaved.
        If ExclutionSaveFailed Then
            MsgBox("The exclusion list could not be saved.")
            Exit Sub
        End If
        ExcludeFiles_Save.Enabled = False
        ExcludeFiles_Save.Tag = "Reboot"

    End Sub

    ''' <summary>
    ''' Setting Text inside this handler raises TextChanged again. The second pass finds "*."
    ''' already there and the length within bounds, so it stops.
    ''' </summary>
    Private Sub ExcludeFileExtetion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExcludeFileExtetion.TextChanged
        If Not ExcludeFileExtetion.Text.Contains("*.") Then
            ' Typing "txt" into an empty box becomes "*.txt".
            ExcludeFileExtetion.Text = "*." + ExcludeFileExtetion.Text
        End If
        ' Caps entries at 10 characters by dropping the last one typed, then moves the caret to
        ' the end because replacing Text resets it.
        If ExcludeFileExtetion.Text.Length > 10 Then
            ExcludeFileExtetion.Text = ExcludeFileExtetion.Text.Remove(ExcludeFileExtetion.Text.Length - 1, 1)
            ExcludeFileExtetion.SelectionStart = ExcludeFileExtetion.TextLength
        End If
    End Sub

    ''' <summary>
    ''' Writes an empty directories file and an empty specific-files file when they do not exist.
    ''' The extensions file is not created here.
    ''' </summary>
    Sub BuildFactoryExcludeFileList()

        Dim MyPath As String, MyExcludedFile As String

        MyPath = AppPath
        MyExcludedFile = MyPath + "Exclude_Directoies.dat"
        If File.Exists(MyExcludedFile) = False Then
            DirectoriesExclutionList.Clear()
            SaveExclutionDataList("Exclude_Directoies.dat", DirectoriesExclutionList)
        End If

        MyExcludedFile = MyPath + "Exclude_Specific_Files.dat"
        If File.Exists(MyExcludedFile) = False Then
            FilesExclutionList.Clear()
            SaveExclutionDataList("Exclude_Specific_Files.dat", FilesExclutionList)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Same as the Add button for directories and files. For specific files it checks the dialog
    ''' result instead of clearing FileName first.
    ''' </summary>
    Private Sub BrowseToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseToolStripButton.Click
        Select Case osExcludeFileList.Value
            Case "Directories"
                ExcludeFolderBrowserDialog.ShowNewFolderButton = False
                If ExcludeFolderBrowserDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    If ExcludeFolderBrowserDialog.SelectedPath <> "" Then
                        If Not ExcludeFilesList.Items.Contains(ExcludeFolderBrowserDialog.SelectedPath.TrimEnd("\"c) + "\") Then
                            ExcludeFilesList.Items.Add(ExcludeFolderBrowserDialog.SelectedPath.TrimEnd("\"c) + "\")
                            ExcludeFiles_Save.Enabled = True
                        End If
                    End If
                End If
            Case "Specific File"
                If ExcludeOpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso ExcludeOpenFileDialog.FileName <> "" Then
                    If Not ExcludeFilesList.Items.Contains(ExcludeOpenFileDialog.FileName) Then
                        ExcludeFilesList.Items.Add(ExcludeOpenFileDialog.FileName)
                        ExcludeFiles_Save.Enabled = True
                    End If
                End If
        End Select

    End Sub
    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ExcludeFiles_Save_Click(sender, e)
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        ' Offers to save pending changes before the form is disposed.
        If ExcludeFiles_Save.Enabled = True AndAlso MsgBox("Would you like to save changes?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ExcludeFiles_Save_Click(sender, e)
        End If
        Me.Dispose()

    End Sub

    Private Sub ExcludedFiles_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The same prompt runs again when the form closes, so pending edits are offered for saving
        ' on every exit path.
        If ExcludeFiles_Save.Enabled = True AndAlso MsgBox("Would you like to save changes?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ExcludeFiles_Save_Click(sender, e)
        End If
        If ExcludeFiles_Save.Tag = "Reboot" AndAlso MsgBox("Your system must be rebooted for changes to take effect", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
        End If

    End Sub


    Private Sub ExcludedFiles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Cleared so that only a save or removal in this session sets the reboot marker checked on
        ' closing.
        ExcludeFiles_Save.Tag = ""
        LoadExculdeFilesData("Exclude")
        ' Greys the extension option from the start, matching how the ValueChanged handler refuses
        ' it.
        osExcludeFileList.Items(2).Appearance.ForeColor = Color.Gray
        ' Set after loading, because the load may reach the ValueChanged handler; this way a fresh
        ' form starts with no unsaved changes.
        ExcludeFiles_Save.Enabled = False

    End Sub
End Class
