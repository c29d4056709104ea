' Windows Forms tool that builds flash images and zipped hex packages from the files listed in a
' four-row grid: U-Boot, uImage, root file system and a configuration file. On load, fixed
' byte-offset lists and the grid rows with their default files are set up. Choosing a file type
' then copies offsets and output file names into row and cell Tags. The build buttons read those
' Tags to drive the native image calls, or the hex conversion and zip packaging. A finished
' package can be copied into a per-product release folder, and the names of those folders set the
' next version number. The grid Tags and the OutputPah field are the state that all the handlers
' share, so the file-type handler must run before any build.
Imports System.IO
Imports Infragistics.Win.UltraWinGrid
Imports ComponentAce.Compression.ZipForge
Public Class CreateDD5Image
    ''' <summary>
    ''' Folder prefix for every zip, manifest, hex and factory image written here. Both the
    ''' file-type handler and btnForward reassign it, and btnForward sets it with a trailing
    ''' separator just before each build.
    ''' </summary>
    Dim OutputPah As String = "C:\T32\DupliDisk\Output Files\"
    ''' <summary>
    ''' Base directory given to the zip archive in the upgrade build, so entries are stored relative
    ''' to it.
    ''' </summary>
    Dim UpgratePah As String = "C:\Users\builder\Desktop\Share\DupliDisk-5\Upgrades\"

    ''' <summary>
    ''' Byte offsets for each build mode, read by index in TstripCBFileType_SelectedIndexChanged,
    ''' where item N goes to grid row N. The order of items matters as much as their values.
    ''' </summary>
    Public BaseFiles As New Infragistics.Win.ValueList
    Public UpgradeFiles As New Infragistics.Win.ValueList
    Public ProductionFiles As New Infragistics.Win.ValueList

    ''' <summary>
    ''' Paths are passed to the native library as ANSI strings, by value (Mono has no marshalling for a
    ''' VB ByRef string, and the library only reads them).
    ''' </summary>
    Public Declare Ansi Function ResetDD5ImageFile Lib "EzImage.dll" (ByVal TargetFilePath As String, ByVal size As UInt32) As Integer

    ''' <summary>
    ''' Called with a source file, the image file and a byte offset that comes from a combo or cell
    ''' Tag. The Integer result is not checked by the callers.
    ''' </summary>
    Public Declare Ansi Function MerageDD5ImageFile Lib "EzImage.dll" (ByVal SourceFileName As String, ByVal TargetFileName As String, ByVal offset As UInt64) As Integer

    ''' <summary>
    ''' Receives a configuration file path and the raw byte lengths of rows 0 to 2, taken from their
    ''' Size cell Tags. It is called before that configuration file is merged into an image.
    ''' </summary>
    Public Declare Ansi Function SetConfigurationFilesizes Lib "EzImage.dll" (ByVal configurationFileName As String, ByVal uboot_size As UInt32, ByVal uimage_size As UInt32, ByVal rootfs_size As UInt32) As Integer


    ''' <summary>
    ''' Fills the three offset lists and then shows the form modally. The Load handler, which runs
    ''' as the form loads, clears and refills the same lists. In the Load order, the production
    ''' entry 917504 (0xE0000) comes last, so it lands on grid row 3.
    ''' </summary>
    Public Sub GenerateFiles(ByRef buffer() As Byte)
        Dim FileSize As Integer = 0

        BaseFiles.ValueListItems.Clear()

        Dim offset As Integer = SOLROTIA.DataType.DupliDisk5.GetDupliDiskFlashInfoMemberOffset(SOLROTIA.DataType.DupliDisk5.eFlashMember.uboot_base)

        ' Base offsets in bytes: 0, 1048576 (0x100000) and 4194304 (0x400000), for rows 0 to 2.
        BaseFiles.ValueListItems.Add(0)


        offset = SOLROTIA.DataType.DupliDisk5.GetDupliDiskFlashInfoMemberOffset(SOLROTIA.DataType.DupliDisk5.eFlashMember.uimage_base)
        BaseFiles.ValueListItems.Add(1048576)

        offset = SOLROTIA.DataType.DupliDisk5.GetDupliDiskFlashInfoMemberOffset(SOLROTIA.DataType.DupliDisk5.eFlashMember.rootfs_base)
        BaseFiles.ValueListItems.Add(4194304)

        UpgradeFiles.ValueListItems.Clear()
        offset = SOLROTIA.DataType.DupliDisk5.GetDupliDiskFlashInfoMemberOffset(SOLROTIA.DataType.DupliDisk5.eFlashMember.uimage_standBy)
        ' Upgrade offsets 8388608 (0x800000) and 12582912 (0xC00000) are placed on rows 1 and 2,
        ' because upgrade mode leaves row 0 out.
        UpgradeFiles.ValueListItems.Add(8388608)
        offset = SOLROTIA.DataType.DupliDisk5.GetDupliDiskFlashInfoMemberOffset(SOLROTIA.DataType.DupliDisk5.eFlashMember.rootfs_standBy)
        UpgradeFiles.ValueListItems.Add(12582912)


        ProductionFiles.ValueListItems.Clear()
        offset = SOLROTIA.DataType.DupliDisk5.GetDupliDiskFlashInfoMemberOffset(SOLROTIA.DataType.DupliDisk5.eFlashMember.uboot_base)
        ProductionFiles.ValueListItems.Add(0)
        ProductionFiles.ValueListItems.Add(917504)

        offset = SOLROTIA.DataType.DupliDisk5.GetDupliDiskFlashInfoMemberOffset(SOLROTIA.DataType.DupliDisk5.eFlashMember.uimage_base)
        ProductionFiles.ValueListItems.Add(1048576)

        offset = SOLROTIA.DataType.DupliDisk5.GetDupliDiskFlashInfoMemberOffset(SOLROTIA.DataType.DupliDisk5.eFlashMember.rootfs_base)
        ProductionFiles.ValueListItems.Add(4194304)
        Me.ShowDialog()

    End Sub

    ''' <summary>
    ''' Sets the location combos, the default version and the offset lists, then selects the first
    ''' product and the first file type. The lists must be filled before the SelectedIndex
    ''' assignments at the end, because changing TstripCBFileType raises its handler, which reads
    ''' them.
    ''' </summary>
    Private Sub CreateDD5Image_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CBUbootLocation.Items.Clear()
        CBUbootLocation.Items.Add("0x000000")
        CBUbootLocation.Items.Add("0x100000")
        CBUbootLocation.Items.Add("0x400000")
        CBUbootLocation.SelectedIndex = 0
        ' Each location combo keeps the numeric offset of its selection in Tag, so the hex text
        ' "0x100000" pairs with 1048576. UBCreateImage_Click passes the Tag, not the text, to the
        ' merge call.
        CBUbootLocation.Tag = 0

        CBuimageLocation.Items.Clear()
        CBuimageLocation.Items.Add("0x000000")
        CBuimageLocation.Items.Add("0x100000")
        CBuimageLocation.Items.Add("0x400000")
        CBuimageLocation.SelectedIndex = 1
        CBuimageLocation.Tag = 1048576

        CBRootfsLocation.Items.Clear()
        CBRootfsLocation.Items.Add("0x000000")
        CBRootfsLocation.Items.Add("0x100000")
        CBRootfsLocation.Items.Add("0x400000")
        CBRootfsLocation.SelectedIndex = 2
        CBRootfsLocation.Tag = 4194304

        CBRootfsLocation.Items.Clear()
        ' With 1, 0 and 0, the version format "{0}.0{1}.{2}" used by the package builders gives
        ' "1.00.0".
        NVersion1.Value = 1
        NVersion2.Value = 0
        NVersion3.Value = 0


        BaseFiles.ValueListItems.Clear()
        BaseFiles.ValueListItems.Add(0)
        BaseFiles.ValueListItems.Add(1048576)
        BaseFiles.ValueListItems.Add(4194304)

        UpgradeFiles.ValueListItems.Clear()
        UpgradeFiles.ValueListItems.Add(8388608)
        UpgradeFiles.ValueListItems.Add(12582912)

        ProductionFiles.ValueListItems.Clear()
        ProductionFiles.ValueListItems.Add(0)
        ProductionFiles.ValueListItems.Add(1048576)
        ProductionFiles.ValueListItems.Add(4194304)
        ' Added last so it is index 3, which the Production case assigns to the configuration row.
        ProductionFiles.ValueListItems.Add(917504)

        ' The product is selected before the file type, so the version lookup started by the
        ' file-type handler reads a product folder.
        ToolStripCBProducType.SelectedIndex = 0
        TstripCBFileType.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Clears the chosen file first, so cancelling the dialog leaves it empty, and
    ''' ShouldWeEnableCreatButton will then refuse to build. The size is shown with VB Hex, which is
    ''' uppercase and unpadded: a 262144-byte file shows as "0x40000".
    ''' </summary>
    Private Sub CBUbootFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBUbootFile.Click
        CBUbootFile.Text = ""
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.Filter = "bin files (*.bin)|*.bin"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If System.IO.File.Exists(OpenFileDialog1.FileName) Then
                CBUbootFile.Text = OpenFileDialog1.FileName
                Dim info As New System.IO.FileInfo(CBUbootFile.Text)
                TBUbootSize.Text = String.Format("0x{0}", Hex(info.Length))
            End If
        End If
    End Sub
    Private Sub CBUimageFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBUimageFile.Click
        CBUimageFile.Text = ""
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.Filter = "uImage files (Uimage*.*)|Uimage*.*"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If System.IO.File.Exists(OpenFileDialog1.FileName) Then
                CBUimageFile.Text = OpenFileDialog1.FileName
                Dim info As New System.IO.FileInfo(CBUimageFile.Text)
                TBuImageSize.Text = String.Format("0x{0}", Hex(info.Length))

                Dim buffer As New System.IO.BinaryReader(System.IO.File.OpenRead(CBUimageFile.Text))
                buffer.Close()
            End If
        End If
    End Sub

    Private Sub CBRootFsFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBRootFsFile.Click
        CBRootFsFile.Text = ""
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.Filter = "rootfs files (dupli*.*)|dupli*.*"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If System.IO.File.Exists(OpenFileDialog1.FileName) Then
                CBRootFsFile.Text = OpenFileDialog1.FileName
                Dim info As New System.IO.FileInfo(CBRootFsFile.Text)
                TBRootfsSize.Text = String.Format("0x{0}", Hex(info.Length))

                Dim buffer As New System.IO.BinaryReader(System.IO.File.OpenRead(CBRootFsFile.Text))
                buffer.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only stores the chosen path. The image file itself is created later by ResetDD5ImageFile.
    ''' </summary>
    Private Sub CBDestinationFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBDestinationFile.Click
        CBDestinationFile.Text = ""
        SaveFileDialog1.FileName = "DupliDisk5_bay.img"
        SaveFileDialog1.Filter = "img files (*.img)|*.img"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            CBDestinationFile.Text = SaveFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Builds a 16,777,216-byte (&amp;H1000000) image. It resets the target through the native
    ''' library, then merges grid rows 0, 1 and 2 at the offsets held in the three location combo
    ''' Tags. The log lines name the files in the combo boxes, while the merge reads each file name
    ''' from the grid's "File Name" cells.
    ''' </summary>
    Private Sub UBCreateImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBCreateImage.Click
        Dim ImageSize As UInt32 = &H1000000


        If ShouldWeEnableCreatButton() = True Then
            UBCreateImage.Enabled = False

            LBCreateImage.Items.Add("Reset target file to 0xffffff....")
            ResetDD5ImageFile(CBDestinationFile.Text, ImageSize)
            LBCreateImage.Items.Add(String.Format("Merging {0} at location {1}....", CBUbootFile.Text, CBUbootLocation.Text))
            ' Rows 0 to 2 must be U-Boot, uImage and root file system in that order, as built by
            ' UgrFilesUpgrade_InitializeLayout.
            MerageDD5ImageFile(CStr(UgrFilesUpgrade.Rows(0).Cells("File Name").Value), CBDestinationFile.Text, CBUbootLocation.Tag)

            LBCreateImage.Items.Add(String.Format("Merging {0} at location {1}....", CBUimageFile.Text, CBuimageLocation.Text))
            MerageDD5ImageFile(CStr(UgrFilesUpgrade.Rows(1).Cells("File Name").Value), CBDestinationFile.Text, CBuimageLocation.Tag)

            LBCreateImage.Items.Add(String.Format("Merging {0} at location {1}....", CBRootFsFile.Text, CBRootfsLocation.Text))
            MerageDD5ImageFile(CStr(UgrFilesUpgrade.Rows(2).Cells("File Name").Value), CBDestinationFile.Text, CBRootfsLocation.Tag)

        End If

        ' Runs whether or not the checks passed, so the button is re-enabled and the closing log
        ' line is added in both cases.
        UBCreateImage.Enabled = True
        LBCreateImage.Items.Add(String.Format("Created new image file at {0}....", CBDestinationFile.Text))
    End Sub

    ''' <summary>
    ''' Checks the four path boxes in a fixed order and reports only the first empty one, with a
    ''' message box. It tests for empty text only, not whether the file exists.
    ''' </summary>
    Private Function ShouldWeEnableCreatButton() As Boolean

        If CBRootFsFile.Text = "" Then
            MsgBox("RootFS file is missing.....")
            Return False
        End If

        If CBUimageFile.Text = "" Then
            MsgBox("uImage file is missing.....")
            Return False
        End If

        If CBUbootFile.Text = "" Then
            MsgBox("U-boot file is missing.....")
            Return False
        End If

        If CBDestinationFile.Text = "" Then
            MsgBox("Target file is missing.....")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs for the edit button that the layout handler puts in the "File Name" column. The row's
    ''' Type text picks the file filter and the Tags to refresh. The strings "U-Boot", "uImage",
    ''' "RootsFs" and "Configuration" must match those written when the rows are built, or no case
    ''' runs.
    ''' </summary>
    Private Sub UgrFilesUpgrade_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles UgrFilesUpgrade.ClickCellButton
        Dim currentRow As UltraGridRow = e.Cell.Row
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        Select Case currentRow.Cells("Type").Value
            Case "U-Boot"
                OpenFileDialog1.Filter = "bin files (*.bin)|*.bin"
                If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If System.IO.File.Exists(OpenFileDialog1.FileName) Then
                        currentRow.Cells("File Name").Value = OpenFileDialog1.FileName
                        Dim ft As New System.IO.FileInfo(OpenFileDialog1.FileName)
                        ' The hex text is for display only. The raw length goes into the Size Tag,
                        ' which CreatTheRequestedImage passes to SetConfigurationFilesizes, so
                        ' picking a new file here also changes the sizes written into the
                        ' configuration.
                        currentRow.Cells("Size").Value = String.Format("0x{0}", Hex(ft.Length))
                        currentRow.Cells("Size").Tag = ft.Length
                        currentRow.Cells("Date").Value = ft.LastWriteTime.ToShortDateString
                        ' The File Name Tag is the name of the hex file that the package builders
                        ' write for this row under OutputPah.
                        currentRow.Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_upgrade.hex", "uboot")
                        currentRow.Cells("offset").Tag = 0
                    End If
                End If
            Case "uImage"
                OpenFileDialog1.Filter = "uImage files (Uimage*.*)|Uimage*.*"
                If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If System.IO.File.Exists(OpenFileDialog1.FileName) Then
                        currentRow.Cells("File Name").Value = OpenFileDialog1.FileName
                        Dim ft As New System.IO.FileInfo(OpenFileDialog1.FileName)
                        currentRow.Cells("Date").Value = ft.LastWriteTime.ToShortDateString
                        currentRow.Cells("Size").Value = String.Format("0x{0}", Hex(ft.Length))
                        currentRow.Cells("Size").Tag = ft.Length
                        currentRow.Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_upgrade.hex", "uimage")
                        ' Copies the row Tag, which holds this row's offset for the current build
                        ' mode, into the offset cell Tag that the builders read.
                        currentRow.Cells("offset").Tag = currentRow.Tag
                    End If
                End If


            Case "RootsFs"
                OpenFileDialog1.Filter = "rootfs files (dupli*.*)|dupli*.*"
                If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If System.IO.File.Exists(OpenFileDialog1.FileName) Then
                        currentRow.Cells("File Name").Value = OpenFileDialog1.FileName
                        Dim ft As New System.IO.FileInfo(OpenFileDialog1.FileName)
                        currentRow.Cells("Date").Value = ft.LastWriteTime.ToShortDateString
                        currentRow.Cells("Size").Value = String.Format("0x{0}", Hex(ft.Length))
                        currentRow.Cells("Size").Tag = ft.Length
                        currentRow.Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_upgrade.hex", "rootsfs")
                        currentRow.Cells("offset").Tag = currentRow.Tag
                    End If
                End If
            ' The configuration row keeps its File Name Tag and always gets offset 917504
            ' (0xE0000), whatever the mode.
            Case "Configuration"
                OpenFileDialog1.Filter = "Configuration files (cfg*.*)|cfg*.*"
                If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If System.IO.File.Exists(OpenFileDialog1.FileName) Then
                        currentRow.Cells("File Name").Value = OpenFileDialog1.FileName
                        Dim cfg As New System.IO.FileInfo(OpenFileDialog1.FileName)
                        currentRow.Cells("Size").Tag = cfg.Length
                        currentRow.Cells("Date").Value = cfg.LastWriteTime.ToShortDateString
                        currentRow.Cells("Size").Value = String.Format("0x{0}", Hex(cfg.Length))
                        currentRow.Cells("offset").Tag = 917504
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Sizes and orders the columns, makes "File Name" an always-visible edit button, then rebuilds
    ''' the data source with four rows. After each row is added, the matching grid row is reached as
    ''' Rows(Count - 1), which assumes the grid shows data-source rows at once and in the same
    ''' order. Row Tags hold the default byte offset, and the offset column shows it as hex text.
    ''' </summary>
    Private Sub UgrFilesUpgrade_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UgrFilesUpgrade.InitializeLayout

        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("#").Width = 30
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("Type").Width = 40
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("offset").Width = 50
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("Size").Width = 50



        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("#").MaxWidth = 30
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("Hex").MaxWidth = 30
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("Type").MaxWidth = 60
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("offset").MaxWidth = 80
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("Size").MaxWidth = 80
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("Date").MaxWidth = 80
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("Version").MaxWidth = 60

        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("#").Header.VisiblePosition = 0
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("Hex").Header.VisiblePosition = 1
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("Type").Header.VisiblePosition = 2
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("File Name").Header.VisiblePosition = 3
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("Date").Header.VisiblePosition = 4
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("Version").Header.VisiblePosition = 5
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("Offset").Header.VisiblePosition = 6
        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("Size").Header.VisiblePosition = 7

        Me.UgrFilesUpgrade.DisplayLayout.Bands(0).Columns("File Name").Style = ColumnStyle.EditButton
        e.Layout.Bands(0).Columns("File Name").ButtonDisplayStyle = ButtonDisplayStyle.Always
        ' Clearing first means a second layout pass does not add a second set of rows.
        Me.UDSUpgrades.Rows.Clear()

        Dim row1 As Infragistics.Win.UltraWinDataSource.UltraDataRow = Nothing

        row1 = Me.UDSUpgrades.Rows.Add()
        row1("#") = Me.UDSUpgrades.Rows.Count
        row1("Type") = "U-Boot"
        row1("File Name") = "C:\Users\builder\Desktop\Share\OutputFiles\u-boot-duplidisk5_200rd_flash.bin"
        ' For a missing file, GetLastWriteTime returns a fixed placeholder time instead of
        ' throwing. The FileInfo.Length read below does throw, and only the configuration row
        ' guards it.
        row1("Date") = System.IO.File.GetLastWriteTime(row1("File Name")).ToShortDateString
        row1("offset") = "000000"
        Dim fi As New System.IO.FileInfo("C:\Users\builder\Desktop\Share\OutputFiles\u-boot-duplidisk5_200rd_flash.bin")
        row1("Size") = fi.Length
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Cells("Size").Tag = fi.Length


        row1("Hex") = False
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_upgrade.hex", "uboot")
        ' Only the row Tag is set here. The offset cell Tags that the builders read are filled by
        ' the file-type handler that Load triggers.
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Tag = 0

        row1 = Me.UDSUpgrades.Rows.Add()
        row1("#") = Me.UDSUpgrades.Rows.Count
        row1("Type") = "uImage"
        row1("File Name") = "C:\Users\builder\Desktop\Share\OutputFiles\uImage"
        row1("Date") = System.IO.File.GetLastWriteTime(row1("File Name")).ToShortDateString
        row1("offset") = "100000"
        Dim fi1 As New System.IO.FileInfo("C:\Users\builder\Desktop\Share\OutputFiles\uImage")
        row1("Size") = fi1.Length
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Cells("Size").Tag = fi1.Length
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_upgrade.hex", "uimage")
        ' 1048576 matches the "100000" text set above.
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Tag = 1048576
        row1("Hex") = False

        row1 = Me.UDSUpgrades.Rows.Add()
        row1("#") = Me.UDSUpgrades.Rows.Count
        row1("Type") = "RootsFs"
        row1("File Name") = "C:\Users\builder\Desktop\Share\OutputFiles\dupli_rootfs_Mix"
        row1("Date") = System.IO.File.GetLastWriteTime(row1("File Name")).ToShortDateString
        row1("offset") = "400000"
        Dim fi2 As New System.IO.FileInfo("C:\Users\builder\Desktop\Share\OutputFiles\dupli_rootfs_Mix")
        row1("Size") = fi2.Length
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Cells("Size").Tag = fi2.Length
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_upgrade.hex", "rootsfs")
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Tag = 4194304
        row1("Hex") = False

        'Configuration
        row1 = Me.UDSUpgrades.Rows.Add()
        row1("#") = Me.UDSUpgrades.Rows.Count
        row1("Type") = "Configuration"
        row1("File Name") = "C:\Users\builder\Desktop\Share\DD5_Production_Files\configurations\cfg_Raid-1_BayMount.bin"
        row1("Date") = System.IO.File.GetLastWriteTime(row1("File Name")).ToShortDateString
        ' "E0000" is the hex text of 917504, the row Tag set below.
        row1("offset") = "E0000"
        ' Reading Length throws if the configuration file is missing. The catch leaves Size empty
        ' and lets the layout finish.
        Try
            Dim fi7 As New System.IO.FileInfo("C:\Users\builder\Desktop\Share\DD5_Production_Files\configurations\cfg_Raid-1_BayMount.bin")
            row1("Size") = fi7.Length
        Catch ex As Exception

        End Try

        ' "none" is never used as a hex output name, because the package builders run with this
        ' row's Hex box off: the file-type handler unticks row 3 on every change and ticks it
        ' again only in Production mode.
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Cells("File Name").Tag = "none"
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Tag = 917504
        row1("Hex") = False
    End Sub

    ''' <summary>
    ''' Rebuilds the U-Boot, uImage and root-file-system rows in the same way as the layout handler,
    ''' without a configuration row.
    ''' </summary>
    Private Sub LoadFilesInfo()
        Me.UDSUpgrades.Rows.Clear()

        Dim row1 As Infragistics.Win.UltraWinDataSource.UltraDataRow = Nothing

        row1 = Me.UDSUpgrades.Rows.Add()
        row1("#") = Me.UDSUpgrades.Rows.Count
        row1("Type") = "U-Boot"
        row1("File Name") = "C:\Users\builder\Desktop\Share\OutputFiles\u-boot-duplidisk5_200rd_flash.bin"
        row1("Date") = System.IO.File.GetLastWriteTime("C:\Users\builder\Desktop\Share\OutputFiles\u-boot-duplidisk5_200rd_flash.bin").ToShortDateString
        row1("offset") = "000000"
        Dim fi As New System.IO.FileInfo("C:\Users\builder\Desktop\Share\OutputFiles\u-boot-duplidisk5_200rd_flash.bin")
        row1("Size") = fi.Length
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Cells("Size").Tag = fi.Length
        row1("Hex") = False

        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_upgrade.hex", "uboot")
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Tag = 0

        row1 = Me.UDSUpgrades.Rows.Add()
        row1("#") = Me.UDSUpgrades.Rows.Count
        row1("Type") = "uImage"
        row1("File Name") = "C:\Users\builder\Desktop\Share\OutputFiles\uImage"
        row1("Date") = System.IO.File.GetLastWriteTime("C:\Users\builder\Desktop\Share\OutputFiles\uImage").ToShortDateString
        row1("offset") = "100000"
        Dim fi1 As New System.IO.FileInfo("C:\Users\builder\Desktop\Share\OutputFiles\uImage")
        row1("Size") = fi1.Length
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Cells("Size").Tag = fi.Length
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_upgrade.hex", "uimage")
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Tag = 1048576
        row1("Hex") = False

        row1 = Me.UDSUpgrades.Rows.Add()
        row1("#") = Me.UDSUpgrades.Rows.Count
        row1("Type") = "RootsFs"
        row1("File Name") = "C:\Users\builder\Desktop\Share\OutputFiles\dupli_rootfs_Mix"
        row1("Date") = System.IO.File.GetLastWriteTime("C:\Users\builder\Desktop\Share\OutputFiles\dupli_rootfs_Mix").ToShortDateString
        row1("offset") = "400000"
        Dim fi2 As New System.IO.FileInfo("C:\Users\builder\Desktop\Share\OutputFiles\dupli_rootfs_Mix")
        row1("Size") = fi2.Length
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Cells("Size").Tag = fi.Length
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_upgrade.hex", "rootsfs")
        Me.UgrFilesUpgrade.Rows(Me.UDSUpgrades.Rows.Count - 1).Tag = 4194304
        row1("Hex") = False

    End Sub

    ''' <summary>
    ''' Picks the output file when the drop-down opens, keeps it as the only item, and copies it
    ''' into CBDestinationFile, which the checks and the image naming read. The destination is
    ''' cleared first, so cancelling leaves it empty.
    ''' </summary>
    Private Sub ToolStripImageFile_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripImageFile.DropDown
        CBDestinationFile.Text = ""
        SaveFileDialog1.FileName = "DupliDisk5_bay.img"
        SaveFileDialog1.Filter = "img files (*.img)|*.img"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ToolStripImageFile.Items.Clear()
            ToolStripImageFile.Items.Add(SaveFileDialog1.FileName)
            ToolStripImageFile.SelectedIndex = 0
            CBDestinationFile.Text = SaveFileDialog1.FileName
        End If
    End Sub


    ''' <summary>
    ''' Resets OutputImageFile to 16,777,216 bytes, then merges every row whose Hex box is ticked,
    ''' in grid order, at the offset in its offset cell Tag. DoEvents after each step lets the list
    ''' box repaint and the form respond during the native calls.
    ''' </summary>
    Private Sub CreatTheRequestedImage(ByVal OutputImageFile As String)
        Dim ImageSize As UInt32 = &H1000000

        LBCreateImage.Items.Add("Reset target file to 0xffffff....")
        ResetDD5ImageFile(OutputImageFile, ImageSize)
        Application.DoEvents()
        Dim currentrow As UltraGridRow
        Dim filename As String
        For Each currentrow In Me.UgrFilesUpgrade.Rows
            If currentrow.Cells("Hex").Value = True Then
                filename = currentrow.Cells("File Name").Value
                ' A path containing "cfg_" (the check is case-insensitive) is treated as the
                ' configuration file. Its sizes are written before the merge, so the merged copy
                ' carries the current lengths of rows 0, 1 and 2.
                If filename.ToLower.Contains("cfg_") Then
                    SetConfigurationFilesizes(filename, Me.UgrFilesUpgrade.Rows(0).Cells("Size").Tag, Me.UgrFilesUpgrade.Rows(1).Cells("Size").Tag, Me.UgrFilesUpgrade.Rows(2).Cells("Size").Tag)
                End If
                MerageDD5ImageFile(filename, OutputImageFile, currentrow.Cells("offset").Tag)
            End If
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Builds one image named "&lt;destination&gt;_&lt;product&gt;.img". For a destination "a.img"
    ''' and product "X", the result is "a.img_X.img".
    ''' </summary>
    Private Sub ToolStripCreateImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripCreateImage.Click
        UBCreateImage.Enabled = False
        Dim OutputImageFile As String
        OutputImageFile = String.Format("{0}_{1}.img", CBDestinationFile.Text, ToolStripCBProducType.Text)

        If ShouldWeEnableCreatButton() = True Then
            If ToolStripCBProducType.Text = "All" Then
                ' For "All", this loops over every product item except the last one and builds a
                ' separate image for each.
                For i As Integer = 0 To ToolStripCBProducType.Items.Count - 2
                    OutputImageFile = String.Format("{0}_{1}.img", CBDestinationFile.Text, ToolStripCBProducType.Items(i).ToString)
                    CreatTheRequestedImage(OutputImageFile)
                Next

            Else
                CreatTheRequestedImage(OutputImageFile)

            End If
        End If
        UBCreateImage.Enabled = True
    End Sub


    ''' <summary>
    ''' Writes a text manifest and a zip named "DD5_upgrade_&lt;version&gt;.zip" under OutputPah.
    ''' For every ticked row with a file, HexIt receives the source, an output path made from
    ''' OutputPah and the File Name Tag, and the row's offset Tag. The resulting file is added to
    ''' the zip and listed in the manifest. With version 1, 0, 4 the name is
    ''' "DD5_upgrade_1.00.4.zip".
    ''' </summary>
    Private Function ToolStripCraeteupgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) As String
        Dim HI As New HexIt
        Dim CurrentVersion As String = String.Format("{0}.0{1}.{2}", NVersion1.Value, NVersion2.Value, NVersion3.Value)
        Dim archive As New ZipForge
        Dim currentrow As UltraGridRow
        Dim manifest As StreamWriter
        archive.FileName = String.Format("{0}DD5_upgrade_{1}.zip", OutputPah, CurrentVersion)
        archive.OpenArchive(System.IO.FileMode.Create)
        archive.BaseDir = UpgratePah
        archive.AddFiles(String.Format("{0}DD5_upgrade_{1}.txt.txt", OutputPah, CurrentVersion))

        ' Manifest layout: a title line, the local date and time, ":Start", one ":File:<hex name>"
        ' line per packaged file, and ":End".
        manifest = System.IO.File.CreateText(String.Format("{0}DD5_upgrade_{1}.txt", OutputPah, CurrentVersion))
        Try
            manifest.WriteLine("DupliDisk-5 Upgrade File")
            manifest.WriteLine(String.Format("{0} {1}", Now.ToLongDateString, Now.ToLongTimeString))
            manifest.WriteLine(":Start")
            ToolStrip1.Enabled = False

            For Each currentrow In Me.UgrFilesUpgrade.Rows
                ' The text comparison relies on a ticked boolean cell displaying as "True".
                ' CreatTheRequestedImage compares Value instead.
                If currentrow.Cells("Hex").Text = "True" Then
                    If currentrow.Cells("File Name").Value <> "" Then
                        ' CUInt turns a Tag that was never set into 0. The offsets used here, up
                        ' to 12582912, fit in UInt32.
                        HI.ProcessBinaryFileToHexFile(currentrow.Cells("File Name").Value, String.Format("{0}\{1}", OutputPah, currentrow.Cells("File Name").Tag), CUInt(currentrow.Cells("Offset").Tag), 0)
                        manifest.WriteLine(String.Format(":{0}{1}", "File:", currentrow.Cells("File Name").Tag))
                        archive.AddFiles(String.Format("{0}\{1}", OutputPah, currentrow.Cells("File Name").Tag))
                    End If
                End If
            Next
            manifest.WriteLine(":End")
            manifest.Close()
            ' The manifest is added only after it is closed, so the archive gets the full text.
            archive.AddFiles(String.Format("{0}DD5_upgrade_{1}.txt", OutputPah, CurrentVersion))
        Finally
            manifest.Close()
            archive.CloseArchive()
            ToolStrip1.Enabled = True
        End Try
        Return archive.FileName
    End Function

    ''' <summary>
    ''' Same flow as the upgrade package, named "DD5_Base_&lt;version&gt;", without setting a base
    ''' directory on the archive. In Base mode rows 0 to 2 are ticked and use the "_base.hex" names.
    ''' </summary>
    Private Function ToolStripCraeteBase_Click() As String
        Dim HI As New HexIt
        Dim CurrentVersion As String = String.Format("{0}.0{1}.{2}", NVersion1.Value, NVersion2.Value, NVersion3.Value)
        Dim archive As New ZipForge
        Dim currentrow As UltraGridRow
        Dim manifest As StreamWriter
        archive.FileName = String.Format("{0}DD5_Base_{1}.zip", OutputPah, CurrentVersion)
        archive.OpenArchive(System.IO.FileMode.Create)

        manifest = System.IO.File.CreateText(String.Format("{0}DD5_Base_{1}.txt", OutputPah, CurrentVersion))
        Try
            manifest.WriteLine("DupliDisk-5 Base File")
            manifest.WriteLine(String.Format("{0} {1}", Now.ToLongDateString, Now.ToLongTimeString))
            manifest.WriteLine(":Start")
            ToolStrip1.Enabled = False

            For Each currentrow In Me.UgrFilesUpgrade.Rows
                If currentrow.Cells("Hex").Text = "True" Then
                    If currentrow.Cells("File Name").Value <> "" Then
                        HI.ProcessBinaryFileToHexFile(currentrow.Cells("File Name").Value, String.Format("{0}\{1}", OutputPah, currentrow.Cells("File Name").Tag), CUInt(currentrow.Cells("Offset").Tag), 0)
                        manifest.WriteLine(String.Format(":{0}{1}", "File:", currentrow.Cells("File Name").Tag))
                        archive.AddFiles(String.Format("{0}\{1}", OutputPah, currentrow.Cells("File Name").Tag))
                    End If
                End If

            Next
            manifest.WriteLine(":End")
            manifest.Close()
            archive.AddFiles(String.Format("{0}DD5_Base_{1}.txt", OutputPah, CurrentVersion))
        Finally
            manifest.Close()
            archive.CloseArchive()
            ToolStrip1.Enabled = True
        End Try

        Return archive.FileName

    End Function
    ''' <summary>
    ''' Builds the factory image "DD5_factory_&lt;version&gt;.img" under OutputPah with
    ''' CreatTheRequestedImage and returns that path for btnForward to distribute.
    ''' </summary>
    Private Function ToolStripCraeteProduction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) As String
        Dim outputTarsonFileName As String
        Dim HI As New HexIt
        Dim CurrentVersion As String = String.Format("{0}.0{1}.{2}", NVersion1.Value, NVersion2.Value, NVersion3.Value)

        outputTarsonFileName = String.Format("{0}DD5_factory_{1}.img", OutputPah, CurrentVersion)
        Dim archive As New ZipForge
        CreatTheRequestedImage(String.Format("{0}DD5_factory_{1}.img", OutputPah, CurrentVersion))
        ToolStrip1.Enabled = True

        Return outputTarsonFileName
    End Function

    ''' <summary>
    ''' Copies a finished file into "&lt;release root&gt;\&lt;product&gt;\&lt;version&gt;",
    ''' overwriting any earlier copy. The version is the third "_" field of the file name without
    ''' its extension: "DD5_Base_1.00.4.zip" gives "1.00.4". These folder names are what
    ''' GetLastReleaseVersion reads back.
    ''' </summary>
    Private Sub DistrebutFiles(ByVal type As String, ByVal filename As String)
        Dim foldername As String = System.IO.Path.GetFileNameWithoutExtension(filename)
        Dim MaindestFolder As String

        Dim splitfoldername() As String = foldername.Split("_")
        ' The name must contain at least two underscores, or index 2 is out of range.
        MaindestFolder = String.Format("N:\Engineering\DD5\Code Release\{0}\{1}", ToolStripCBProducType.SelectedItem, splitfoldername(2))
        System.IO.Directory.CreateDirectory(MaindestFolder)

        System.IO.File.Copy(filename, String.Format("{0}\{1}", MaindestFolder, System.IO.Path.GetFileName(filename)), True)


    End Sub


    ''' <summary>
    ''' Sets OutputPah for the chosen file type, builds that package, and copies it to the release
    ''' share when the distribute box is ticked. This OutputPah has a trailing separator and
    ''' replaces the one set by the file-type handler.
    ''' </summary>
    Private Sub btnForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForward.Click

        Dim FullFileName As String = ""

        Select Case TstripCBFileType.SelectedItem
            Case "Base"
                OutputPah = "C:\Users\builder\Desktop\Share\DD5_Base_Files\"
                FullFileName = ToolStripCraeteBase_Click()
                If CBDistrebuteIt.CheckState = Windows.Forms.CheckState.Checked Then
                    DistrebutFiles(TstripCBFileType.SelectedItem, FullFileName)
                End If

            Case "upgrade"
                OutputPah = "C:\Users\builder\Desktop\Share\DD5_Upgrade_Files\"
                FullFileName = ToolStripCraeteupgrade_Click(sender, e)
                If CBDistrebuteIt.CheckState = Windows.Forms.CheckState.Checked Then
                    DistrebutFiles(TstripCBFileType.SelectedItem, FullFileName)
                End If
            Case "Production"
                OutputPah = "C:\Users\builder\Desktop\Share\DD5_Production_Files\"
                FullFileName = ToolStripCraeteProduction_Click(sender, e)
                If CBDistrebuteIt.CheckState = Windows.Forms.CheckState.Checked Then
                    DistrebutFiles(TstripCBFileType.SelectedItem, FullFileName)
                End If
            Case "All"
                If FullFileName <> "" Then
                    DistrebutFiles(TstripCBFileType.SelectedItem, FullFileName)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' When distribution is on and the product folder exists, reads the release subfolder names and
    ''' adds one to the version taken from the last one returned. "1.00.4" becomes the digits
    ''' "1004", then 1005, giving 1, 00 and 5. "1.00.9" becomes 1010, giving 1, 01 and 0. This split
    ''' assumes a four-digit result.
    ''' </summary>
    Private Sub GetLastReleaseVersion()
        Dim files As String()
        Dim folder As String
        If CBDistrebuteIt.CheckState() = CheckState.Unchecked Then
            Exit Sub

        End If

        folder = String.Format("N:\Engineering\DD5\Code Release\{0}\", ToolStripCBProducType.SelectedItem)
        If System.IO.Directory.Exists(folder) = False Then
            Exit Sub
        End If
        files = System.IO.Directory.GetDirectories(folder)

        Dim lst As New List(Of String)

        For Each lastFolder As String In files

            ' GetDirectories returns paths that start with the folder string as given, so removing
            ' it leaves the bare version name.
            lst.Add(lastFolder.Replace(folder, ""))
        Next
        Dim VersionTostart As String = "1.00.0"
        Dim IversionValue As Integer
        If files.Length Then
            VersionTostart = files(files.Length() - 1).Replace(folder, "")
            ' With Option Strict off, the digit string is converted to an Integer here and
            ' converted back to a string on the later assignment.
            IversionValue = VersionTostart.Replace(".", "")
            IversionValue += 1
            VersionTostart = IversionValue
        End If
        NVersion1.Value = VersionTostart.Substring(0, 1)
        NVersion2.Value = VersionTostart.Substring(1, 2)
        NVersion3.Value = VersionTostart.Substring(3, 1)

    End Sub
    ''' <summary>
    ''' Resets the configuration row to hidden and unticked, refreshes the version, and then sets up
    ''' the rows for the chosen mode. For each row it sets the offset (row Tag, offset text via Hex,
    ''' offset cell Tag), the hex output name and the Hex tick. The build methods read only these
    ''' Tags and ticks, so this handler must have run before any build.
    ''' </summary>
    Private Sub TstripCBFileType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TstripCBFileType.SelectedIndexChanged

        UgrFilesUpgrade.Rows(3).Hidden = True
        UgrFilesUpgrade.Rows(3).Cells("Hex").Value = False
        GetLastReleaseVersion()

        Select Case TstripCBFileType.SelectedItem
            Case "Base"
                Me.UgrFilesUpgrade.Rows(0).Tag = BaseFiles.ValueListItems(0).DataValue
                Me.UgrFilesUpgrade.Rows(1).Tag = BaseFiles.ValueListItems(1).DataValue
                Me.UgrFilesUpgrade.Rows(2).Tag = BaseFiles.ValueListItems(2).DataValue

                Me.UgrFilesUpgrade.Rows(0).Activation = Activation.AllowEdit
                ' Hex(1048576) gives "100000", which matches the offset text written when the rows
                ' were built.
                UgrFilesUpgrade.Rows(0).Cells("offset").Value = Hex(UgrFilesUpgrade.Rows(0).Tag)
                UgrFilesUpgrade.Rows(1).Cells("offset").Value = Hex(UgrFilesUpgrade.Rows(1).Tag)
                UgrFilesUpgrade.Rows(2).Cells("offset").Value = Hex(UgrFilesUpgrade.Rows(2).Tag)
                UgrFilesUpgrade.Rows(0).Cells("offset").Tag = UgrFilesUpgrade.Rows(0).Tag
                UgrFilesUpgrade.Rows(1).Cells("offset").Tag = UgrFilesUpgrade.Rows(1).Tag
                UgrFilesUpgrade.Rows(2).Cells("offset").Tag = UgrFilesUpgrade.Rows(2).Tag
                UgrFilesUpgrade.Rows(0).Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_base.hex", "uboot")
                UgrFilesUpgrade.Rows(1).Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_base.hex", "uimage")
                UgrFilesUpgrade.Rows(2).Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_base.hex", "rootfs")
                UgrFilesUpgrade.Rows(0).Cells("Hex").Value = True
                UgrFilesUpgrade.Rows(1).Cells("Hex").Value = True
                UgrFilesUpgrade.Rows(2).Cells("Hex").Value = True

                UgrFilesUpgrade.Rows(0).Cells("Hex").Hidden = False
                UgrFilesUpgrade.Rows(1).Cells("Hex").Hidden = False
                UgrFilesUpgrade.Rows(2).Cells("Hex").Hidden = False

                ' Replaced with a trailing-separator version by btnForward before any package is
                ' written.
                OutputPah = "C:\Users\builder\Desktop\Share\DD5_Base_Files"
            Case "upgrade"

                ' Upgrade mode leaves row 0 disabled and unticked, with its Tags untouched. Only
                ' rows 1 and 2 are packaged, at 0x800000 and 0xC00000.
                UgrFilesUpgrade.Rows(0).Activation = Activation.Disabled
                Me.UgrFilesUpgrade.Rows(1).Tag = UpgradeFiles.ValueListItems(0).DataValue
                Me.UgrFilesUpgrade.Rows(2).Tag = UpgradeFiles.ValueListItems(1).DataValue


                UgrFilesUpgrade.Rows(1).Cells("offset").Value = Hex(UgrFilesUpgrade.Rows(1).Tag)
                UgrFilesUpgrade.Rows(2).Cells("offset").Value = Hex(UgrFilesUpgrade.Rows(2).Tag)

                UgrFilesUpgrade.Rows(1).Cells("offset").Tag = UgrFilesUpgrade.Rows(1).Tag
                UgrFilesUpgrade.Rows(2).Cells("offset").Tag = UgrFilesUpgrade.Rows(2).Tag
                UgrFilesUpgrade.Rows(1).Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_upgrade.hex", "uimage")
                UgrFilesUpgrade.Rows(2).Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_upgrade.hex", "rootfs")
                UgrFilesUpgrade.Rows(0).Cells("Hex").Value = False
                UgrFilesUpgrade.Rows(1).Cells("Hex").Value = True
                UgrFilesUpgrade.Rows(2).Cells("Hex").Value = True

                UgrFilesUpgrade.Rows(0).Cells("Hex").Hidden = False
                UgrFilesUpgrade.Rows(1).Cells("Hex").Hidden = False
                UgrFilesUpgrade.Rows(2).Cells("Hex").Hidden = False

                OutputPah = "C:\Users\builder\Desktop\Share\DD5_Upgrade_Files"
            Case "Production"
                ' All four rows are used. With the order in Load, row 3 (configuration) gets
                ' 917504, which displays as "E0000".
                Me.UgrFilesUpgrade.Rows(0).Tag = ProductionFiles.ValueListItems(0).DataValue
                Me.UgrFilesUpgrade.Rows(1).Tag = ProductionFiles.ValueListItems(1).DataValue
                Me.UgrFilesUpgrade.Rows(2).Tag = ProductionFiles.ValueListItems(2).DataValue
                Me.UgrFilesUpgrade.Rows(3).Tag = ProductionFiles.ValueListItems(3).DataValue

                UgrFilesUpgrade.Rows(0).Activation = Activation.AllowEdit

                UgrFilesUpgrade.Rows(0).Cells("offset").Value = Hex(UgrFilesUpgrade.Rows(0).Tag)
                UgrFilesUpgrade.Rows(1).Cells("offset").Value = Hex(UgrFilesUpgrade.Rows(1).Tag)
                UgrFilesUpgrade.Rows(2).Cells("offset").Value = Hex(UgrFilesUpgrade.Rows(2).Tag)
                UgrFilesUpgrade.Rows(3).Cells("offset").Value = Hex(UgrFilesUpgrade.Rows(3).Tag)


                UgrFilesUpgrade.Rows(0).Cells("offset").Tag = UgrFilesUpgrade.Rows(0).Tag
                UgrFilesUpgrade.Rows(1).Cells("offset").Tag = UgrFilesUpgrade.Rows(1).Tag
                UgrFilesUpgrade.Rows(2).Cells("offset").Tag = UgrFilesUpgrade.Rows(2).Tag
                UgrFilesUpgrade.Rows(3).Cells("offset").Tag = UgrFilesUpgrade.Rows(3).Tag

                UgrFilesUpgrade.Rows(0).Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_base.hex", "uboot")
                UgrFilesUpgrade.Rows(1).Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_base.hex", "uimage")
                UgrFilesUpgrade.Rows(2).Cells("File Name").Tag = String.Format("DupliDisk-5_{0}_base.hex", "rootfs")

                ' Every row is ticked and its checkbox hidden, so a production image always merges
                ' all four files, and the configuration gets its sizes first.
                UgrFilesUpgrade.Rows(0).Cells("Hex").Value = True
                UgrFilesUpgrade.Rows(1).Cells("Hex").Value = True
                UgrFilesUpgrade.Rows(2).Cells("Hex").Value = True
                UgrFilesUpgrade.Rows(3).Cells("Hex").Value = True

                UgrFilesUpgrade.Rows(0).Cells("Hex").Hidden = True
                UgrFilesUpgrade.Rows(1).Cells("Hex").Hidden = True
                UgrFilesUpgrade.Rows(2).Cells("Hex").Hidden = True
                UgrFilesUpgrade.Rows(3).Cells("Hex").Hidden = True

                ' The configuration row is shown only in Production mode. Every other mode hides
                ' and unticks it at the top of this handler.
                UgrFilesUpgrade.Rows(3).Hidden = False

                OutputPah = "C:\Users\builder\Desktop\Share\DD5_Production_Files"

        End Select


    End Sub

    ''' <summary>
    ''' The release folder, and so the next version number, depends on the product, so it is read
    ''' again here.
    ''' </summary>
    Private Sub ToolStripCBProducType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripCBProducType.SelectedIndexChanged
        GetLastReleaseVersion()
    End Sub
End Class
