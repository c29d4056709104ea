' Lists the machine's non-virtual disks, draws the chosen disk's layout, and shows a clicked
' volume's bitmap as a grid of bytes. The bitmap is first dumped to a .hex file. Load fills the
' device list and sets the first selections, which raises the selection handlers. Device selection
' attaches click handlers to the volume labels in the drawn layout. A label click fills the shared
' ViewInfo record, reads the dumped file into DiskDataBuffer and passes both on for loading and
' display. Grid layout setup and the view-size combo both rebuild the columns: one Offset column
' plus MaxColumns data columns with hex captions.
Imports SOLROTIA.DataType

Imports System.Runtime.InteropServices

Public Class Volumes

    ''' <summary>
    ''' Filled on load; device selection finds the chosen entry by comparing each drive's ToString
    ''' with the combo text.
    ''' </summary>
    Public drivesList() As SOLROTIA.DataType.DiskDrive
#Region "EzImage DLL Headers"
    ''' <summary>
    ''' Fixed pixel width given to the Offset column in the grid.
    ''' </summary>
    Public Const OffsetSize As Integer = 110
    Public Const AsciiDatatSize As Integer = 60
    ''' <summary>
    ''' Native export that takes a device name and an output file name and returns an integer
    ''' status.
    ''' </summary>
    Declare Function BitMapDump_B Lib "EzImage" (ByVal DeviceName As String, ByVal BitMapFileName As String) As Integer
#End Region


    ''' <summary>
    ''' Shared view state: set by the selection and click handlers, read by the grid loader and the
    ''' info updater.
    ''' </summary>
    Public ViewInfo As SOLROTIA.DataType.DataTypes.VolumeInformation
    Public MaxColumns As Integer = 32
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 8193 bytes; bitmap reads use the first 8192.
    ''' </summary>
    Public DiskDataBuffer(8192) As Byte


    Private Sub Volumes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dd As SOLROTIA.DataType.DiskDrive
        drivesList = SOLROTIA.DataType.DiskDrive.GetDiskDrives(SOLROTIA.DataType.Enums.ProductsType.RecoveryWizard1, True)
        CBDevices.Items.Clear()
        For Each dd In drivesList
            ' Virtual drives are skipped, so combo positions can differ from drivesList positions;
            ' this is why selection matches by text.
            If dd.Virtual = False Then
                CBDevices.Items.Add(dd.ToString)
            End If
        Next
        ViewInfo.DataType = SOLROTIA.DataType.DataTypes.ViewDataTypes.Sector
        ViewInfo.Offset = 0
        ViewInfo.Block = 0
        GBDrive_FileName.Text = "Physical Device"
        CBDevices.Enabled = True
        GBDeviceInfo.Text = "Device Information"
        LBDriveInfo.Items.Clear()

        PhysicalToolStripMenuItem.Checked = True
        LogicalToolStripMenuItem.Checked = False
        ClusterToolStripMenuItem.Enabled = False

        ' Setting these indexes raises the SelectedIndexChanged handlers, so the view size is set
        ' and the first device is drawn before the window is shown.
        CBViewSize.SelectedIndex = 0
        CBDevices.SelectedIndex = 0
    End Sub

    Private Sub CBDevices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBDevices.SelectedIndexChanged
        Dim dsk As SOLROTIA.DataType.DiskDrive
        Dim dm As DiskManagerWizard

        ClusterToolStripMenuItem.Enabled = False
        ViewInfo.Offset = 0
        ViewInfo.Block = 0
        ViewInfo.ugr = ugrHexEditor
        dsk = New SOLROTIA.DataType.DiskDrive
        dm = New DiskManagerWizard
        ' Every drive is checked; if two drives had the same text, each would be drawn in turn and
        ' the last would stay in grpDisk0.Tag.
        For Each dsk In drivesList
            If dsk.ToString = CBDevices.Text Then

                dm.PopulateSelectedDisk(dsk, grpDisk0, SOLROTIA.DataType.DupliDisk5.ProductCategories.RecoveryWizard)
                grpDisk0.Tag = dsk

                ' Searches exactly three levels of child controls under grpDisk0; only controls
                ' whose name contains lblVolume get the click handler.
                For Each panelCtl As Control In grpDisk0.Controls
                    For Each layoutCtl As Control In panelCtl.Controls
                        For Each volumeCtl As Control In layoutCtl.Controls
                            If volumeCtl.Name.Contains("lblVolume") Then
                                AddHandler volumeCtl.MouseClick, AddressOf VolumeLabel_MouseClick
                            End If
                        Next
                    Next
                Next
            End If

        Next
    End Sub

    Private Sub VolumeLabel_MouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Tt As System.Type
        Tt = sender.GetType
        Dim v As EzUtilities.Utilities.Volume
        ' The clicked label's Tag must hold the Volume that the layout drew for it.
        v = sender.Tag

        Dim BitMapFile As String
        ' For example, VolumeID 3 gives the file name AppPath followed by VolumeBitMap_3.hex.
        BitMapFile = AppPath & "VolumeBitMap_" & v.VolumeID & ".hex"
        Dim DumpStatus As Integer

        DumpStatus = DumpVolumeBitMap(v.SymbolicName, BitMapFile)
        ' A status of 0 means the dump succeeded; any other value is shown in a message box and
        ' nothing is loaded.
        If DumpStatus = 0 Then
            ViewInfo.Offset = 0
            ViewInfo.SymbolicName = BitMapFile
            ViewInfo.ugr = ugrHexEditor
            ViewInfo.UDSHexData = UDSBitMap
            ViewInfo.ugrname = ugrHexEditor.Name
            ViewInfo.ListBox = LBDriveInfo
            ViewInfo.drive = grpDisk0.Tag
            ViewInfo.DataSizeToView = 8192
            ViewInfo.DataType = SOLROTIA.DataType.DataTypes.ViewDataTypes.BitMaps
            ViewInfo.DataSize = 8192
            ViewInfo.GridSize = SOLROTIA.DataType.Enums.GridSize.Bit_512
            ViewInfo.OffsetDisplayMode = SOLROTIA.DataType.DataTypes.DisplayType.DecValue
            ViewInfo.buffer = DiskDataBuffer
            ViewInfo.Volume_Index = v.VolumeID

            Dim i As Integer
            ' Passing buffer(0) by reference lets the read fill DiskDataBuffer from its first
            ' byte, up to DataSizeToView (8192) bytes starting at offset 0.
            i = HexEditor.ReadFileData_A(ViewInfo.SymbolicName, ViewInfo.Offset, ViewInfo.buffer(0), ViewInfo.DataSizeToView)
            Dim FileOperation As FilesOpertaion
            FileOperation = New FilesOpertaion
            ' Loads the buffer into the grid from index 0 using the settings just stored in
            ' ViewInfo, then refreshes the device information list.
            FileOperation.LoadBitMapData(ViewInfo.buffer, 0, ViewInfo)
            UpdateLogicalDeviceInfo(ViewInfo)
            Exit Sub
        Else
            MsgBox("Error Reading Bit Map -> " + CStr(DumpStatus))
        End If

    End Sub
    Private Sub ugrHexEditor_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrHexEditor.InitializeLayout
        e.Layout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        e.Layout.Bands(0).Override.BorderStyleFilterRow = Infragistics.Win.UIElementBorderStyle.None
        e.Layout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        e.Layout.Bands(0).Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        e.Layout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        e.Layout.Bands(0).Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None
        e.Layout.Bands(0).Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.Extended
        Try
            ' Any error while reading the grid's text colour is shown in a message box, and layout
            ' setup continues.
            ugrDefualtColor = ugrHexEditor.DisplayLayout.Appearance.ForeColor
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        e.Layout.SelectionOverlayColor = Color.Empty

        With e.Layout.Bands(0)
            .Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
            .Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
            .Override.SelectedRowAppearance.BorderColor = Color.Empty
        End With

        ' Always starts with 32 columns, whatever is selected in the view-size combo.
        ViewInfo.MaxColumns = 32
        ' The data columns get the keys "0" to "31", after the Offset column.
        UDSBitMap.Band.Columns.Clear()
        UDSBitMap.Band.Columns.Add("Offset")
        ugrHexEditor.DisplayLayout.Bands(0).Columns("Offset").Header.VisiblePosition = 0
        Dim i As Integer = 0
        For i = 0 To ViewInfo.MaxColumns - 1
            UDSBitMap.Band.Columns.Add(i)
        Next

        Dim sz As Integer

        sz = ugrHexEditor.Font.Size


        Dim w As Integer
        w = ugrHexEditor.Width
        ' The "/" division gives a Double that is rounded back to an Integer; for example, 810 /
        ' 32 = 25.3125 becomes 25 pixels.
        w = w / ViewInfo.MaxColumns

        For j As Integer = 0 To ViewInfo.MaxColumns - 1
            ugrHexEditor.DisplayLayout.Bands(0).Columns(j).Header.VisiblePosition = j + 1
        Next


        For Each c As Infragistics.Win.UltraWinGrid.UltraGridColumn In ugrHexEditor.DisplayLayout.Bands(0).Columns
            c.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            If c.Key = "Offset" Then
                c.Width = OffsetSize
                c.MinWidth = OffsetSize
                c.MaxWidth = OffsetSize
            Else

                c.Width = w
                c.MinWidth = w
                c.MaxWidth = w

                ' Only one-character keys get a leading zero: key "9" becomes "09", while key "31"
                ' becomes "1F".
                If c.Key.Length < 2 Then
                    c.Header.Caption = "0" + Hex(c.Key)
                Else
                    c.Header.Caption = Hex(c.Key)
                End If

            End If

            c.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Next
    End Sub

    ''' <summary>
    ''' Repeats the column rebuild from layout setup, using the chosen size instead of 32; the
    ''' band's border and selection settings are left as they are.
    ''' </summary>
    Private Sub CBViewSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBViewSize.SelectedIndexChanged
        ' The combo text must parse as an integer, or CInt throws.
        ViewInfo.MaxColumns = CInt(CBViewSize.Text)
        UDSBitMap.Band.Columns.Clear()
        UDSBitMap.Band.Columns.Add("Offset")
        ugrHexEditor.DisplayLayout.Bands(0).Columns("Offset").Header.VisiblePosition = 0
        Dim i As Integer = 0
        For i = 0 To ViewInfo.MaxColumns - 1
            UDSBitMap.Band.Columns.Add(i)
        Next

        Dim sz As Integer

        sz = ugrHexEditor.Font.Size


        Dim w As Integer
        w = ugrHexEditor.Width
        ' With a view size of 16 and a grid 800 pixels wide, each data column gets 50 pixels.
        w = w / ViewInfo.MaxColumns

        For j As Integer = 0 To ViewInfo.MaxColumns - 1
            ugrHexEditor.DisplayLayout.Bands(0).Columns(j).Header.VisiblePosition = j + 1
        Next


        For Each c As Infragistics.Win.UltraWinGrid.UltraGridColumn In ugrHexEditor.DisplayLayout.Bands(0).Columns
            c.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            If c.Key = "Offset" Then
                c.Width = OffsetSize
                c.MinWidth = OffsetSize
                c.MaxWidth = OffsetSize
            Else

                c.Width = w
                c.MinWidth = w
                c.MaxWidth = w

                If c.Key.Length < 2 Then
                    c.Header.Caption = "0" + Hex(c.Key)
                Else
                    c.Header.Caption = Hex(c.Key)
                End If

            End If
        Next

    End Sub

End Class
