Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.DataTypes

''' <summary>
''' The hex views' shared routines: a view (VolumeInformation) names its source (disk, volume or
''' file: DataType and SymbolicName), the window shown (Offset, DataSizeToView), its buffer and the
''' controls that show it (UDSHexData/ugr, ListBox, BookMarkListBox, LBSearchValues). HexEditor and
''' FilesOpertaion call these with their views.
''' </summary>
Partial Public Module GlobalModule

    ''' <summary>The grid's text colour, restored when a highlight is cleared.</summary>
    Public ugrDefualtColor As Color
    ''' <summary>Every source's bookmarks, saved to and loaded from the bookmarks file.</summary>
    Public HexBookMarks As DataTypes.HexBookMarks
    ''' <summary>The product whose drives the hex editor lists.</summary>
    Public AppType As Enums.ProductsType = Enums.ProductsType.HexEditor

    Private Const HEX_EDITOR_KEY As String = "Software\SOLROTIA\HexEditor\"
    Private Const BYTES_PER_ROW As Integer = 16

#Region "Reading and display"

    Private Function IsDiskView(ByVal ViewInfo As VolumeInformation) As Boolean
        Select Case ViewInfo.DataType
            Case ViewDataTypes.DiskData, ViewDataTypes.PhysicalDisk, ViewDataTypes.DiskDrive
                Return True
        End Select
        Return False
    End Function

    Private Function IsVolumeView(ByVal ViewInfo As VolumeInformation) As Boolean
        Select Case ViewInfo.DataType
            Case ViewDataTypes.VolumeData, ViewDataTypes.LogicalVolume, ViewDataTypes.Volume
                Return True
        End Select
        Return False
    End Function

    ''' <summary>Reads size bytes at offset of the view's source into buffer; 0 on success.</summary>
    Private Function ReadSource(ByVal ViewInfo As VolumeInformation, ByVal offset As ULong, ByRef buffer() As Byte, ByVal size As UInteger) As Integer
        If buffer Is Nothing OrElse buffer.Length < size Then ReDim buffer(CInt(size) - 1)
        If IsDiskView(ViewInfo) Then
            Dim device As String = ViewInfo.SymbolicName
            If ViewInfo.drive IsNot Nothing AndAlso ViewInfo.drive.SymbolicName <> "" Then device = ViewInfo.drive.SymbolicName
            Return HexEditor.ReadDiskData(device, offset, buffer(0), size)
        ElseIf IsVolumeView(ViewInfo) Then
            Return HexEditor.ReadVolumeData(ViewInfo.SymbolicName, offset, buffer(0), size)
        End If
        Return HexEditor.ReadFileData_A(ViewInfo.SymbolicName, offset, buffer(0), size)
    End Function

    Private Function OwnerForm(ByVal ViewInfo As VolumeInformation) As Form
        If ViewInfo.Form IsNot Nothing Then Return ViewInfo.Form
        For Each ctl As Control In New Control() {ViewInfo.ugr, ViewInfo.ListBox, ViewInfo.BookMarkListBox, ViewInfo.LBSearchValues}
            If ctl IsNot Nothing AndAlso ctl.FindForm() IsNot Nothing Then Return ctl.FindForm()
        Next
        Return Nothing
    End Function

    ''' <summary>Shows Buffer in the view's grid through the form that owns the view.</summary>
    Public Sub LoadHexEditorData(ByRef Buffer As Byte(), ByVal offset As ULong, ByRef ViewInfo As VolumeInformation)
        Dim owner As Form = OwnerForm(ViewInfo)
        If TypeOf owner Is HexEditor Then
            DirectCast(owner, HexEditor).FillHexEditorData(Buffer, ViewInfo, ViewInfo.UDSHexData)
        ElseIf TypeOf owner Is FilesOpertaion Then
            DirectCast(owner, FilesOpertaion).LoadHexEditorData(Buffer, offset, ViewInfo)
        End If
    End Sub

    ''' <summary>Reads the window at ViewInfo.Offset and shows it with its bookmarks and search hits.</summary>
    Public Sub GoTo_a_Block(ByRef ViewInfo As VolumeInformation)
        If ViewInfo.DataSizeToView = 0 Then ViewInfo.DataSizeToView = ViewInfo.DataSize
        If ReadSource(ViewInfo, ViewInfo.Offset, ViewInfo.buffer, ViewInfo.DataSizeToView) <> 0 Then Exit Sub
        LoadHexEditorData(ViewInfo.buffer, ViewInfo.Offset, ViewInfo)
        AssignBookMarks(ViewInfo)
        HighLightAllSearchResults(ViewInfo)
        If IsDiskView(ViewInfo) Then
            UpdateDeviceInformation(ViewInfo, "")
        ElseIf IsVolumeView(ViewInfo) Then
            UpdateLogicalDeviceInfo(ViewInfo)
        End If
    End Sub

    Public Sub ViewDeviceData(ByRef ViewInfo As VolumeInformation, ByVal drive As DiskDrive)
        If drive IsNot Nothing Then ViewInfo.drive = drive
        GoTo_a_Block(ViewInfo)
    End Sub

    ''' <summary>Shows the view's disk (ViewInfo.drive) from the view's offset.</summary>
    Public Sub ViewPhysicalDeviceData(ByRef ViewInfo As VolumeInformation)
        ViewInfo.SymbolicName = ViewInfo.drive.SymbolicName
        ViewInfo.DeviceName = ViewInfo.drive.ToString
        GoTo_a_Block(ViewInfo)
    End Sub

    ''' <summary>Shows volume Volume_Index of the view's disk from the view's offset.</summary>
    Public Sub ViewLogicalVolumeData(ByRef ViewInfo As VolumeInformation)
        Dim layout As DeviceLayOut = ViewInfo.drive.DeviceLayOut
        ViewInfo.SymbolicName = layout.DeviceName(ViewInfo.Volume_Index)
        ViewInfo.MaxCapacity = CULng(layout.Size(ViewInfo.Volume_Index)) * CULng(ViewInfo.drive.BytesPerSector)
        GoTo_a_Block(ViewInfo)
    End Sub

    Private Sub Show(ByVal ViewInfo As VolumeInformation, ByVal ParamArray lines() As String)
        If ViewInfo.ListBox Is Nothing Then Exit Sub
        ViewInfo.ListBox.Items.Clear()
        ViewInfo.ListBox.Items.AddRange(lines)
    End Sub

    Private Function SizeText(ByVal size As Double) As String
        Dim units() As String = {"Bytes", "KB", "MB", "GB", "TB"}
        Dim u As Integer = 0
        While size >= 1024 AndAlso u < units.Length - 1
            size /= 1024
            u += 1
        End While
        Return If(u = 0, String.Format("{0} {1}", size, units(u)), String.Format("{0:0.00} {1}", size, units(u)))
    End Function

    Public Sub UpdateDeviceInformation(ByVal ViewInfo As VolumeInformation, ByVal Title As String)
        Dim blockSize As ULong = If(ViewInfo.DataSize = 0UI, 512UL, CULng(ViewInfo.DataSize))
        Show(ViewInfo, _
             If(Title = "", ViewInfo.DeviceName, Title & ": " & ViewInfo.DeviceName), _
             String.Format("Block Size: {0}{1} (0x{2:X})", vbTab, blockSize, blockSize), _
             String.Format("View  Size: {0}{1} (0x{2:X})", vbTab, ViewInfo.DataSizeToView, ViewInfo.DataSizeToView), _
             String.Format("Offset: {0}{0}{1:0000000000} (0x{1:X})", vbTab, ViewInfo.Offset), _
             String.Format("Block: {0}{0}{1:0000000000} (0x{1:X})", vbTab, ViewInfo.Offset \ blockSize), _
             String.Format("Max Blocks: {0}{1:0000000000} (0x{1:X})", vbTab, ViewInfo.MaxCapacity \ blockSize), _
             String.Format("Capacity: {0}{0}{1}", vbTab, SizeText(ViewInfo.MaxCapacity)))
    End Sub

    Public Sub UpdateLogicalDeviceInfo(ByVal ViewInfo As VolumeInformation)
        Dim blockSize As ULong = If(ViewInfo.DataSize = 0UI, 512UL, CULng(ViewInfo.DataSize))
        Show(ViewInfo, _
             String.Format("Volume:{0}{1}", vbTab, If(ViewInfo.Volume, ViewInfo.SymbolicName)), _
             String.Format("Device Name:{0}{1}", vbTab, ViewInfo.SymbolicName), _
             String.Format("Sector Size :{0}{1} (0x{2:X})", vbTab, blockSize, blockSize), _
             String.Format("View Size:{0}{0}{1} (0x{1:X})", vbTab, ViewInfo.DataSizeToView), _
             String.Format("Offset:{0}{0}{1:0000000000} (0x{1:X})", vbTab, ViewInfo.Offset), _
             String.Format("Block #:{0}{0}{1} (0x{1:X})", vbTab, ViewInfo.Offset \ blockSize), _
             String.Format("Size:{0}{0}{1}", vbTab, SizeText(ViewInfo.MaxCapacity)))
    End Sub

    Public Sub UpdateFileInfo(ByRef ViewInfo As VolumeInformation)
        Dim info As New FileInfo(ViewInfo.SymbolicName)
        If Not info.Exists Then Exit Sub
        ViewInfo.MaxCapacity = CULng(info.Length)
        Show(ViewInfo, _
             String.Format("File:{0}{0}{1}", vbTab, info.Name), _
             String.Format("Length:{0}{0}{1}", vbTab, SizeText(info.Length)), _
             String.Format("Creation Time:{0}{1}", vbTab, info.CreationTime), _
             String.Format("Last Modified:{0}{1}", vbTab, info.LastWriteTime), _
             String.Format("Version:{0}{0}{1}", vbTab, FileVersionInfo.GetVersionInfo(info.FullName).FileVersion))
    End Sub

    Public Sub UpdateFolderInfo(ByVal ViewInfo As VolumeInformation)
        Dim info As New DirectoryInfo(ViewInfo.SymbolicName)
        If Not info.Exists Then Exit Sub
        Dim files As FileInfo() = info.GetFiles("*", SearchOption.AllDirectories)
        Dim total As Long = 0
        For Each f As FileInfo In files
            total += f.Length
        Next
        Show(ViewInfo, _
             String.Format("Folder:{0}{0}{1}", vbTab, info.FullName), _
             String.Format("Files:{0}{0}{1}", vbTab, files.Length), _
             String.Format("Folders:{0}{0}{1}", vbTab, info.GetDirectories("*", SearchOption.AllDirectories).Length), _
             String.Format("Size:{0}{0}{1}", vbTab, SizeText(total)), _
             String.Format("Creation Time:{0}{1}", vbTab, info.CreationTime), _
             String.Format("Last Modified:{0}{1}", vbTab, info.LastWriteTime))
    End Sub

#End Region

#Region "View modes"

    ''' <summary>Shows the grid's offsets in the base the button names ("10" or "16").</summary>
    Public Sub ViewOffsetIn(ByRef ViewInfo As VolumeInformation, ByVal Base As String)
        If ViewInfo.ugr Is Nothing Then Exit Sub
        For Each row As UltraGridRow In ViewInfo.ugr.Rows
            Dim value As ULong = ViewInfo.Offset + CULng(row.Index * BYTES_PER_ROW)
            If Base = "10" Then
                row.Cells("Offset").Value = Format(value, "000000000#")
            Else
                row.Cells("Offset").Value = String.Format("0x{0}", Format(value, "X10"))
            End If
        Next
    End Sub

    ''' <summary>Groups each row's 16 bytes into cells of 1, 2, 4 or 8 bytes and shows the window again.</summary>
    Private Sub ViewIn(ByRef ViewInfo As VolumeInformation, ByVal Size As Enums.GridSize)
        ViewInfo.GridSize = Size
        Dim width As Integer = 1 << CInt(Size)
        If ViewInfo.ugr IsNot Nothing AndAlso ViewInfo.ugr.DisplayLayout.Bands.Count > 0 Then
            For Each column As UltraGridColumn In ViewInfo.ugr.DisplayLayout.Bands(0).Columns
                Dim index As Integer
                If Integer.TryParse(column.Key, index) Then column.Hidden = (index Mod width) <> 0
            Next
        End If
        If ViewInfo.buffer IsNot Nothing AndAlso ViewInfo.UDSHexData IsNot Nothing Then LoadHexEditorData(ViewInfo.buffer, ViewInfo.Offset, ViewInfo)
    End Sub

    Public Sub ViewInBytes(ByRef ViewInfo As VolumeInformation)
        ViewIn(ViewInfo, Enums.GridSize.Bytes)
    End Sub
    Public Sub ViewInWords(ByRef ViewInfo As VolumeInformation)
        ViewIn(ViewInfo, Enums.GridSize.Words)
    End Sub
    Public Sub ViewInLongs(ByRef ViewInfo As VolumeInformation)
        ViewIn(ViewInfo, Enums.GridSize.Longs)
    End Sub
    Public Sub ViewInQuads(ByRef ViewInfo As VolumeInformation)
        ViewIn(ViewInfo, Enums.GridSize.Quads)
    End Sub

    ''' <summary>Sets both views to the size the menu item holds in its Tag and checks only that item.</summary>
    Public Sub SelectViewSize(ByRef ViewInfo1 As VolumeInformation, ByRef ViewInfo2 As VolumeInformation, ByVal Menu As ToolStripMenuItem, ByVal Item As ToolStripMenuItem)
        ViewInfo1.DataSizeToView = CUInt(Item.Tag)
        ViewInfo2.DataSizeToView = CUInt(Item.Tag)
        ViewInfo1.DataSize = ViewInfo1.DataSizeToView
        ViewInfo2.DataSize = ViewInfo2.DataSizeToView
        For Each entry As ToolStripItem In Menu.DropDownItems
            If TypeOf entry Is ToolStripMenuItem Then DirectCast(entry, ToolStripMenuItem).Checked = entry Is Item
        Next
    End Sub

    ''' <summary>Asks for an offset or block and shows the window that holds it, marking its row.</summary>
    Public Sub GoToAddressRequest(ByRef ViewInfo As VolumeInformation)
        Dim answer As String = InputBox("Offset (decimal, or hex with 0x):", "Go to address", CStr(ViewInfo.Offset))
        If answer = "" Then Exit Sub
        Dim target As ULong
        If answer.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then
            target = Convert.ToUInt64(answer.Substring(2), 16)
        ElseIf Not ULong.TryParse(answer, target) Then
            Exit Sub
        End If
        If ViewInfo.MaxCapacity > 0 AndAlso target >= ViewInfo.MaxCapacity Then Exit Sub
        Dim window As ULong = If(ViewInfo.DataSizeToView = 0UI, 512UL, CULng(ViewInfo.DataSizeToView))
        ViewInfo.Offset = (target \ window) * window
        ViewInfo.Block = ViewInfo.Offset \ If(ViewInfo.DataSize = 0UI, 512UL, CULng(ViewInfo.DataSize))
        GoTo_a_Block(ViewInfo)
        HighLightOffset(ViewInfo, target, Color.Red)
    End Sub

    ''' <summary>The cell that shows the byte at offset, when it is in the window shown.</summary>
    Private Function CellOf(ByVal ViewInfo As VolumeInformation, ByVal offset As ULong) As UltraGridCell
        If ViewInfo.ugr Is Nothing OrElse offset < ViewInfo.Offset OrElse offset >= ViewInfo.Offset + ViewInfo.DataSizeToView Then Return Nothing
        Dim index As Integer = CInt(offset - ViewInfo.Offset)
        Dim rowIndex As Integer = index \ BYTES_PER_ROW
        Dim width As Integer = 1 << Math.Min(3, CInt(ViewInfo.GridSize))
        Dim column As Integer = ((index Mod BYTES_PER_ROW) \ width) * width
        If rowIndex >= ViewInfo.ugr.Rows.Count Then Return Nothing
        Return ViewInfo.ugr.Rows(rowIndex).Cells(CStr(column))
    End Function

    Private Sub HighLightOffset(ByVal ViewInfo As VolumeInformation, ByVal offset As ULong, ByVal color As Color)
        Dim cell As UltraGridCell = CellOf(ViewInfo, offset)
        If cell Is Nothing Then Exit Sub
        cell.Appearance.BackColor = color
        ViewInfo.ugr.ActiveRow = cell.Row
    End Sub

    ''' <summary>A colour of the hex editor's preferences (Colors key); red when none is set.</summary>
    Public Function GetColor(ByVal Name As String) As Color
        Dim value As Object = Nothing
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(HEX_EDITOR_KEY & "Preferences\Colors", False)
            If key IsNot Nothing Then value = key.GetValue(Name)
        End Using
        Dim text As String = CStr(value)
        If String.IsNullOrEmpty(text) Then Return Color.Red
        Dim argb As Integer
        If text.Length = 8 AndAlso Integer.TryParse(text, Globalization.NumberStyles.HexNumber, Nothing, argb) Then Return Color.FromArgb(argb)
        Return Color.FromName(text)
    End Function

    ''' <summary>Adds a pair of files to the recent list of a category (Recent Files key).</summary>
    Public Sub LogAsRecentFiles(ByVal File1 As String, ByVal File2 As String, ByVal Category As String)
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(HEX_EDITOR_KEY & "Recent Files\" & Category)
            Dim entry As String = If(File2 = "", File1, File1 & "@" & File2)
            For Each name As String In key.GetValueNames()
                If CStr(key.GetValue(name)) = entry Then Exit Sub
            Next
            key.SetValue(Now.ToString("yyyyMMddHHmmssfff"), entry)
        End Using
    End Sub

    ''' <summary>Opens the hex editor's manual (HelpPath) with the desktop's viewer.</summary>
    Public Sub ShowProductManual()
        If Not File.Exists(HelpPath) Then
            MsgBox("The manual " & HelpPath & " is not installed.")
            Exit Sub
        End If
        Process.Start(HelpPath)
    End Sub

#End Region

#Region "Bookmarks"

    Private Function BookmarkText(ByVal mark As Bookmark) As String
        Return String.Format("{0:0000000000} (0x{0:X}){1}{2:X}", mark.offset, vbTab, mark.value)
    End Function

    ''' <summary>Colours the cells of the window shown that hold a bookmark.</summary>
    Public Sub AssignBookMarks(ByRef ViewInfo As VolumeInformation)
        If ViewInfo.BookMarks Is Nothing Then Exit Sub
        For Each mark As Bookmark In ViewInfo.BookMarks
            Dim cell As UltraGridCell = CellOf(ViewInfo, mark.offset)
            If cell IsNot Nothing Then cell.Appearance.BackColor = GetColor("book mark")
        Next
    End Sub

    Public Sub PopulateBookMarksListBox(ByRef ViewInfo As VolumeInformation)
        If ViewInfo.BookMarkListBox Is Nothing Then Exit Sub
        ViewInfo.BookMarkListBox.Items.Clear()
        If ViewInfo.BookMarks Is Nothing Then Exit Sub
        For Each mark As Bookmark In ViewInfo.BookMarks
            ViewInfo.BookMarkListBox.Items.Add(BookmarkText(mark))
        Next
    End Sub

    ''' <summary>Bookmarks the byte the context menu was opened on (ViewInfo.PendingBookmark).</summary>
    Public Sub Add_BookMark(ByVal ViewInfo As VolumeInformation)
        If ViewInfo.BookMarks Is Nothing Then Exit Sub
        For Each mark As Bookmark In ViewInfo.BookMarks
            If mark.offset = ViewInfo.PendingBookmark.offset Then Exit Sub
        Next
        ViewInfo.BookMarks.Add(ViewInfo.PendingBookmark)
        PopulateBookMarksListBox(ViewInfo)
        AssignBookMarks(ViewInfo)
    End Sub

    ''' <summary>Removes the bookmark of the byte the context menu was opened on.</summary>
    Public Sub Delete_BookMark(ByVal ViewInfo As VolumeInformation)
        If ViewInfo.BookMarks Is Nothing Then Exit Sub
        For i As Integer = ViewInfo.BookMarks.Count - 1 To 0 Step -1
            If ViewInfo.BookMarks(i).offset = ViewInfo.PendingBookmark.offset Then ViewInfo.BookMarks.RemoveAt(i)
        Next
        Dim cell As UltraGridCell = CellOf(ViewInfo, ViewInfo.PendingBookmark.offset)
        If cell IsNot Nothing Then Clear_Cell_Background(cell)
        PopulateBookMarksListBox(ViewInfo)
    End Sub

    ''' <summary>Removes the bookmark selected in the view's bookmark list.</summary>
    Public Sub Remove_BookMark(ByRef ViewInfo As VolumeInformation)
        If ViewInfo.BookMarkListBox Is Nothing OrElse ViewInfo.BookMarks Is Nothing Then Exit Sub
        Dim index As Integer = ViewInfo.BookMarkListBox.SelectedIndex
        If index < 0 OrElse index >= ViewInfo.BookMarks.Count Then Exit Sub
        Dim cell As UltraGridCell = CellOf(ViewInfo, ViewInfo.BookMarks(index).offset)
        If cell IsNot Nothing Then Clear_Cell_Background(cell)
        ViewInfo.BookMarks.RemoveAt(index)
        PopulateBookMarksListBox(ViewInfo)
    End Sub

    Public Sub Clear_Cell_Background(ByVal Cell As UltraGridCell)
        Cell.Appearance.BackColor = Color.White
    End Sub

    ''' <summary>Shows the window that holds the bookmark selected in the list and marks its byte.</summary>
    Public Sub HighLightSelectedBookMark(ByRef ViewInfo As VolumeInformation)
        If ViewInfo.BookMarkListBox Is Nothing OrElse ViewInfo.BookMarks Is Nothing Then Exit Sub
        Dim index As Integer = ViewInfo.BookMarkListBox.SelectedIndex
        If index < 0 OrElse index >= ViewInfo.BookMarks.Count Then Exit Sub
        Dim target As ULong = ViewInfo.BookMarks(index).offset
        If target < ViewInfo.Offset OrElse target >= ViewInfo.Offset + ViewInfo.DataSizeToView Then
            Dim window As ULong = If(ViewInfo.DataSizeToView = 0UI, 512UL, CULng(ViewInfo.DataSizeToView))
            ViewInfo.Offset = (target \ window) * window
            GoTo_a_Block(ViewInfo)
        End If
        HighLightOffset(ViewInfo, target, GetColor("selected book mark"))
    End Sub

    Private Function DefaultBookMarksFile() As String
        Return GlobalFunctions.GetIntallDir(HEX_EDITOR_KEY) & "HexEdittorBookMarks.dat"
    End Function

    ''' <summary>Keeps the view's bookmarks under its source in Marks and writes them all to the file.</summary>
    Public Sub SaveHexEdittorBookMarks(ByVal ViewInfo As VolumeInformation, ByRef Marks As DataTypes.HexBookMarks, Optional ByVal FileName As String = "")
        If FileName = "" Then FileName = DefaultBookMarksFile()
        If Marks.AllBookMarks Is Nothing Then Marks.AllBookMarks = New List(Of Bookmarks)
        For i As Integer = Marks.AllBookMarks.Count - 1 To 0 Step -1
            If Marks.AllBookMarks(i).SymolicName = ViewInfo.SymbolicName Then Marks.AllBookMarks.RemoveAt(i)
        Next
        Dim entry As New Bookmarks
        entry.ObjectType = ViewInfo.DataType
        entry.SymolicName = ViewInfo.SymbolicName
        entry.ListOfBookMarks = New List(Of Bookmark)(If(ViewInfo.BookMarks, New List(Of Bookmark)))
        Marks.AllBookMarks.Add(entry)
        Using stream As New FileStream(FileName, FileMode.Create, FileAccess.Write)
            Call New BinaryFormatter().Serialize(stream, Marks)
        End Using
    End Sub

    ''' <summary>Reads the bookmarks file into Marks and gives the view the bookmarks of its source.</summary>
    Public Sub LoadHexEdittorBookMarks(ByRef ViewInfo As VolumeInformation, ByRef Marks As DataTypes.HexBookMarks, Optional ByVal FileName As String = "")
        If FileName = "" Then FileName = DefaultBookMarksFile()
        If File.Exists(FileName) Then
            Using stream As New FileStream(FileName, FileMode.Open, FileAccess.Read)
                Marks = CType(New BinaryFormatter().Deserialize(stream), DataTypes.HexBookMarks)
            End Using
        End If
        If Marks.AllBookMarks Is Nothing Then Marks.AllBookMarks = New List(Of Bookmarks)
        If ViewInfo.BookMarks Is Nothing Then ViewInfo.BookMarks = New List(Of Bookmark)
        For Each entry As Bookmarks In Marks.AllBookMarks
            If entry.SymolicName = ViewInfo.SymbolicName AndAlso entry.ListOfBookMarks IsNot Nothing Then
                ViewInfo.BookMarks.Clear()
                ViewInfo.BookMarks.AddRange(entry.ListOfBookMarks)
            End If
        Next
        PopulateBookMarksListBox(ViewInfo)
    End Sub

#End Region

#Region "Search"

    ''' <summary>The bytes a search looks for: the value (little-endian, its size) or the text.</summary>
    Private Function SearchPattern(ByVal Request As SearchRequest) As Byte()
        Select Case Request.SerachType
            Case Enums.SerachValues.value
                If Request.DataType = Enums.DataValues.Ascii Then Return New Byte() {CByte(Request.asciivalue And &HFF)}
                Dim size As Integer = 1 << CInt(Request.DataSize)
                Dim all As Byte() = BitConverter.GetBytes(Request.ValueToFind)
                Dim pattern(size - 1) As Byte
                Array.Copy(all, pattern, size)
                Return pattern
            Case Enums.SerachValues.stringvalue
                Return System.Text.Encoding.ASCII.GetBytes(If(Request.stringvalue, ""))
        End Select
        Return System.Text.Encoding.ASCII.GetBytes(If(Request.sequense, ""))
    End Function

    ''' <summary>
    ''' Asks what to find (HexEditor_Functions), searches the view's source from StartOffset to its
    ''' end and keeps the hits as the view's newest search; the hits in the window are highlighted.
    ''' </summary>
    Public Sub FindValue(ByRef ViewInfo As VolumeInformation, ByVal StartOffset As ULong)
        Dim finder As New HexEditor_Functions
        Dim request As New SearchRequest
        request.DeviceType = ViewInfo.DataType
        request.DevicePath = ViewInfo.SymbolicName
        request.CurrentOffset = StartOffset
        If CType(finder.SerachValue(request), DialogResult) <> DialogResult.OK Then Exit Sub

        Dim pattern As Byte() = SearchPattern(request)
        If pattern.Length = 0 Then Exit Sub
        Dim search As New Hex_Serach
        search.time = Now
        search.ValueToSerach = request.ValueToFind
        search.SearchRequest = request
        search.Items = New List(Of SerachItems)
        If ViewInfo.SerachRequest Is Nothing Then ViewInfo.SerachRequest = New List(Of Hex_Serach)
        ViewInfo.SerachRequest.Add(search)

        Dim chunk As UInteger = 65536
        Dim buffer(CInt(chunk) - 1) As Byte
        Dim offset As ULong = StartOffset
        Dim limit As ULong = ViewInfo.MaxCapacity
        If limit = 0 AndAlso File.Exists(ViewInfo.SymbolicName) Then limit = CULng(New FileInfo(ViewInfo.SymbolicName).Length)
        Dim maxHits As Long = If(request.Occurrances = Enums.Occurrances.First, 1, If(request.Occurrances = Enums.Occurrances.Number, CLng(request.NumberOfOccurances), Long.MaxValue))
        While offset < limit AndAlso search.Items.Count < maxHits
            Dim size As UInteger = CUInt(Math.Min(CULng(chunk), limit - offset))
            If ReadSource(ViewInfo, offset, buffer, size) <> 0 Then Exit While
            For i As Integer = 0 To CInt(size) - pattern.Length
                Dim found As Boolean = True
                For j As Integer = 0 To pattern.Length - 1
                    If buffer(i + j) <> pattern(j) Then found = False : Exit For
                Next
                If found Then
                    search.Items.Add(New SerachItems With {.offset = offset + CULng(i)})
                    If search.Items.Count >= maxHits Then Exit For
                End If
            Next
            If size <= CUInt(pattern.Length) Then Exit While
            offset += CULng(size - CUInt(pattern.Length) + 1UI)
        End While
        If request.Occurrances = Enums.Occurrances.Last AndAlso search.Items.Count > 1 Then
            Dim last As SerachItems = search.Items(search.Items.Count - 1)
            search.Items.Clear()
            search.Items.Add(last)
        End If

        ViewInfo.PendingSearch.SearchIndex = ViewInfo.SerachRequest.Count - 1
        If ViewInfo.LBSearchValues IsNot Nothing Then
            ViewInfo.LBSearchValues.Items.Add(String.Format("{0}{1}{2} found", search.time, vbTab, search.Items.Count))
        End If
        HighLightAllSearchResults(ViewInfo)
    End Sub

    ''' <summary>Colours the hits of the view's current search that lie in the window shown.</summary>
    Public Sub HighLightAllSearchResults(ByRef ViewInfo As VolumeInformation)
        If ViewInfo.SerachRequest Is Nothing OrElse ViewInfo.SerachRequest.Count = 0 Then Exit Sub
        Dim index As Integer = ViewInfo.PendingSearch.SearchIndex
        If index < 0 OrElse index >= ViewInfo.SerachRequest.Count Then index = ViewInfo.SerachRequest.Count - 1
        Dim search As Hex_Serach = ViewInfo.SerachRequest(index)
        If search.Items Is Nothing Then Exit Sub
        Dim size As Integer = Math.Max(1, SearchPattern(search.SearchRequest).Length)
        For Each hit As SerachItems In search.Items
            For k As Integer = 0 To size - 1
                Dim cell As UltraGridCell = CellOf(ViewInfo, hit.offset + CULng(k))
                If cell IsNot Nothing Then
                    cell.Appearance.ForeColor = GetColor("search value")
                    cell.Appearance.FontData.Bold = DefaultableBoolean.True
                End If
            Next
        Next
    End Sub

#End Region

End Module
