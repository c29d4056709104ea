' Shows a modal window describing one disk: its number, GUID and signature, a decoded list of
' partition entries, a pie chart of partition sizes, host protected area figures, and the drive's
' identify data as a hex grid or a decoded table. A caller uses one of the two ViewProperties
' entry points. Each reads partition records one index at a time into a byte buffer, decodes fixed
' byte positions into PARTITION_INFORMATION values and feeds them to the list (and in
' ViewProperties_A, the chart) before calling ShowDialog. ViewProperties_A also fills the
' class-level Buffer with the pass-through identify result. That array is shared by the hex view,
' the offset toggle and LoadIDBuffer, so it has to be filled before ShowDialog, because Load sets
' the options that draw from it. Grid layout handlers size and order the columns, and a context
' menu on the decoded table lists bit meanings for rows flagged with details.
Imports SOLROTIA.DataType
Public Class Disk_Properties
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fixed pixel width of the hex grid's Offset column. AsciiDatatSize below is the starting and
    ''' minimum width of the AsciiData column.
    ''' </summary>
    Public Const OffsetSize As Integer = 100
    Public Const AsciiDatatSize As Integer = 100
    Const VOLUME_HEADER_HEIGHT As Integer = 14
    Const DISK_GROUPBOX_NAME As String = "grpDisk"
    Const DISK_CONTAINER_NAME As String = "grpContainerDisk"
    Const DISK_IMAGE_NAME As String = "picDisk"
    Const DISK_LAYOUT_NAME As String = "pnlLayoutDisk"
    Const VOLUME_LABEL_NAME As String = "lblVolume"
    Const VOLUME_HEADER_NAME As String = "lblHeader"
    Public Structure PartionsInformation
        Dim Partitions() As SOLROTIA.DataType.DataTypes.PARTITION_INFORMATION
    End Structure
    Public Columns As Integer = 16
    ''' <summary>
    ''' MaxColumns divides the hex grid's spare width among the byte columns, so with 16 columns
    ''' (keys 0 to 15) each gets one sixteenth.
    ''' </summary>
    Public MaxColumns As Integer = 16
    ''' <summary>
    ''' Set from the hex grid's fore color while its layout is being initialised.
    ''' </summary>
    Public ugrDefualtColor As Color
    ''' <summary>
    ''' Offset, size, grid kind and offset display mode passed with Buffer to
    ''' HexEditor.FillHexEditorData. osOffsetView_ValueChanged changes only the display mode.
    ''' </summary>
    Public ViewInfo As SOLROTIA.DataType.DataTypes.VolumeInformation = Nothing
    Public HexEditor As HexEditor = New HexEditor
    ''' <summary>
    ''' Holds 513 bytes (indices 0 to 512) and receives the pass-through identify result in
    ''' ViewProperties_A. The hex view, the offset toggle and LoadIDBuffer all read it from here.
    ''' </summary>
    Public Buffer(512) As Byte
 
    ''' <summary>
    ''' Fills the header fields and the partition list from the symbolic name only, then opens
    ''' modally. It builds no chart, HPA list or identify data. Its local Buffer hides the field, so
    ''' Me.Buffer keeps whatever it held before.
    ''' </summary>
    Public Sub ViewProperties(ByVal Disk As SOLROTIA.DataType.DiskDrive)
        '
        ' Store in buffer the First 512 Byte of Disk 
        '
        Dim PartitionCount As UInt32
        Dim DiskSignature As UInt32
        Dim Start As Integer
  
        Dim Buffer(512) As Byte
        Dim DriveLayOut As SOLROTIA.DataType.DataTypes.DRIVE_LAYOUT_INFORMATION = Nothing
        Dim Offset As UInt32 = 0

        Disk_Number.Text = Disk.DiskID
        TBDiskGuid.Text = Disk.Guid
        ' The first call uses index 0 and supplies the partition count and signature that size the
        ' loop below.
        GetDriveLayOutInformation(Disk.SymbolicName, PartitionCount, DiskSignature, Offset, Buffer(0))

        Start = CInt(PartitionCount)
        DriveLayOut.Signature = DiskSignature
        Disk_Signature.Text = DiskSignature
        DriveLayOut.PartitionCount = PartitionCount
        ' ReDim with the count as upper bound gives PartitionCount + 1 slots, and the loop fills
        ' slots 0 to PartitionCount − 1. With a count of zero the loop body never runs.
        ReDim DriveLayOut.PartitionEntry(PartitionCount)

        Dim PartitionInfo As New SOLROTIA.DataType.DataTypes.PARTITION_INFORMATION

        ' Each pass asks for one partition record by zero-based index, decodes it from Buffer and
        ' appends it to the list box.
        For i As Integer = 1 To DriveLayOut.PartitionCount

            GetDriveLayOutInformation(Disk.SymbolicName, PartitionCount, DiskSignature, CUInt(i - 1), Buffer(0))
            ' Bytes 0–27 of the record map to fields. Four-byte groups go through ConvertToLong
            ' for offset, size, hidden sectors and number; single bytes hold the type and three
            ' flags, and any non-zero flag byte becomes True.
            PartitionInfo.StartingOffsetLow = ConvertToLong(Buffer(0), Buffer(1), Buffer(2), Buffer(3))
            PartitionInfo.StartingOffsetHigh = ConvertToLong(Buffer(4), Buffer(5), Buffer(6), Buffer(7))

            PartitionInfo.PartitionSizeLow = ConvertToLong(Buffer(8), Buffer(9), Buffer(10), Buffer(11))
            PartitionInfo.PartitionSizeHigh = ConvertToLong(Buffer(12), Buffer(13), Buffer(14), Buffer(15))

            PartitionInfo.HiddenSectors = ConvertToLong(Buffer(16), Buffer(17), Buffer(18), Buffer(19))
            PartitionInfo.PartitionNumber = ConvertToLong(Buffer(20), Buffer(21), Buffer(22), Buffer(23))

            PartitionInfo.PartitionType = Buffer(24)
            PartitionInfo.BootIndicator = Convert.ToBoolean(Buffer(25))

            PartitionInfo.RecognizePartition = Convert.ToBoolean(Buffer(26))
            PartitionInfo.RewritePartition = Convert.ToBoolean(Buffer(27))

            DriveLayOut.PartitionEntry(i - 1) = PartitionInfo
            AddPartitionInformation(i, PartitionInfo)
        Next
        ' ShowDialog blocks until the window closes, so the caller resumes only after the user
        ' dismisses it.
        Me.ShowDialog()

    End Sub


    ''' <summary>
    ''' Reads the layout through either the ElteRa descriptor or the symbolic name. It then fills the
    ''' chart, the HPA list and the identify buffer before opening modally.
    ''' </summary>
    Public Sub ViewProperties_A(ByVal Disk As SOLROTIA.DataType.DiskDrive)
        Dim j As Integer

        ' Two-column table (Label, Space), filled with one row per partition and bound to the pie
        ' chart by LoadChart.
        Dim MyPatritions As New DataTable
        Dim PartitionCount As UInt32

        MyPatritions.Columns.Clear()
        MyPatritions.Rows.Clear()

        Dim Buffer(512) As Byte
        Dim ElteRaBuffer As Byte() = New Byte(1024) {}
        Dim DriveLayOut As SOLROTIA.DataType.DataTypes.DRIVE_LAYOUT_INFORMATION = Nothing
        Dim DiskSignature As UInt32
        Dim Offset As UInt32 = 0

        Dim Start As Integer
        Dim PartitionInfo As New SOLROTIA.DataType.DataTypes.PARTITION_INFORMATION

        '
        ' Store in buffer the First 512 Byte of Disk 
        '
        Disk_Number.Text = Disk.DiskID
        TBDiskGuid.Text = Disk.Guid

        ' The "ElteRa4P" device takes its layout from a descriptor buffer of 1025 bytes rather than
        ' from the symbolic name. Its signature is also written back to Disk.DiskSignature.
        Select Case Disk.SymbolicName
            Case "ElteRa4P"
                ' For this device the count comes from the device layout's Units instead of the
                ' layout query. The descriptor read fills ElteRaBuffer once, and every partition
                ' is then decoded from that same buffer.
                PartitionCount = Disk.DeviceLayOut.Units
                SOLROTIA.DataType.DiskDrive.ReadDeviceDescriptorInfo(Disk.ElteRaInfo.device, Disk.ElteRaInfo.Adapter, Disk.ElteRaInfo.Channel, Disk.ElteRaInfo.Port, ElteRaBuffer)
                GetElteRaDriveLayOutInformation(ElteRaBuffer(0), 0, DiskSignature, Buffer(0))
                Disk.DiskSignature = DiskSignature
            Case Else
                ' Every other device uses the same index-0 layout query as ViewProperties.
                GetDriveLayOutInformation(Disk.SymbolicName, PartitionCount, DiskSignature, Offset, Buffer(0))
        End Select

        Start = CInt(PartitionCount)

        DriveLayOut.Signature = DiskSignature
        Disk_Signature.Text = DiskSignature
        DriveLayOut.PartitionCount = PartitionCount
        ReDim DriveLayOut.PartitionEntry(PartitionCount)

        MyPatritions.Columns.Add("Label", GetType(String))
        MyPatritions.Columns.Add("Space", GetType(Int32))

        ' Both paths write the record into Buffer, so the decoding below is shared and only the
        ' source of the record depends on the device.
        For j = 1 To DriveLayOut.PartitionCount
            Select Case Disk.SymbolicName
                Case "ElteRa4P"
                    GetElteRaDriveLayOutInformation(ElteRaBuffer(0), j - 1, DiskSignature, Buffer(0))
                Case Else
                    GetDriveLayOutInformation(Disk.SymbolicName, PartitionCount, DiskSignature, CUInt(j - 1), Buffer(0))
            End Select
            ' Same byte positions as in ViewProperties, so a change to the record layout has to be
            ' made in both loops.
            PartitionInfo.StartingOffsetLow = ConvertToLong(Buffer(0), Buffer(1), Buffer(2), Buffer(3))
            PartitionInfo.StartingOffsetHigh = ConvertToLong(Buffer(4), Buffer(5), Buffer(6), Buffer(7))

            PartitionInfo.PartitionSizeLow = ConvertToLong(Buffer(8), Buffer(9), Buffer(10), Buffer(11))
            PartitionInfo.PartitionSizeHigh = ConvertToLong(Buffer(12), Buffer(13), Buffer(14), Buffer(15))

            PartitionInfo.HiddenSectors = ConvertToLong(Buffer(16), Buffer(17), Buffer(18), Buffer(19))
            PartitionInfo.PartitionNumber = ConvertToLong(Buffer(20), Buffer(21), Buffer(22), Buffer(23))

            PartitionInfo.PartitionType = Buffer(24)
            PartitionInfo.BootIndicator = Convert.ToBoolean(Buffer(25))

            PartitionInfo.RecognizePartition = Convert.ToBoolean(Buffer(26))
            PartitionInfo.RewritePartition = Convert.ToBoolean(Buffer(27))

            DriveLayOut.PartitionEntry(j - 1) = PartitionInfo
            ' The chart value is the low 32 bits of the size divided by 4, so PartitionSizeLow
            ' 2000 gives 500, stored in the Int32 column. The label is "Partition (" followed by
            ' the index.
            MyPatritions.Rows.Add(String.Format("Partition ({0}", j), PartitionInfo.PartitionSizeLow / 4)
            AddPartitionInformation(j, PartitionInfo)
        Next

       
        ' These four pages are looked up by key and removed before the window opens, so only the
        ' remaining pages of TCDiskProperies show.
        TCDiskProperies.TabPages.Remove(TCDiskProperies.TabPages.Item("Tools"))
        TCDiskProperies.TabPages.Remove(TCDiskProperies.TabPages.Item("General"))
        TCDiskProperies.TabPages.Remove(TCDiskProperies.TabPages.Item("HPA"))
        TCDiskProperies.TabPages.Remove(TCDiskProperies.TabPages.Item("Partitions"))

        LoadChart(MyPatritions)
        DisplayHPAInformation(Disk)
        Dim DWizard As New DiskManagerWizard
        ' Fills grpDisk_Property with the disk's details through the wizard's helper.
        DWizard.PopulateSelectedDisk(Disk, grpDisk_Property, SOLROTIA.DataType.DupliDisk5.ProductCategories.DupliDisk5Manger)

        Dim pas As New PassTru
        Dim Sense As Integer
        ' Sends the identify command and writes the reply into the field Buffer, not the local one
        ' used for partitions. The returned Sense value is kept only in a local.
        Sense = pas.SendPassTruCommand(Disk, SOLROTIA.DataType.Enums.ATAXPPassthruCommand.ID_DRIVE, Me.Buffer)

        ' Views the whole field buffer from offset 0, so DataSizeToView is 513.
        ViewInfo.Offset = 0
        ViewInfo.DataSizeToView = Me.Buffer.Length
        ViewInfo.GridSize = SOLROTIA.DataType.Enums.GridSize.ViewHardDiskIDBUffer
        ugrHexEditor.DataSource = UDSHexData
        ' A non-Nothing Tag is the marker osOffsetView_ValueChanged checks before it redraws the
        ' hex grid.
        ugrHexEditor.Tag = Me.Buffer

        HexEditor.FillHexEditorData(Me.Buffer, ViewInfo, UDSHexData)
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Appends eleven lines per partition: a title, a rule, eight field lines and a blank
    ''' separator. Nothing here clears LBPartitions, so new lines are added after whatever the list
    ''' already holds. Offset and size print as high:low hex, so high 0 and low 800 hex give
    ''' "0:800".
    ''' </summary>
    Private Sub AddPartitionInformation(ByVal Index As Integer, ByVal Partition As SOLROTIA.DataType.DataTypes.PARTITION_INFORMATION)
        Dim LeftSpace As Integer = 24

        Me.LBPartitions.Items.Add(String.Format("Partition - {0}", Index))
        Me.LBPartitions.Items.Add(String.Format("---------------"))
        Me.LBPartitions.Items.Add(String.Format("Starting Offset  -  {0}:{1}", Hex(Partition.StartingOffsetHigh), Hex(Partition.StartingOffsetLow)))
        Me.LBPartitions.Items.Add(String.Format("Partition Size   -  {0}:{1}", Hex(Partition.PartitionSizeHigh), Hex(Partition.PartitionSizeLow)))
        Me.LBPartitions.Items.Add(String.Format("Hidden Sectors   -  {0}", Hex(Partition.HiddenSectors)))
        Me.LBPartitions.Items.Add(String.Format("Partition Number -  {0}", Hex(Partition.PartitionNumber)))
        Me.LBPartitions.Items.Add(String.Format("Partition Type   -  {0}", Hex(Partition.PartitionType)))
        Me.LBPartitions.Items.Add(String.Format("Recongnize       -  {0}", Partition.RecognizePartition))
        Me.LBPartitions.Items.Add(String.Format("Rewrite Partition-  {0}", Partition.RewritePartition))
        Me.LBPartitions.Items.Add(String.Format("Boot Indicator   -  {0}", Partition.BootIndicator))
        Me.LBPartitions.Items.Add(" ")
    End Sub
    ''' <summary>
    ''' Clears the HPA list and writes four lines. Max native address and capacity each appear as
    ''' the disk's formatted string followed by the raw value in hex.
    ''' </summary>
    Private Sub DisplayHPAInformation(ByVal Disk As SOLROTIA.DataType.DiskDrive)
        Dim LeftSpace As Integer = 24
        Me.LBHostProtectedArea.Items.Clear()
        Me.LBHostProtectedArea.Items.Add(String.Format("Valid HPA - {0}", Disk.HPA.ToString))
        Me.LBHostProtectedArea.Items.Add(String.Format("48 Bit Lba supports   - {0}", Disk.LBASupport_48.ToString))
        Me.LBHostProtectedArea.Items.Add(String.Format("Max Native Address    - {0} 0x{1}", Disk.MaxNativeAddress_Str, Hex(Disk.MaxNativeAdress)))
        Me.LBHostProtectedArea.Items.Add(String.Format("Current Disk Capacity - {0} 0x{1}", Disk.Capacity_Str, Hex(Disk.Capacity)))
    End Sub
    ''' <summary>
    ''' Binds the Label/Space table to the chart as a pie, one slice per row.
    ''' </summary>
    Public Sub LoadChart(ByVal MyPatritions As DataTable)
       
        Me.ultraChart1.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.PieChart
        Me.ultraChart1.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.Grayscale
        Me.ultraChart1.ColorModel.CustomPalette = New Color() {Color.Blue, Color.Fuchsia, Color.Red}
        Me.ultraChart1.Axis.X.Visible = True
        Me.ultraChart1.Data.DataSource = MyPatritions
        Me.ultraChart1.Data.DataBind()

    
    End Sub

    ''' <summary>
    ''' Runs when the hex grid's layout is created. It removes borders, blocks column moving and
    ''' sizing, and gives every byte column the same fixed width.
    ''' </summary>
    Private Sub ugrHexEditor_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrHexEditor.InitializeLayout
        ' A new context menu with one placeholder item replaces the previous one each time the
        ' layout initialises.
        Me.ugrHexEditor.ContextMenuStrip = New ContextMenuStrip
        Me.ugrHexEditor.ContextMenuStrip.Items.Clear()
        Me.ugrHexEditor.ContextMenuStrip.Items.Add("Dummy")

        e.Layout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        e.Layout.Bands(0).Override.BorderStyleFilterRow = Infragistics.Win.UIElementBorderStyle.None
        e.Layout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None

        e.Layout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        e.Layout.Bands(0).Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None

        ' The active row is highlighted. The default fore color is read inside Try, and any error
        ' goes to a message box instead of stopping the layout setup.
        Me.ugrHexEditor.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor = Color.SkyBlue
        Try
            ugrDefualtColor = Me.ugrHexEditor.DisplayLayout.Appearance.ForeColor
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' The width left after 240 pixels is shared by MaxColumns. For example, grid width 880
        ' gives (880 − 240) / 16 = 40, with CInt rounding any fraction.
        Dim _w As Integer = Me.ugrHexEditor.Width - 240
        _w = CInt(_w / MaxColumns)

        For Each col As Infragistics.Win.UltraWinGrid.UltraGridColumn In Me.ugrHexEditor.DisplayLayout.Bands(0).Columns
            col.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            If col.Key = "Offset" Then
                col.Width = OffsetSize
                col.MinWidth = OffsetSize
                col.MaxWidth = OffsetSize
            ElseIf col.Key = "AsciiData" Then
                col.Width = AsciiDatatSize
                col.MinWidth = AsciiDatatSize
            Else
                col.Width = _w
                col.MinWidth = _w
                col.MaxWidth = _w
                ' Byte column keys are decimal strings and Hex converts them, so key "10" is
                ' captioned "0A" and key "5" is captioned "05".
                col.Header.Caption = "0" & Hex(col.Key)

                col.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
        Next

        ' Pins Offset first and byte columns 0 to 15 at positions 1 to 16 in numeric order.
        ' AsciiData is not placed here. Each of these keys has to exist in the data source or the
        ' lookup fails.
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("Offset").Header.VisiblePosition = 0
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("0").Header.VisiblePosition = 1
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("1").Header.VisiblePosition = 2
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("2").Header.VisiblePosition = 3
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("3").Header.VisiblePosition = 4
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("4").Header.VisiblePosition = 5
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("5").Header.VisiblePosition = 6
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("6").Header.VisiblePosition = 7
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("7").Header.VisiblePosition = 8
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("8").Header.VisiblePosition = 9
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("9").Header.VisiblePosition = 10
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("10").Header.VisiblePosition = 11
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("11").Header.VisiblePosition = 12
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("12").Header.VisiblePosition = 13
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("13").Header.VisiblePosition = 14
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("14").Header.VisiblePosition = 15
        Me.ugrHexEditor.DisplayLayout.Bands(0).Columns("15").Header.VisiblePosition = 16
    End Sub

   
    ''' <summary>
    ''' Setting both option values here can fire their ValueChanged handlers, which pick the Hex
    ''' panel and the hexadecimal offset mode. Load runs inside ShowDialog, so Buffer has already
    ''' been filled by then.
    ''' </summary>
    Private Sub Disk_Properties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.osViewStyle.Value = "Hex"
        Me.osOffsetView.Value = "HexaDecimal"
    End Sub

    ''' <summary>
    ''' Brings one of three panels to the front. The offset group is enabled only in the Hex view.
    ''' </summary>
    Private Sub osViewStyle_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles osViewStyle.ValueChanged

        UGBOffset.Enabled = False


        Select Case osViewStyle.Value
            Case "Tree"
                PanelBuffer_ID_Tree.BringToFront()
               
            Case "Hex"
                PanelBufferID_Hex.BringToFront()
                UGBOffset.Enabled = True
            Case "Table"

                Dim i As Integer = 0
                ' The Table view rebuilds its rows from Buffer each time it is chosen, so clearing
                ' first stops rows from being added twice.
                UDSBufferIDData.Rows.Clear()
                '
                ' Get All Enum Members In ATAIDBuffer enum.
                '
                Dim Labels() As String

                Labels = [Enum].GetNames(GetType(SOLROTIA.DataType.Enums.ATAIDBuffer))

                ' LoadIDBuffer reads the field Buffer, which ViewProperties_A filled with the
                ' identify reply.
                LoadIDBuffer()
                PanelBufferID_Table.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Appends one row to the decoded identify table. "#" is the row count after adding, so rows
    ''' number from 1. Value and Offset are hex, and Word # is offset / 2 in hex, so offset 20 gives
    ''' "A". Only rows flagged with deatiles get "Expend" in Details, which the context menu uses to
    ''' offer bit descriptions.
    ''' </summary>
    Private Sub addmember_numer(ByVal description As String, ByVal offset As Integer, ByVal number As Integer, Optional ByVal deatiles As Boolean = False)
        Dim r As Infragistics.Win.UltraWinDataSource.UltraDataRow = Nothing

        r = UDSBufferIDData.Rows.Add

        r.Item("#") = UDSBufferIDData.Rows.Count
        r.Item("Description") = description
        r.Item("Value") = Hex(number)
        r.Item("Offset") = Hex(offset)

        r.Item("Word #") = Hex(offset / 2)

        r.Item("Details") = ""
        If deatiles Then r.Item("Details") = "Expend"

    End Sub

    ''' <summary>
    ''' Same row layout for text values, except that Word # holds offset / 2 as a plain decimal
    ''' number (offset 54 gives 27). Details is always blank here, so these rows offer no menu
    ''' items.
    ''' </summary>
    Private Sub addmember_string(ByVal description As String, ByVal offset As Integer, ByVal text As String)
        Dim r As Infragistics.Win.UltraWinDataSource.UltraDataRow = Nothing

        r = UDSBufferIDData.Rows.Add

        r.Item("#") = UDSBufferIDData.Rows.Count
        r.Item("Description") = description
        r.Item("Value") = text
        r.Item("Offset") = Hex(offset)

        r.Item("Word #") = offset / 2

        r.Item("Details") = ""
    End Sub

    ''' <summary>
    ''' Decodes Buffer into table rows at fixed byte offsets. A word field is read as the low byte
    ''' plus the high byte × 256, so bytes 3F and 00 at offsets 12 and 13 give 63, shown as "3F".
    ''' </summary>
    Private Sub LoadIDBuffer()

        Dim value As Integer
        Dim m As Integer = 0

        value = Me.Buffer(m) + (Buffer(m + 1) * 256)

        Dim offset As Integer = 0
        Dim mydata As UInt32 = 0
        Dim bigdata As UInt64 = 0
        Dim serial As String


        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("General Data", offset, value)

        offset += 2
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Cylinders Per Disk", offset, value)

        offset = 6
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Heads Per Disk", offset, value)

        offset = 8
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Byte Per Track ", offset, value)

        offset = 10
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Byte Per Sector ", offset, value)

        offset = 12
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Sectors Per Track", offset, value)

        offset = 20

        Dim temp As String
        Dim str As String = ""
        Dim words As Integer = 0

        ' Text is stored two characters per word, and the odd byte is read first. A word holding
        ' "B" at the even offset and "A" at the odd one adds "AB". Reading stops at the first zero
        ' byte, or after 11 words (22 characters) here.
        While (True)

            If (Buffer(offset + 1) = 0) Then Exit While

            str &= Convert.ToChar(Buffer(offset + 1))


            If (Me.Buffer(offset) = 0) Then Exit While

            str &= Convert.ToChar(Buffer(offset))

            offset += 2
            words += 1
            If (words > 10) Then Exit While
        End While

        addmember_string("Serial Number", 20, str)

        offset = 40
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Buffer Type", offset, value)

        offset = 42
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Buffer Size", offset, value)

        offset = 44
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Number Of Ecc", offset, value)

        offset = 54
        temp = ""
        words = 0
        ' Same pair-wise reading from byte 54, capped at 21 words (42 characters).
        While (True)

            If (Buffer(offset + 1) = 0) Then Exit While

            temp &= Convert.ToChar(Buffer(offset + 1))

            If (Me.Buffer(offset) = 0) Then Exit While

            temp &= Convert.ToChar(Buffer(offset))

            offset += 2
            words += 1
            If (words > 20) Then Exit While
        End While

        addmember_string("Serial Number", 54, temp)

        offset = 46
        serial = ""
        words = 0
        ' Same pair-wise reading from byte 46, capped at 9 words (18 characters).
        While (True)

            If (Buffer(offset + 1) = 0) Then Exit While

            serial &= Convert.ToChar(Buffer(offset + 1))


            If (Me.Buffer(offset) = 0) Then Exit While

            serial &= Convert.ToChar(Buffer(offset))

            offset += 2
            words += 1
            If (words > 8) Then Exit While
        End While

        offset = 94
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Multile Command", 94, value)

        offset = 98
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        ' The True flag marks this row with "Expend". ExpendIDBufferValue matches on this
        ' Description text, so the two strings have to stay identical.
        addmember_numer("Dma Compatbility", 98, value, True)


        offset = 100
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Capabilities", 100, value)

        offset = 102
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("PIO Timing Mode", 102, value)

        offset = 104
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("DMA Timing Mode", 104, value)

        offset = 106
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Current Valid", offset, value)

        offset = 108
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Current Cylinder", offset, value)

        offset = 110
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Current Heads", offset, value)

        offset = 112
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Current SecTrack", offset, value)

        offset = 114
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Current Sectors", offset, value)

        offset = 118
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Current Multiple value", offset, value)

        offset = 120
        mydata = ConvertToLong(Buffer(offset), Buffer(offset + 1), Buffer(offset + 2), Buffer(offset + 3))
        addmember_numer("Total Sectors", offset, value)

        offset = 124
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Single Word Dma", offset, value)

        offset = 126
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Multi Word Dma", offset, value)

        offset = 128
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Advanced PIO", offset, value)

        offset = 130
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Min Multi Word", offset, value)

        offset = 132
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Rec Multi Word", offset, value)

        offset = 134
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Min PIO With IO", offset, value)

        offset = 136
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Min PIO Without IO", offset, value)

        offset = 150
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Queue Depth", offset, value)

        offset = 152
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Sata Feature Support", offset, value)

        offset = 160
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("ATA Mode", offset, value)

        offset = 162
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Minor Version", offset, value)

        offset = 164
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Command Set SupportA", offset, value)

        offset = 166
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Command Set SupportB", offset, value)

        offset = 168
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Command Set Exten", offset, value)

        offset = 170
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Command Set EnableA", offset, value)

        offset = 172
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Command Set EnableB", offset, value)

        offset = 174
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Command Set EnableC", offset, value)

        offset = 176
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Ultra Dma Modes", offset, value)

        offset = 178
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Max Time For Security Earse", offset, value)

        offset = 180
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Max Time For Enhanced", offset, value)

        offset = 182
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Current Advanced Power Mangment", offset, value)

        offset = 184
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Master Password", offset, value)

        offset = 186
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Hardwre Reset Result", offset, value)

        offset = 200
        bigdata = ConvertToULongLong(Buffer(offset), Buffer(offset + 1), Buffer(offset + 2), Buffer(offset + 3), Buffer(offset + 4), Buffer(offset + 5), Buffer(offset + 6), Buffer(offset + 7))

        offset = 188
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Vendor Recomended Acoustic", offset, value)

        offset = 256
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("Security Status", offset, value)

        offset = 254
        value = Buffer(offset) + (Buffer(offset + 1) * 256)
        addmember_numer("RemovableMediaFeatureSetSupport", offset, value)


        ' The last two rows each show a single byte, 510 and 511, instead of a 16-bit word.
        offset = 510
        value = CInt(Buffer(offset))
        addmember_numer("Signature", offset, value)

        offset = 511
        value = CInt(Buffer(offset))
        addmember_numer("CheckSum", offset, value)

    End Sub

    ''' <summary>
    ''' Changes only the offset display mode, then redraws the hex grid. Tag stays Nothing until
    ''' ViewProperties_A has filled Buffer, so the redraw is skipped before that.
    ''' </summary>
    Private Sub osOffsetView_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles osOffsetView.ValueChanged
        Select Case osOffsetView.Value

            Case "Decimal"
                Me.ViewInfo.OffsetDisplayMode = SOLROTIA.DataType.DataTypes.DisplayType.Decimal
            Case "HexaDecimal"
                Me.ViewInfo.OffsetDisplayMode = SOLROTIA.DataType.DataTypes.DisplayType.HexaDecimal
        End Select

        If Me.ugrHexEditor.Tag Is Nothing Then Exit Sub

        HexEditor.FillHexEditorData(Me.Buffer, ViewInfo, UDSHexData)
    End Sub

    ''' <summary>
    ''' Sets up the decoded table with whole-row selection, capped column widths, a fixed column
    ''' order and no sorting. It also attaches a new context menu whose Opening event builds the
    ''' items on demand.
    ''' </summary>
    Private Sub ugrBufferIDData_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrBufferIDData.InitializeLayout

        Me.ugrBufferIDData.DisplayLayout.Bands(0).Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor = Color.SkyBlue

        e.Layout.Bands(0).Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None

        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("#").MaxWidth = 40
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("Word #").MaxWidth = 40
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("Offset").MaxWidth = 60
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("Description").MaxWidth = 120
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("Details").MaxWidth = 120

        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("#").Header.VisiblePosition = 0
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("Word #").Header.VisiblePosition = 1
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("Offset").Header.VisiblePosition = 2
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("Description").Header.VisiblePosition = 3
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("Value").Header.VisiblePosition = 4
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("Details").Header.VisiblePosition = 5


        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("#").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("Word #").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("Description").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("Offset").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("Value").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        Me.ugrBufferIDData.DisplayLayout.Bands(0).Columns("Details").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled

        Me.ugrBufferIDData.ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip
        AddHandler Me.ugrBufferIDData.ContextMenuStrip.Opening, AddressOf ugrBufferIDData_Openning

    End Sub

    ''' <summary>
    ''' Opens a separate pass-through window modally; nothing from it is read back into this form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Pasthru As New PassTru
        Pasthru.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds the context menu for the cell under the mouse just before the menu opens. If no cell
    ''' or row can be found, or the row index is −1, the opening is cancelled.
    ''' </summary>
    Private Sub ugrBufferIDData_Openning(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim Type As Type = sender.GetType
        Dim ColObj As Infragistics.Win.UltraWinGrid.UltraGridCell
        Dim RowObj As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim elem As Infragistics.Win.UIElement
        Dim CP As Point = ugrBufferIDData.PointToClient(MousePosition)

        elem = ugrBufferIDData.DisplayLayout.UIElement.ElementFromPoint(New Point(CP.X, CP.Y))

        ColObj = Nothing
        Try
            ' When the point does not resolve to a cell, the exception from this assignment is
            ' caught and the menu is cancelled.
            ColObj = elem.SelectableItem
        Catch ex As Exception
            e.Cancel = True
            Exit Sub
        End Try


        Try
            RowObj = ColObj.Row
        Catch ex As Exception
            e.Cancel = True
            Exit Sub
        End Try

        If RowObj.Index = -1 Then
            e.Cancel = True
            Exit Sub
        End If

        ' Items are cleared on every opening so bit descriptions from an earlier row never remain.
        ugrBufferIDData.ContextMenuStrip.Items.Clear()

        Select Case ColObj.Column.Key
            Case "Details"
                ' Only Details cells marked "Expend" get items. A Details cell holding any other
                ' value cancels the menu.
                Select Case RowObj.Cells("Details").Value
                    Case "Expend"
                        ExpendIDBufferValue(RowObj.Cells("Description").Value, ugrBufferIDData)
                    Case Else
                        e.Cancel = True
                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Adds bit descriptions for the row whose Description text matches exactly; an unmatched
    ''' description adds nothing.
    ''' </summary>
    Private Sub ExpendIDBufferValue(ByVal description As String, ByVal ugr As Infragistics.Win.UltraWinGrid.UltraGrid)

        Select Case description
            Case "Dma Compatbility"
                ugr.ContextMenuStrip.Items.Add("15:14 Reserved for the IDENTIFY PACKET DEVICE Command", Nothing, Nothing)
                ugr.ContextMenuStrip.Items.Add("   13 1 = Standby timer values as specified in this standartd are supported", Nothing, Nothing)
                ugr.ContextMenuStrip.Items.Add("   13 0 = Standby timer values shall be managed by the device", Nothing, Nothing)
                ugr.ContextMenuStrip.Items.Add("   12 Reserved for the IDENTIFY PACKET DEVICE Command", Nothing, Nothing)
                ugr.ContextMenuStrip.Items.Add("   11 1 = IORDY may be suported", Nothing, Nothing)
                ugr.ContextMenuStrip.Items.Add("   11 0 = IORDY may be suported", Nothing, Nothing)
                ugr.ContextMenuStrip.Items.Add("   10 1 = IORDY may be disabled", Nothing, Nothing)
                ugr.ContextMenuStrip.Items.Add("    9 1 = LBA Supported", Nothing, Nothing)
                ugr.ContextMenuStrip.Items.Add("    8 1 = DMA Supported", Nothing, Nothing)
                ugr.ContextMenuStrip.Items.Add("  7:0 Retired", Nothing, Nothing)
        End Select
    End Sub

    ''' <summary>
    ''' On every tab change the BCD list is cleared and reloaded line by line from a fixed backup
    ''' text file. If the file is absent, the list stays empty.
    ''' </summary>
    Private Sub TCDiskProperies_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCDiskProperies.SelectedIndexChanged
        LB_Bcd_Data.Items.Clear()

        If System.IO.File.Exists("C:\Program Files (x86)\SOLROTIA\EzMigration\BackupBcdData.txt") Then
            Dim sr As System.IO.StreamReader = System.IO.File.OpenText("C:\Program Files (x86)\SOLROTIA\EzMigration\BackupBcdData.txt")

            ' Peek returns −1 at the end of the stream, ending the loop after the last line.
            While sr.Peek <> -1
                LB_Bcd_Data.Items.Add(sr.ReadLine)
            End While

            sr.Close()
        End If
    End Sub
End Class
