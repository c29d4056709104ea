' Shows a byte buffer read from a physical disk, a logical volume or a file as rows of hex cells
' plus an ASCII column in a grid data source, and handles choosing which device or file to view.
' Most methods read and write the shared ViewInfo, which holds the current offset, block, view
' size, grid grouping and data type. Choosing an item in CBDevices is the main trigger: its
' SelectedIndexChanged handler finds the drive, calls the per-device view method, reads the data
' through ViewDeviceData and then rebuilds bookmarks and search highlights. The menu handlers and
' ViewLimitedDriveData first fill CBDevices and set ViewInfo.DataType, then set SelectedIndex to 0
' to start that chain. Form load also sets up the checksum menu, the recent-file menu and any
' plugins found in the Plugins folder.
Imports SOLROTIA.Win32
Imports SOLROTIA.DataType
Imports System
Imports System.Text
Imports System.IO
Imports System.Console
Imports Microsoft.CSharp
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports EzUtilities.GlobalModule
Imports EzUtilities.UtiltiesModule
Imports EzUtilities.ClassExtentions
Imports Infragistics.Win.UltraWinDataSource
Imports System.Management
Imports LogsWizard
Imports EzUtilities.GenericTreeView
Imports EzUtilities.TreeViewOperation
Imports SOLROTIA.Backup.Interfaces

Partial Public Class HexEditor
    Inherits System.Windows.Forms.Form

#Region " Methods"

#Region " Display Data "

    ''' <summary>
    ''' Rebuilds every row of Editor from Buffer, starting at Buffer index 0. Each row covers
    ''' MaxColumns bytes and gets an offset label, one cell per byte group and an ASCII string. The
    ''' caller must supply a Buffer of at least LastRow * MaxColumns bytes, or the indexing throws.
    ''' </summary>
    Public Sub FillHexEditorData( _
    ByRef Buffer() As Byte, _
    ByRef ViewInfo As DataTypes.VolumeInformation, ByRef Editor As Infragistics.Win.UltraWinDataSource.UltraDataSource)

        Dim ActualDataOffset As ULong = ViewInfo.Offset
        ' CInt rounds to the nearest integer rather than truncating. For example, with
        ' DataSizeToView 512 and MaxColumns 16, 511 / 16 = 31.9375 rounds to 32, so rows 0 to 31
        ' are built and together cover all 512 bytes.
        Dim EndLen As Integer = ViewInfo.DataSizeToView - 1
        ' The GridSize enum value is used as a shift count, so each grouping step halves the
        ' number of cells per row. For example, a GridSize whose value is 2 gives 16 >> 2 = 4
        ' cells when MaxColumns is 16. The bytes of a row are still MaxColumns wide, so Offset +
        ' col * groupsize never leaves the row.
        Columns = MaxColumns >> ViewInfo.GridSize
        Dim RecordHex As UltraDataRow
        Dim LastRow As Integer = CInt(EndLen / MaxColumns)

        AsciiData = ""
        Editor.Rows.Clear()

        Dim intCount As Integer = 0
        Dim LastColumnValue As UInt64 = 0
        Dim Current_Offset As UInt64

        Dim InitialRow As Integer = 0

        For Row = InitialRow To LastRow - 1

            RecordHex = Editor.Rows.Add()

            ' The label is built from ViewInfo.Block with fixed 512-byte blocks and 16 bytes per
            ' row, not from ViewInfo.Offset. For example, Block 3 and Row 2 give 1536 + 32 = 1568,
            ' shown as 0x0000000620 in hex mode or 0000001568 in decimal mode.
            Current_Offset = Convert.ToUInt64(((ViewInfo.Block * 512) + (Row * 16)))


            ' Any other display mode leaves the Offset cell empty.
            Select Case ViewInfo.OffsetDisplayMode
                Case DataTypes.DisplayType.DecimalBased
                    RecordHex("Offset") = Format(Current_Offset, "000000000#")
                Case DataTypes.DisplayType.HexaDecimalBased
                    RecordHex("Offset") = String.Format("0x{0}", Format(Current_Offset, "X10"))
            End Select

            ' AsciiData is a form field, so it must be cleared at the start of each row or text
            ' from the previous row would carry over.
            AsciiData = ""

            Dim ColumnValue As Int32 = 0

            For col = 0 To Columns - 1

                ' Offset is a form field, not a local. It holds the buffer index of the row's
                ' first byte and does not depend on col.
                Offset = Row * MaxColumns

                Select Case ViewInfo.GridSize


                    Case Enums.GridSize.ONE_BYTE

                        ' In one-byte mode the cell key is the column index, and the ASCII text
                        ' gets one character per cell.
                        ColumnValue = Buffer(Offset + col)


                        RecordHex(Convert.ToString(col)) = GetHexNumber(ColumnValue)

                        AsciiData += Valid_Char(ColumnValue)

                    Case Enums.GridSize.TWO_BYTES

                        'Is it important to convert This column Value
                        'in Hex befor assign value to corresponding column ?
                        'the better way present column value in hex , if not , the another question
                        'is that which way is the better one to potrait hex to ascii conversion 
                        'concerning following excerpts

                        ' a)Is the ascii value inappropriate when data In ahead column 
                        'is grouped in Two-bytes ?

                        ' B)Is the ascii value inappropriate when data In ahead column 
                        'is grouped in Four-bytes ?

                        ' c)is ascii-value inappropriate when data In ahead column is 
                        'grouped in 8-bytes ?

                        AsciiData += Valid_Char(Buffer(Offset + col * 2)) + Valid_Char(Buffer(Offset + col * 2 + 1))

                        ' The value is read little-endian: the second byte is the high half. For
                        ' example, bytes 34 12 give 0x1234, shown as "1234". The ASCII text above
                        ' still keeps the bytes in buffer order.
                        ColumnValue = (Buffer(Offset + col * 2 + 1) * 256) + Buffer(Offset + col * 2) '- to convert numerical   '8F7D8B56

                        Dim Val As String = Format(ColumnValue, "X4")

                        ' Grouped cells are keyed by the byte offset of the group's first byte
                        ' ("0", "2", "4", …). This means the grid columns named after odd byte
                        ' offsets get no value in this mode.
                        RecordHex(Convert.ToString(col * 2)) = Val

                    Case Enums.GridSize.FOUR_BYTES

                        For intcount = 0 To 3
                            AsciiData += Valid_Char(Buffer((Offset + (col * 4)) + intcount))
                        Next

                        ' The four bytes of the group are passed to ConvertToLong in buffer order.
                        ' The cell key is col * 4, and "X8" pads the result to eight hex digits.
                        Dim LongValue As UInt32 = ConvertToLong(Buffer(Offset + (col * 4)), _
                        Buffer(Offset + ((col * 4) + 1)), Buffer(Offset + ((col * 4) + 2)), Buffer(Offset + ((col * 4) + 3)))

                        Dim Val As String = Format(LongValue, "X8")

                        RecordHex(Convert.ToString(col * 4)) = Val


                    Case Enums.GridSize.EIGHT_BYTES

                        For intCount = 0 To 7

                            AsciiData += Valid_Char(Buffer((Offset + (col * 8)) + intCount))
                        Next

                        ' Bytes 4 to 7 of the group form the upper 32 bits and bytes 0 to 3 the
                        ' lower 32 bits. Each half comes from ConvertToLong, and the shift then
                        ' the add combine them into one 64-bit value shown with sixteen hex
                        ' digits.
                        Dim HightPart As UInt32 = ConvertToLong(Buffer(Offset + ((col * 8) + 4)), Buffer(Offset + ((col * 8) + 5)), Buffer(Offset + ((col * 8) + 6)), Buffer(Offset + ((col * 8) + 7)))

                        LastColumnValue = HightPart

                        LastColumnValue = LastColumnValue << 32

                        Dim LowPart As UInt32

                        LowPart = ConvertToLong(Buffer(Offset + (col * 8)), Buffer(Offset + ((col * 8) + 1)), Buffer(Offset + ((col * 8) + 2)), Buffer(Offset + ((col * 8) + 3)))

                        LastColumnValue = LastColumnValue + LowPart

                        Dim Val As String = Format(LastColumnValue, "X16")

                        RecordHex(Convert.ToString(col * 8)) = Val

                End Select
            Next
            ' AsciiData now holds one character per byte of the row, whatever the grouping.
            RecordHex("AsciiData") = AsciiData

        Next

        DisplayLineSeparator()

    End Sub

    ''' <summary>
    ''' Always displays from the start of Buffer (start index 0). The offset being viewed travels
    ''' inside ViewInfo rather than as an index into Buffer.
    ''' </summary>
    Public Sub DisplayBuffer(ByRef Buffer() As Byte, ByRef ViewInfo As DataTypes.VolumeInformation)

        'Display data to hex editor
        LoadHexEditorData(Buffer, 0, ViewInfo)

    End Sub
    Private Sub IntializeScrollBar(ByVal Length As Integer, ByVal Columns As Integer)


    End Sub



    ''' <summary>
    ''' Builds text rather than grid rows. Each byte adds a space and two hex digits to DataValues,
    ''' and a space and its display character to AsciiValues. Both strings are ByRef and are
    ''' appended to, so the caller can build a whole block by calling this once per row. The Columns
    ''' parameter hides the form field of the same name.
    ''' </summary>
    Private Sub GetRowOfData(ByRef Buffer() As Byte, ByVal Row As Integer, ByVal Columns As Integer, _
    ByRef DataValues As String, ByRef AsciiValues As String)


        Dim ColumnOffset As Integer = 0

        For col = 0 To Columns - 1

            Dim CharacterHex As Byte

            ColumnOffset = Row * Columns

            CharacterHex = Buffer(ColumnOffset + col)

            DataValues += " "
            DataValues += GetHexNumber(CharacterHex)

            AsciiValues += " "
            AsciiValues += Valid_Char(Buffer((Row * Columns) + col)) 'char no hex val.
        Next

        ' The line widths are taken from row 0 before the newline is added, so they count only
        ' visible characters. For example, 16 columns give a data line of 48 characters and an
        ' ASCII line of 32.
        If Row = 0 Then

            DataLineSize = DataValues.Length
            AsciiLineSize = AsciiValues.Length
        End If

        DataValues += ControlChars.NewLine

        AsciiValues += ControlChars.NewLine

    End Sub

    ''' <summary>
    ''' Hex of a Byte always returns one or two digits, so the two cases cover every value. For
    ''' example, 10 becomes "0A" and 255 stays "FF".
    ''' </summary>
    Public Function GetHexNumber(ByVal value As Byte) As String

        Dim HexValue As String = Hex(value)

        Select Case HexValue.Length
            Case 1
                Return "0" + HexValue

            Case 2
                Return HexValue
        End Select
    End Function
    ''' <summary>
    ''' Values of one to eight hex digits are left-padded with zeros to fourteen characters. For
    ''' example, 500 (hex 1F4) becomes "000000000001F4".
    ''' </summary>
    Public Function GetHexOffset(ByVal value As ULong) As String

        Dim HexValue As String = Hex(value)
        Select Case HexValue.Length
            Case 1
                Return "0000000000000" + HexValue

            Case 2
                Return "000000000000" + HexValue

            Case 3
                Return "00000000000" + HexValue

            Case 4
                Return "0000000000" + HexValue

            Case 5
                Return "000000000" + HexValue

            Case 6
                Return "00000000" + HexValue
            Case 7
                Return "0000000" + HexValue

            Case 8
                Return "000000" + HexValue

        End Select

    End Function

    ''' <summary>
    ''' Maps a byte to the one-character string shown in the ASCII column. Control codes and the
    ''' listed high ranges become ".". Printable ASCII and the range 145 to 172 go through Chr,
    ''' which uses the system's default ANSI code page for values above 127. For example, 65 gives
    ''' "A" and 10 gives ".".
    ''' </summary>
    Public Function Valid_Char(ByVal Ascii As Byte) As String

        Dim ValChar As String = ""

        ' A Byte already lies in 0 to 255, so the mask leaves it unchanged and every input falls
        ' into exactly one of the ranges below.
        Dim ValAscii As Integer = Ascii And 255

        If ValAscii >= 0 AndAlso ValAscii <= 31 Then
            ValChar = "."
            'control char

        ElseIf ValAscii >= 32 AndAlso ValAscii <= 126 Then
            ValChar = Chr(Ascii)

        ElseIf ValAscii >= 127 AndAlso ValAscii <= 144 Then
            ValChar = "."

        ElseIf ValAscii >= 145 AndAlso ValAscii <= 172 Then
            ValChar = Chr(Ascii)

        ElseIf ValAscii >= 173 AndAlso ValAscii <= 179 Then
            ValChar = "."

        ElseIf ValAscii >= 180 AndAlso ValAscii <= 255 Then
            ValChar = "."

        End If

        Return ValChar

    End Function

#End Region

#Region " Device Selection and Viewing  "

    ''' <summary>
    ''' Setup order matters here. The ViewInfo fields and drivesList must be ready before
    ''' CBDevices.SelectedIndex is set, because that raises SelectedIndexChanged, which reads and
    ''' displays the first device.
    ''' </summary>
    Private Sub HexEditor_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        'Overriding  ContextMenuStrip properites
        LBBookMarks.ContextMenuStrip = New ContextMenuStrip
        LBBookMarks.ContextMenuStrip.Items.Clear()
        ' The placeholder item keeps the strip from being empty before it is first shown, so the
        ' Opening handler gets the chance to rebuild its items.
        LBBookMarks.ContextMenuStrip.Items.Add("Dummy")

        AddHandler LBBookMarks.ContextMenuStrip.Opening, AddressOf LBBookMarks_Openning
        ' ViewLimitedDriveData sets SelectedIndex to 0 before calling Show. In that case the view
        ' is already loaded, and the rest of this setup, including the checksum menu and plugins,
        ' is skipped.
        If CBDevices.SelectedIndex = 0 Then
            Exit Sub
        End If

        PanelSelectDevice.BringToFront()

        ' This list is shared with the menu and selection handlers, which look up drives by
        ' matching their ToString text against CBDevices entries.
        drivesList = DiskDrive.GetDiskDrives(EzUtilities.AppType, True)

        UosBlockVsOffset.Value = "Block"
        LblNupDown.Text = "Address(Hex)"
        NudGoToAdrressNumber.Hexadecimal = True
        ListRecentFiles("Open File")

        Try
            ' Only a standalone run lists the non-virtual drives and fills ViewInfo with default
            ' 512-byte sizes and its bookmark, search and tab controls.
            If StandAloneApplication = True Then

                CBDevices.Items.Clear()

                For Each drv As DiskDrive In drivesList

                    If drv.Virtual = False Then

                        CBDevices.Items.Add(drv.ToString)
                    End If

                Next

                ViewInfo.Name = "viewinfo"
                ViewInfo.DataSizeToView = 512
                ViewInfo.DataSize = 512
                ViewInfo.MaxColumns = MaxColumns
                ViewInfo.BookMarkListBox = LBBookMarks
                ViewInfo.BookMarks = New List(Of DataTypes.Bookmark)
                ViewInfo.SerachRequest = New List(Of DataTypes.Hex_Serach)()
                ViewInfo.TabControl = UTControlMain
                ViewInfo.LBSearchValues = LBSearchValues
                ViewInfo.Form = Me

                LBSearchValues.ContextMenuStrip = New ContextMenuStrip
                LBSearchValues.ContextMenuStrip.Items.Clear()
                LBSearchValues.ContextMenuStrip.Items.Add("Dummy")

                AddHandler LBSearchValues.ContextMenuStrip.Opening, AddressOf LBSearchValues_Openning

                ' The bookmark list box carries ViewInfo in its Tag so handlers that receive only
                ' the control can reach the view state.
                LBBookMarks.Tag = ViewInfo


                Dim BookMarksFileName As String = String.Format("{0}{1}", GlobalFunctions.GetIntallDir("Software\SOLROTIA\HexEditor\"), "HexEdittorBookMarks.dat")

                LoadHexEdittorBookMarks(ViewInfo, HexBookMarks, BookMarksFileName)
                ' drivesList(0) can be a virtual drive while combo item 0 is the first non-virtual
                ' one. SelectedIndexChanged replaces this Tag with the drive whose text matches,
                ' so the value here is only provisional. An empty list raises an exception, which
                ' is shown in a message box.
                Try
                    CBDevices.Tag = drivesList(0)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                ' Raises SelectedIndexChanged, which reads and displays the first listed device.
                ' If the combo box is empty this throws, and the outer Catch shows the message.
                CBDevices.SelectedIndex = 0

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ChecksumGenertatorToolStripMenuItem.DropDownItems.Clear()

        Dim tsmi As ToolStripItem

        ' All checksum items share one click handler. The Checksumtype in each item's Tag is the
        ' only thing that tells them apart.
        tsmi = ChecksumGenertatorToolStripMenuItem.DropDownItems.Add("CRC32", Nothing, AddressOf CalculateRequestedChecksum)

        tsmi.Tag = Checksumtype.CRC32

        tsmi = ChecksumGenertatorToolStripMenuItem.DropDownItems.Add("MD4", Nothing, AddressOf CalculateRequestedChecksum)

        tsmi.Tag = Checksumtype.MD4

        tsmi = ChecksumGenertatorToolStripMenuItem.DropDownItems.Add("MD5", Nothing, AddressOf CalculateRequestedChecksum)

        tsmi.Tag = Checksumtype.MD5

        tsmi = ChecksumGenertatorToolStripMenuItem.DropDownItems.Add("SHA1", Nothing, AddressOf CalculateRequestedChecksum)
        tsmi.Tag = Checksumtype.SHA1

        tsmi = ChecksumGenertatorToolStripMenuItem.DropDownItems.Add("SHA_256", Nothing, AddressOf CalculateRequestedChecksum)

        tsmi.Tag = Checksumtype.SHA_256

        tsmi = ChecksumGenertatorToolStripMenuItem.DropDownItems.Add("SHA_384", Nothing, AddressOf CalculateRequestedChecksum)
        tsmi.Tag = Checksumtype.SHA_384

        tsmi = ChecksumGenertatorToolStripMenuItem.DropDownItems.Add("SHA_512", Nothing, AddressOf CalculateRequestedChecksum)

        tsmi.Tag = Checksumtype.SHA_512

        tsmi = ChecksumGenertatorToolStripMenuItem.DropDownItems.Add("RIPEMD_128", Nothing, AddressOf CalculateRequestedChecksum)
        tsmi.Tag = Checksumtype.RIPEMD_128

        tsmi = ChecksumGenertatorToolStripMenuItem.DropDownItems.Add("RIPEMD_160", Nothing, AddressOf CalculateRequestedChecksum)
        tsmi.Tag = Checksumtype.RIPEMD_160

        tsmi = ChecksumGenertatorToolStripMenuItem.DropDownItems.Add("HAVAL_256", Nothing, AddressOf CalculateRequestedChecksum)
        tsmi.Tag = Checksumtype.HAVAL_256

        tsmi = ChecksumGenertatorToolStripMenuItem.DropDownItems.Add("TIGER_192", Nothing, AddressOf CalculateRequestedChecksum)
        tsmi.Tag = Checksumtype.TIGER_192

        PanelHexEditor.BringToFront()

        Dim StrHelpFilePath As String = ""
        Dim StrHelpTopicPath As String = ""

        If System.IO.File.Exists(StrHelpFilePath) = True Then
            HelpPath = StrHelpFilePath
        Else
            ' The manual's name is appended to whatever HelpPath already holds, not assigned to
            ' it.
            HelpPath += HexEditor_v1_Manual

        End If

        If System.IO.File.Exists(StrHelpTopicPath) = True Then

            HelpTopicPath = StrHelpTopicPath

        End If

        Me.Icon = My.Resources.Delete_161

        ' Only the direct children of the form's top-level controls are collected, not deeper
        ' levels. The objects are late-bound, so HasChildren and controls are resolved at run
        ' time.
        For Each Control As Object In Me.Controls

            If Control.HasChildren Then

                For Each ChildrenControl As Object In Control.controls


                    controlarray.Add(ChildrenControl)

                Next

            End If

        Next
        PlugInsSupport()

    End Sub
    ''' <summary>
    ''' Plugin loading is best-effort. A missing folder, a failed search or a Nothing result all end
    ''' quietly. AppPath must end with a path separator for the folder name to join correctly.
    ''' </summary>
    Private Sub PlugInsSupport()

        'plugins
        Dim plugindir As String = AppPath + "Plugins"
        If Not IO.Directory.Exists(plugindir) Then
            Exit Sub
        End If
        Dim plugs() As PluginServices.AvailablePlugin
        Try
            plugs = PluginServices.FindPlugins(plugindir, "EzBackup.Interfaces.IPlugin")
            If plugs Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        ' Each plugin runs inside its own Try, so an exception from one does not stop the others
        ' from running.
        For Each plug As PluginServices.AvailablePlugin In plugs
            Try
                PluginServices.ExceutePlugin(plug)
            Catch ex As Exception

            End Try

        Next

    End Sub

#End Region


#Region " Search "

    ''' <summary>
    ''' Rebuilds the menu every time it opens. With no items or no selection the menu is left with
    ''' no items, so "Show Details" appears only for a selected entry.
    ''' </summary>
    Private Sub LBSearchValues_Openning(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)


        LBSearchValues.ContextMenuStrip.Items.Clear()
        If LBSearchValues.Items.Count = 0 Then
            Exit Sub
        End If

        If LBSearchValues.SelectedItem Is Nothing Then
            Exit Sub
        End If

        Dim ItemMnu As ToolStripItem = LBSearchValues.ContextMenuStrip.Items.Add("Show Details", Nothing, AddressOf ShowSearchDetails_Click)

        ItemMnu.Tag = LBSearchValues.SelectedItem

    End Sub
    ''' <summary>
    ''' Works from the list's current selection rather than the menu item's Tag. Only entries whose
    ''' text contains "report file:" (in any letter case) do anything.
    ''' </summary>
    Public Sub ShowSearchDetails_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim SelectedIteam As Object = LBSearchValues.SelectedItem

        If SelectedIteam.ToString.ToLower.Contains("report file:") Then

            Dim ReportFile = SelectedIteam.ToString
            Dim Fields As String()
            ' The report path is expected after the first tab. An entry without a tab has only one
            ' field, so Fields(1) would throw.
            Fields = ReportFile.Split(vbTab)

            If Fields(1) Is Nothing Then
                Exit Sub
            End If
            Dim proc As Process = New Process()
            Process.Start("notepad.exe", Fields(1))

        End If

    End Sub

    ''' <summary>
    ''' Locks the form to one drive. The combo box gets a single entry, and the drive selection,
    ''' block insert and export controls are hidden.
    ''' </summary>
    Public Sub ViewLimitedDriveData(ByVal drive As DiskDrive)

        'this function calls by explore class

        CBDevices.Items.Clear()
        CBDevices.Items.Add(drive.ToString)
        CBDevices.Tag = drive 'drives
        ' drivesList must be loaded before SelectedIndex is set. SelectedIndexChanged finds the
        ' drive by matching its text in this list.
        drivesList = DiskDrive.GetDiskDrives(AppType, True)

        PanelSelectDevice.BringToFront()

        ' Items.Clear reset the selection to -1, so setting it to 0 always raises
        ' SelectedIndexChanged, and the form loads its data before Show.
        CBDevices.SelectedIndex = 0

        CBDevices.Visible = False
        DriveToolStripMenuItem.Visible = False
        InsertBlockToolStripMenuItem.Visible = False
        ExportToolStripMenuItem.Visible = False

        Me.Show()

    End Sub

#End Region


#Region "View Information"

    Private Sub VScrollBar1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub RTBOffset_VScroll(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Always starts from offset 0 and shows exactly one sector, since both the view size and the
    ''' data size are set to BytesPerSector.
    ''' </summary>
    Private Sub ViewElteRaPhysicalDeviceData(ByVal drive As DiskDrive)

        DriveToolStripMenuItem.Tag = drive

        ViewInfo.SymbolicName = drive.SymbolicName

        ViewInfo.Offset = 0UL

        ViewInfo.DataSize = drive.BytesPerSector 'SectorSize

        ViewInfo.DataSizeToView = drive.BytesPerSector

        ViewInfo.GridSize = Enums.GridSize.ONE_BYTE

        ViewInfo.MaxCapacity = drive.Capacity
        ''' next two lines are essential
        ViewInfo.drive = drive
        ViewInfo.OffsetDisplayMode = DataTypes.DisplayType.HexaDecimalBased

        Me.ViewDeviceData(ViewInfo, drive)

    End Sub

    ''' <summary>
    ''' Unlike the "duplidisk" path, this keeps the current Offset and DataSizeToView. The selection
    ''' handler has already reset the offset to 0 before calling here.
    ''' </summary>
    Private Sub ViewPhysicalDeviceData(ByVal drive As DiskDrive)



        DriveToolStripMenuItem.Tag = drive

        ViewInfo.SymbolicName = drive.SymbolicName

        ViewInfo.DeviceName = drive.ToString

        ViewInfo.DataSize = drive.BytesPerSector 'SectorSize

        ViewInfo.GridSize = Enums.GridSize.ONE_BYTE

        ViewInfo.MaxCapacity = drive.Capacity
        ''' next two lines are essential
        ViewInfo.drive = drive
        ViewInfo.OffsetDisplayMode = DataTypes.DisplayType.HexaDecimalBased

        Me.ViewDeviceData(ViewInfo, drive)

    End Sub

    Private Sub ViewVolumeInformation_Click(ByVal sender As Object, ByVal e As EventArgs)

        sender.GetType()
        Dim tsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

    End Sub

    ''' <summary>
    ''' Reads ViewInfo.DataSizeToView bytes at ViewInfo.Offset into DiskDataBuffer, using a
    ''' different reader for each data type. The drive argument is needed only for disk data, and
    ''' must then not be Nothing. The ViewInfo parameter hides the form field of the same name.
    ''' </summary>
    Private Sub ViewDeviceData(ByVal ViewInfo As DataTypes.VolumeInformation, Optional ByVal drive As DiskDrive = Nothing)

        Dim ValueSize As Integer

        Select Case ViewInfo.DataType

            Case DataTypes.ViewDataTypes.DiskData

                UpdateDeviceInformation()

                'Read the device 
                If drive.SymbolicName.ToLower.Contains("duplidisk") Then
                    ' Drives whose symbolic name contains "duplidisk" (in any letter case) use
                    ' their own reader, which takes the whole buffer instead of its first element.
                    ValueSize = ReadElteRaDiskData(drive, ViewInfo.Offset, DiskDataBuffer, ViewInfo.DataSizeToView)
                Else
                    ValueSize = ReadDiskData(drive.SymbolicName, ViewInfo.Offset, DiskDataBuffer(0), ViewInfo.DataSizeToView)
                End If

            Case DataTypes.ViewDataTypes.VolumeData

                UpdateLogicalDeviceInfo()

                'Read the device 
                ValueSize = ReadVolumeData(ViewInfo.SymbolicName, ViewInfo.Offset, DiskDataBuffer(0), ViewInfo.DataSizeToView)

            Case DataTypes.ViewDataTypes.FileData


                UpdateFileInfo()
                ' Only the file read is guarded. On an exception the message is shown and nothing
                ' is displayed.
                Try

                    ValueSize = ReadFileData_A(ViewInfo.SymbolicName, ViewInfo.Offset, DiskDataBuffer(0), ViewInfo.DataSizeToView)

                    If ValueSize = 0 Then

                    Else
                        '  Continue seraching

                    End If

                Catch ex As Exception

                    MsgBox(ex.Message)
                    Exit Sub


                End Try
        End Select

        ' if success reading

        If ValueSize = 0 Then

            ' A return value of 0 is treated as a successful read. Any other value leaves the grid
            ' showing its previous contents.
            DisplayBuffer(DiskDataBuffer, ViewInfo)

        End If


    End Sub

    ''' <summary>
    ''' Moves forward by one view-sized step. The block number is recomputed from the new offset,
    ''' and GoTo_a_Block is left to redisplay.
    ''' </summary>
    Private Sub File_ButtonGoToNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Main_ButtonGoToNext.Click

        Dim Drive As DiskDrive = CType(DriveToolStripMenuItem.Tag, DiskDrive)

        ViewInfo.drive = Drive
        ViewInfo.buffer = DiskDataBuffer

        ViewInfo.UDSHexData = UDSHexDataMain

        ViewInfo.ListBox = LBDriveInfo

        ' Stops when the next step would reach or pass the capacity. For example, with capacity
        ' 1024 and view size 512, offset 0 moves to 512 (block 512 \ 512 = 1), but from 512, 512 +
        ' 512 >= 1024, so it stays.
        If ViewInfo.Offset + ViewInfo.DataSizeToView >= ViewInfo.MaxCapacity Then

            Exit Sub
        End If

        ViewInfo.Offset += ViewInfo.DataSizeToView
        ViewInfo.Block = ViewInfo.Offset \ ViewInfo.DataSize

        GoTo_a_Block(ViewInfo)

    End Sub

    ''' <summary>
    ''' Finds which drive owns the named volume and that volume's position in the drive's Volumes
    ''' list. It then takes the symbolic name and size for that position from DeviceLayout, which
    ''' must be ordered the same way. vol must be one of the listed volumes; otherwise drv stays
    ''' Nothing and reading its layout throws.
    ''' </summary>
    Public Sub ViewLogicalVolumeData(ByVal vol As String)

        UDSHexDataMain.Rows.Clear()
        
        LogicalToolStripMenuItem.Tag = Nothing

        Dim drv As DiskDrive = Nothing

        Dim VolIndex As Integer = 0

        For Each drive As DiskDrive In drivesList

            VolIndex = 0

            For Each Volume As String In drive.Volumes

                If Volume = vol Then '(Hard Disk 1  (Partition #1)(G)

                    LogicalToolStripMenuItem.Tag = drive.DeviceLayout.DeviceName(VolIndex)

                    drv = drive

                    ' Leaves both loops at once, so drv and VolIndex keep the values of the
                    ' matching volume.
                    GoTo exitLoop

                End If

                VolIndex = VolIndex + 1

            Next

        Next

exitLoop:

        '  Display data

        ViewInfo.Volume = vol
        ViewInfo.Volume_Index = VolIndex

        DriveToolStripMenuItem.Tag = drv
        ' The offset is not reset here. Callers such as SelectedIndexChanged set ViewInfo.Offset
        ' to 0 first.
        ViewInfo.SymbolicName = drv.DeviceLayout.SymbolicName(VolIndex)

        ViewInfo.DataSize = drv.BytesPerSector

        ViewInfo.GridSize = Enums.GridSize.ONE_BYTE

        ViewInfo.MaxCapacity = drv.DeviceLayout.Size(VolIndex)

        ''' next two lines are essential
        ViewInfo.drive = drv

        ViewInfo.OffsetDisplayMode = DataTypes.DisplayType.HexaDecimalBased

        ViewDeviceData(ViewInfo, drv)

    End Sub

    ''' <summary>
    ''' Does nothing for a path that does not exist. It does not set DataType, so the file is read
    ''' only when ViewInfo.DataType is already FileData.
    ''' </summary>
    Private Sub ViewFileData(ByVal FileName As String)


        If File.Exists(FileName) = False Then

            Exit Sub
        End If

        ViewInfo.SymbolicName = FileName

        Dim FileInfo As IO.FileInfo = New IO.FileInfo(ViewInfo.SymbolicName)

        Dim FileVersionInfo As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(ViewInfo.SymbolicName)

        ' The file length caps forward navigation, the same role a drive's capacity has for disks.
        ViewInfo.MaxCapacity = FileInfo.Length

        ViewDeviceData(ViewInfo)

    End Sub

#End Region

#Region "Change Devices"

    ''' <summary>
    ''' Divides by 2^30 and keeps one decimal place. For example, 500107862016 bytes gives 465.76,
    ''' shown as "465.8 GB".
    ''' </summary>
    Public Function GetValueInGB(ByVal value As ULong) As String

        Dim GBValue As Double = value / 1073741824

        GetValueInGB = Format(GBValue, "#0.0") + " GB"

    End Function

    ''' <summary>
    ''' Switches to whole-disk mode. It lists the non-virtual drives, resets the position to the
    ''' start and disables the cluster controls, which apply only to volumes.
    ''' </summary>
    Private Sub PhysicalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PhysicalToolStripMenuItem.Click

        'no need to check with second hard-disk blocks because of second harddisk might be splitted in to 1 partition on 2 drive letters.

        CBDevices.Items.Clear()

        For Each device As DiskDrive In drivesList
            'hide the virutal drives from GUI

            If device.Virtual = True Then
                Continue For
            Else
                CBDevices.Items.Add(device.ToString)
            End If

        Next

        ViewInfo.DataType = DataTypes.ViewDataTypes.DiskData
        ViewInfo.Offset = 0UL
        ViewInfo.Block = 0UL
        'if this is chnaged backup event must reassigned it to 0

        GBDrive_FileName.Text = "Physical Device"
        CBDevices.Enabled = True
        GBDeviceInfo.Text = "Device Information"

        LBDriveInfo.Items.Clear()

        PhysicalToolStripMenuItem.Checked = True
        LogicalToolStripMenuItem.Checked = False
        ClusterToolStripMenuItem.Enabled = False
        ToolStripSectorvsCluster.Enabled = False

        ' Reselecting item 0 after Items.Clear always raises SelectedIndexChanged. With no
        ' non-virtual drives the combo box is empty and this line throws.
        CBDevices.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Switches to volume mode. It lists every non-empty volume name from all drives, enables the
    ''' cluster controls, and reselects item 0 to load the first volume.
    ''' </summary>
    Private Sub LogicalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LogicalToolStripMenuItem.Click

        CBDevices.Items.Clear()
        For Each drive As DiskDrive In drivesList

            For Each Volume As String In drive.Volumes

                If Volume <> "" Then
                    CBDevices.Items.Add(Volume)
                End If
            Next
        Next

        ViewInfo.DataType = DataTypes.ViewDataTypes.VolumeData
        ViewInfo.Offset = 0UL
        ViewInfo.Block = 0UL

        GBDrive_FileName.Text = "Logical Volume"
        CBDevices.Enabled = True
        GBDeviceInfo.Text = "Volume Information"

        LBDriveInfo.Items.Clear()

        PhysicalToolStripMenuItem.Checked = False
        LogicalToolStripMenuItem.Checked = True
        ClusterToolStripMenuItem.Enabled = True
        ToolStripSectorvsCluster.Text = "C"
        ToolStripSectorvsCluster.Enabled = True

        CBDevices.SelectedIndex = 0

    End Sub


    ''' <summary>
    ''' Each new selection restarts at offset 0 and reconnects ViewInfo to the main grid, data
    ''' source, buffer and info list. The cluster menu is disabled first and turned back on only for
    ''' volumes.
    ''' </summary>
    Private Sub CBDevices_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CBDevices.SelectedIndexChanged
        ClusterToolStripMenuItem.Enabled = False
        ViewInfo.Offset = 0UL
        ViewInfo.Block = 0UL


        ViewInfo.ugr = ugrHexEditor
        ViewInfo.UDSHexData = UDSHexDataMain

        ViewInfo.OffsetSize = OffsetSize
        ViewInfo.AsciiDatatSize = AsciiDatatSize

        ViewInfo.buffer = DiskDataBuffer

        ViewInfo.ListBox = LBDriveInfo

        Dim drive As DiskDrive = Nothing

        ' Only physical-disk entries match a drive's text. For volumes and files, drive stays
        ' Nothing, which those branches never use.
        For Each dev As DiskDrive In drivesList
            If dev.ToString = CBDevices.Text Then
                CBDevices.Tag = dev
                drive = dev

            End If
        Next

        ' In disk mode a matching drive is required, since drive.Capacity is read at once.
        Select Case ViewInfo.DataType
            Case DataTypes.ViewDataTypes.DiskData
                ViewInfo.MaxCapacity = drive.Capacity
                If drive.SymbolicName.ToLower.Contains("duplidisk") Then
                    ViewElteRaPhysicalDeviceData(drive)
                Else
                    ViewPhysicalDeviceData(drive)
                End If


            Case DataTypes.ViewDataTypes.VolumeData  'Logical

                ViewLogicalVolumeData(CBDevices.Text)
                ClusterToolStripMenuItem.Enabled = True
            Case DataTypes.ViewDataTypes.FileData

                ViewFileData(CBDevices.Text)
        End Select

        ' Bookmarks and search highlights are rebuilt only after the new data has been read, so
        ' they apply to the device now being shown.
        LBBookMarks.Items.Clear()
        ViewInfo.LBSearchValues.Items.Clear()

        AssignBookMarks(ViewInfo)
        PopulateBookMarksListBox(ViewInfo)
        HighLightAllSearchResults(ViewInfo)

    End Sub

#End Region

#End Region

#Region " "

    ''' <summary>
    ''' Recent files come from HKLM under Software\SOLROTIA\HexEditor\Recent Files\ and the given
    ''' category; any failure leaves the menu empty.
    ''' </summary>
    Private Sub ListRecentFiles(ByVal Category As String)

        ' Both variables start at the HKLM root and are replaced by the opened subkeys.
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim SubKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine

        RecentFileToolStripMenuItem.DropDownItems.Clear()
        Dim cnt As Integer
        Dim ValueNames As String
        Dim FileName As String
        Try
            ' The key is opened read-only; a failure here is caught below.
            key = key.OpenSubKey("Software\SOLROTIA\HexEditor\Recent Files\", False)
            SubKey = key.OpenSubKey(Category, False)
            ' A missing category key leaves the menu empty; only the parent key is closed before
            ' returning.
            If SubKey Is Nothing Then
                key.Close()
                Exit Sub
            End If

            cnt = 0
            For Each ValueNames In SubKey.GetValueNames
                FileName = CStr(SubKey.GetValue(ValueNames))
                ' Any "@" characters are removed from the displayed name. The Tag holds the
                ' entry's zero-based position in GetValueNames order, the only per-item value the
                ' shared LoadRecentOpenedFile handler gets from its sender.
                Dim tsmi As ToolStripItem = RecentFileToolStripMenuItem.DropDownItems.Add(FileName.Replace("@", ""), Nothing, AddressOf LoadRecentOpenedFile)
                tsmi.Tag = cnt
                cnt = cnt + 1
            Next
        Catch ex As Exception

        End Try

        SubKey.Close()
        If key IsNot Nothing Then
            key.Close()
        End If

    End Sub

#End Region

End Class
