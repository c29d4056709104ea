Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Partial Public Class HexEditor
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HexEditor))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Offset")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("0")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("1")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("2")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("3")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("4")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("5")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("6")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("7")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("8")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("9")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("10")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("11")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("12")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("13")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("14")
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("15")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AsciiData")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Offset")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("0")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("1")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("2")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("3")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("4")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("5")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("6")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("7")
        Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("8")
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("9")
        Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("10")
        Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("11")
        Dim UltraDataColumn14 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("12")
        Dim UltraDataColumn15 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("13")
        Dim UltraDataColumn16 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("14")
        Dim UltraDataColumn17 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("15")
        Dim UltraDataColumn18 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("AsciiData")
        Dim UltraDataColumn19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Offset")
        Dim UltraDataColumn20 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("0")
        Dim UltraDataColumn21 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("1")
        Dim UltraDataColumn22 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("2")
        Dim UltraDataColumn23 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("3")
        Dim UltraDataColumn24 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("4")
        Dim UltraDataColumn25 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("5")
        Dim UltraDataColumn26 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("6")
        Dim UltraDataColumn27 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("7")
        Dim UltraDataColumn28 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("8")
        Dim UltraDataColumn29 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("9")
        Dim UltraDataColumn30 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("10")
        Dim UltraDataColumn31 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("11")
        Dim UltraDataColumn32 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("12")
        Dim UltraDataColumn33 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("13")
        Dim UltraDataColumn34 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("14")
        Dim UltraDataColumn35 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("15")
        Dim UltraDataColumn36 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("AsciiData")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Offset")
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("0")
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("1")
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("2")
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("3")
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("4")
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("5")
        Dim UltraGridColumn26 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("6")
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("7")
        Dim UltraGridColumn28 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("8")
        Dim UltraGridColumn29 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("9")
        Dim UltraGridColumn30 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("10")
        Dim UltraGridColumn31 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("11")
        Dim UltraGridColumn32 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("12")
        Dim UltraGridColumn33 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("13")
        Dim UltraGridColumn34 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("14")
        Dim UltraGridColumn35 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("15")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraDataColumn37 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Offset")
        Dim UltraDataColumn38 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("0")
        Dim UltraDataColumn39 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("1")
        Dim UltraDataColumn40 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("2")
        Dim UltraDataColumn41 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("3")
        Dim UltraDataColumn42 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("4")
        Dim UltraDataColumn43 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("5")
        Dim UltraDataColumn44 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("6")
        Dim UltraDataColumn45 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("7")
        Dim UltraDataColumn46 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("8")
        Dim UltraDataColumn47 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("9")
        Dim UltraDataColumn48 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("10")
        Dim UltraDataColumn49 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("11")
        Dim UltraDataColumn50 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("12")
        Dim UltraDataColumn51 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("13")
        Dim UltraDataColumn52 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("14")
        Dim UltraDataColumn53 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("15")
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraDataColumn54 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Description")
        Dim UltraDataColumn55 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Options")
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.LBBookMarks = New System.Windows.Forms.ListBox()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.LBChecksums = New System.Windows.Forms.ListBox()
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.LBSearchValues = New System.Windows.Forms.ListBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.FilesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompareToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FoldersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompareFolders = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateFolders = New System.Windows.Forms.ToolStripMenuItem()
        Me.VolumeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalyzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompareToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicateToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComapreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VolumesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RawDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BitMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisksToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DuplicateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FoldersToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileByFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VHDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VolumeToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisksToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileByFileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.EreaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VolumeToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RecentFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DriveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.PhysicalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogicalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataSizeToViewStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bytes512ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bytes1024ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bytes2048ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bytes4096ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bytes8192ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertBlockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddBookMarkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreferncesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoToAddressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoToAdrressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValueToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StringToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValueToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StringToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClusterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ByteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Long32BitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ULong64BitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotePadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChecksumGenertatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BookMarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.SaveAsText = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintDuplicationReport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.Main_ButtonGoToStart = New System.Windows.Forms.ToolStripButton()
        Me.Main_ButtonGoToPrevious = New System.Windows.Forms.ToolStripButton()
        Me.Main_ButtonGoToNext = New System.Windows.Forms.ToolStripButton()
        Me.File_ButtonGoToLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolViewBytes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolViewWords = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolViewLongs = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolViewQuads = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSectorvsCluster = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpBackupHistory = New System.Windows.Forms.ToolStripButton()
        Me.PnlDeviceInfo = New System.Windows.Forms.Panel()
        Me.PanelSelectDevice = New System.Windows.Forms.Panel()
        Me.GBDeviceInfo = New System.Windows.Forms.GroupBox()
        Me.LBDriveInfo = New System.Windows.Forms.ListBox()
        Me.GBDrive_FileName = New System.Windows.Forms.GroupBox()
        Me.CBDevices = New System.Windows.Forms.ComboBox()
        Me.PanelFilesCompare = New System.Windows.Forms.Panel()
        Me.UBStartCompare = New Infragistics.Win.Misc.UltraButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CBFile2 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CBFile1 = New System.Windows.Forms.ComboBox()
        Me.PanelFunctions = New System.Windows.Forms.Panel()
        Me.GBGoToAddress = New System.Windows.Forms.GroupBox()
        Me.LblNupDown = New System.Windows.Forms.Label()
        Me.UosBlockVsOffset = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.UBGoToAdrress = New Infragistics.Win.Misc.UltraButton()
        Me.NudGoToAdrressNumber = New System.Windows.Forms.NumericUpDown()
        Me.ugrHexEditor = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UDSHexDataMain = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.LblOffsetSeprator = New System.Windows.Forms.Label()
        Me.lblAsciiColumnSeparatot = New System.Windows.Forms.Label()
        Me.UDSDeviceInfo = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PanelHexEditor = New System.Windows.Forms.Panel()
        Me.PanelFilesComapre = New System.Windows.Forms.Panel()
        Me.ugrCompareFiles = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UDSComapreData = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PicGoHome = New Infragistics.Win.Misc.UltraGroupBox()
        Me.PicHome = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.picSendLogs = New Infragistics.Win.Misc.UltraGroupBox()
        Me.PictureSendLogs = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.picVisitWebsite = New Infragistics.Win.Misc.UltraGroupBox()
        Me.PictureVistWebSite = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.PicureViewManual = New Infragistics.Win.Misc.UltraGroupBox()
        Me.picViewManual = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.HelpTopic = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UTControlMain = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.UDSPrefernces = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.UltraTabPageControl5.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.PnlDeviceInfo.SuspendLayout()
        Me.PanelSelectDevice.SuspendLayout()
        Me.GBDeviceInfo.SuspendLayout()
        Me.GBDrive_FileName.SuspendLayout()
        Me.PanelFilesCompare.SuspendLayout()
        Me.PanelFunctions.SuspendLayout()
        Me.GBGoToAddress.SuspendLayout()
        CType(Me.UosBlockVsOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudGoToAdrressNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugrHexEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSHexDataMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSDeviceInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelHexEditor.SuspendLayout()
        Me.PanelFilesComapre.SuspendLayout()
        CType(Me.ugrCompareFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSComapreData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicGoHome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PicGoHome.SuspendLayout()
        CType(Me.picSendLogs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picSendLogs.SuspendLayout()
        CType(Me.picVisitWebsite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picVisitWebsite.SuspendLayout()
        CType(Me.PicureViewManual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PicureViewManual.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.UTControlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UTControlMain.SuspendLayout()
        CType(Me.UDSPrefernces, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.UltraTabPageControl1.Controls.Add(Me.LBBookMarks)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(1100, 88)
        Me.LBBookMarks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBBookMarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBBookMarks.FormattingEnabled = True
        Me.LBBookMarks.Location = New System.Drawing.Point(0, 0)
        Me.LBBookMarks.Name = "LBBookMarks"
        Me.LBBookMarks.Size = New System.Drawing.Size(1100, 88)
        Me.LBBookMarks.TabIndex = 2
        Me.UltraTabPageControl2.Controls.Add(Me.LBChecksums)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(1100, 88)
        Me.LBChecksums.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBChecksums.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBChecksums.FormattingEnabled = True
        Me.LBChecksums.Location = New System.Drawing.Point(0, 0)
        Me.LBChecksums.Name = "LBChecksums"
        Me.LBChecksums.Size = New System.Drawing.Size(1100, 88)
        Me.LBChecksums.TabIndex = 3
        Me.UltraTabPageControl5.Controls.Add(Me.LBSearchValues)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(1100, 88)
        Me.LBSearchValues.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBSearchValues.FormattingEnabled = True
        Me.LBSearchValues.Location = New System.Drawing.Point(0, 0)
        Me.LBSearchValues.Name = "LBSearchValues"
        Me.LBSearchValues.Size = New System.Drawing.Size(1099, 82)
        Me.LBSearchValues.TabIndex = 171
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.DriveToolStripMenuItem, Me.EditToolStripMenuItem, Me.GoToAddressToolStripMenuItem, Me.ViewTypeToolStripMenuItem, Me.ToolsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1114, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.NewToolStripMenuItem, Me.CloseToolStripMenuItem, Me.ToolStripMenuItem1, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.SaveAllToolStripMenuItem, Me.SaveSelectionToolStripMenuItem, Me.ToolStripMenuItem2, Me.ExportToolStripMenuItem, Me.ToolStripMenuItem3, Me.FilesToolStripMenuItem2, Me.FoldersToolStripMenuItem, Me.VolumeToolStripMenuItem1, Me.DisksToolStripMenuItem, Me.ComapreToolStripMenuItem, Me.ToolStripSeparator1, Me.DuplicateToolStripMenuItem, Me.ToolStripSeparator6, Me.EreaseToolStripMenuItem, Me.ToolStripSeparator9, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintSetupToolStripMenuItem, Me.ToolStripMenuItem5, Me.RecentFileToolStripMenuItem, Me.ToolStripMenuItem6, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.NewToolStripMenuItem.Text = "New"
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(146, 6)
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        Me.SaveAllToolStripMenuItem.Name = "SaveAllToolStripMenuItem"
        Me.SaveAllToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.SaveAllToolStripMenuItem.Text = "Save All"
        Me.SaveSelectionToolStripMenuItem.Name = "SaveSelectionToolStripMenuItem"
        Me.SaveSelectionToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.SaveSelectionToolStripMenuItem.Text = "Save Selection"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(146, 6)
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ExportToolStripMenuItem.Text = "Export...."
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(146, 6)
        Me.FilesToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompareToolStripMenuItem1, Me.DuplicateToolStripMenuItem2})
        Me.FilesToolStripMenuItem2.Name = "FilesToolStripMenuItem2"
        Me.FilesToolStripMenuItem2.Size = New System.Drawing.Size(149, 22)
        Me.FilesToolStripMenuItem2.Text = "Files...."
        Me.FilesToolStripMenuItem2.Visible = False
        Me.CompareToolStripMenuItem1.Name = "CompareToolStripMenuItem1"
        Me.CompareToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.CompareToolStripMenuItem1.Text = "Compare"
        Me.DuplicateToolStripMenuItem2.Name = "DuplicateToolStripMenuItem2"
        Me.DuplicateToolStripMenuItem2.Size = New System.Drawing.Size(124, 22)
        Me.DuplicateToolStripMenuItem2.Text = "Duplicate"
        Me.FoldersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompareFolders, Me.DuplicateFolders})
        Me.FoldersToolStripMenuItem.Name = "FoldersToolStripMenuItem"
        Me.FoldersToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.FoldersToolStripMenuItem.Text = "Folders"
        Me.FoldersToolStripMenuItem.Visible = False
        Me.CompareFolders.Name = "CompareFolders"
        Me.CompareFolders.Size = New System.Drawing.Size(124, 22)
        Me.CompareFolders.Text = "Compare"
        Me.DuplicateFolders.Name = "DuplicateFolders"
        Me.DuplicateFolders.Size = New System.Drawing.Size(124, 22)
        Me.DuplicateFolders.Text = "Duplicate"
        Me.VolumeToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompareToolStripMenuItem, Me.DuplicateToolStripMenuItem1, Me.AnalyzeToolStripMenuItem})
        Me.VolumeToolStripMenuItem1.Name = "VolumeToolStripMenuItem1"
        Me.VolumeToolStripMenuItem1.Size = New System.Drawing.Size(149, 22)
        Me.VolumeToolStripMenuItem1.Text = "Volumes...."
        Me.VolumeToolStripMenuItem1.Visible = False
        Me.CompareToolStripMenuItem.Name = "CompareToolStripMenuItem"
        Me.CompareToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.CompareToolStripMenuItem.Text = "Compare"
        Me.DuplicateToolStripMenuItem1.Name = "DuplicateToolStripMenuItem1"
        Me.DuplicateToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.DuplicateToolStripMenuItem1.Text = "Duplicate"
        Me.AnalyzeToolStripMenuItem.Name = "AnalyzeToolStripMenuItem"
        Me.AnalyzeToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.AnalyzeToolStripMenuItem.Text = "Analyze"
        Me.DisksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompareToolStripMenuItem2, Me.DuplicateToolStripMenuItem3})
        Me.DisksToolStripMenuItem.Name = "DisksToolStripMenuItem"
        Me.DisksToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.DisksToolStripMenuItem.Text = "Disks...."
        Me.DisksToolStripMenuItem.Visible = False
        Me.CompareToolStripMenuItem2.Name = "CompareToolStripMenuItem2"
        Me.CompareToolStripMenuItem2.Size = New System.Drawing.Size(124, 22)
        Me.CompareToolStripMenuItem2.Text = "Compare"
        Me.DuplicateToolStripMenuItem3.Name = "DuplicateToolStripMenuItem3"
        Me.DuplicateToolStripMenuItem3.Size = New System.Drawing.Size(124, 22)
        Me.DuplicateToolStripMenuItem3.Text = "Duplicate"
        Me.ComapreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilesToolStripMenuItem, Me.FolderToolStripMenuItem, Me.VolumesToolStripMenuItem, Me.DisksToolStripMenuItem1})
        Me.ComapreToolStripMenuItem.Name = "ComapreToolStripMenuItem"
        Me.ComapreToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ComapreToolStripMenuItem.Text = "Compare....."
        Me.FilesToolStripMenuItem.Name = "FilesToolStripMenuItem"
        Me.FilesToolStripMenuItem.Size = New System.Drawing.Size(AsciiDatatSize, 22)
        Me.FilesToolStripMenuItem.Text = "Files"
        Me.FolderToolStripMenuItem.Name = "FolderToolStripMenuItem"
        Me.FolderToolStripMenuItem.Size = New System.Drawing.Size(AsciiDatatSize, 22)
        Me.FolderToolStripMenuItem.Text = "Folders"
        Me.VolumesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilesToolStripMenuItem1, Me.RawDataToolStripMenuItem, Me.BitMapToolStripMenuItem})
        Me.VolumesToolStripMenuItem.Name = "VolumesToolStripMenuItem"
        Me.VolumesToolStripMenuItem.Size = New System.Drawing.Size(AsciiDatatSize, 22)
        Me.VolumesToolStripMenuItem.Text = "Volumes"
        Me.FilesToolStripMenuItem1.Name = "FilesToolStripMenuItem1"
        Me.FilesToolStripMenuItem1.Size = New System.Drawing.Size(139, 22)
        Me.FilesToolStripMenuItem1.Text = "File by File"
        Me.RawDataToolStripMenuItem.Name = "RawDataToolStripMenuItem"
        Me.RawDataToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.RawDataToolStripMenuItem.Text = "Byte by Byte"
        Me.BitMapToolStripMenuItem.Name = "BitMapToolStripMenuItem"
        Me.BitMapToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.BitMapToolStripMenuItem.Text = "Bit Map"
        Me.DisksToolStripMenuItem1.Name = "DisksToolStripMenuItem1"
        Me.DisksToolStripMenuItem1.Size = New System.Drawing.Size(AsciiDatatSize, 22)
        Me.DisksToolStripMenuItem1.Text = "Disks"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(146, 6)
        Me.DuplicateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1, Me.FoldersToolStripMenuItem1, Me.VolumeToolStripMenuItem, Me.DisksToolStripMenuItem2})
        Me.DuplicateToolStripMenuItem.Name = "DuplicateToolStripMenuItem"
        Me.DuplicateToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.DuplicateToolStripMenuItem.Text = "Duplicate....."
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(AsciiDatatSize, 22)
        Me.FileToolStripMenuItem1.Text = "Files"
        Me.FoldersToolStripMenuItem1.Name = "FoldersToolStripMenuItem1"
        Me.FoldersToolStripMenuItem1.Size = New System.Drawing.Size(AsciiDatatSize, 22)
        Me.FoldersToolStripMenuItem1.Text = "Folders"
        Me.VolumeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileByFileToolStripMenuItem, Me.ImageToolStripMenuItem})
        Me.VolumeToolStripMenuItem.Name = "VolumeToolStripMenuItem"
        Me.VolumeToolStripMenuItem.Size = New System.Drawing.Size(AsciiDatatSize, 22)
        Me.VolumeToolStripMenuItem.Text = "Volumes"
        Me.FileByFileToolStripMenuItem.Name = "FileByFileToolStripMenuItem"
        Me.FileByFileToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.FileByFileToolStripMenuItem.Text = "File by File"
        Me.ImageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VHDToolStripMenuItem, Me.VolumeToolStripMenuItem2})
        Me.ImageToolStripMenuItem.Name = "ImageToolStripMenuItem"
        Me.ImageToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ImageToolStripMenuItem.Text = "Image"
        Me.VHDToolStripMenuItem.Name = "VHDToolStripMenuItem"
        Me.VHDToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.VHDToolStripMenuItem.Text = "VHD"
        Me.VolumeToolStripMenuItem2.Name = "VolumeToolStripMenuItem2"
        Me.VolumeToolStripMenuItem2.Size = New System.Drawing.Size(115, 22)
        Me.VolumeToolStripMenuItem2.Text = "Volume"
        Me.DisksToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileByFileToolStripMenuItem1, Me.ImageToolStripMenuItem1})
        Me.DisksToolStripMenuItem2.Name = "DisksToolStripMenuItem2"
        Me.DisksToolStripMenuItem2.Size = New System.Drawing.Size(AsciiDatatSize, 22)
        Me.DisksToolStripMenuItem2.Text = "Disks"
        Me.FileByFileToolStripMenuItem1.Name = "FileByFileToolStripMenuItem1"
        Me.FileByFileToolStripMenuItem1.Size = New System.Drawing.Size(129, 22)
        Me.FileByFileToolStripMenuItem1.Text = "File by File"
        Me.ImageToolStripMenuItem1.Name = "ImageToolStripMenuItem1"
        Me.ImageToolStripMenuItem1.Size = New System.Drawing.Size(129, 22)
        Me.ImageToolStripMenuItem1.Text = "Image"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(146, 6)
        Me.EreaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem2, Me.FolderToolStripMenuItem1, Me.VolumeToolStripMenuItem3, Me.DiskToolStripMenuItem})
        Me.EreaseToolStripMenuItem.Name = "EreaseToolStripMenuItem"
        Me.EreaseToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.EreaseToolStripMenuItem.Text = "Erease...."
        Me.FileToolStripMenuItem2.Name = "FileToolStripMenuItem2"
        Me.FileToolStripMenuItem2.Size = New System.Drawing.Size(115, 22)
        Me.FileToolStripMenuItem2.Text = "File"
        Me.FolderToolStripMenuItem1.Name = "FolderToolStripMenuItem1"
        Me.FolderToolStripMenuItem1.Size = New System.Drawing.Size(115, 22)
        Me.FolderToolStripMenuItem1.Text = "Folder"
        Me.VolumeToolStripMenuItem3.Name = "VolumeToolStripMenuItem3"
        Me.VolumeToolStripMenuItem3.Size = New System.Drawing.Size(115, 22)
        Me.VolumeToolStripMenuItem3.Text = "Volume"
        Me.DiskToolStripMenuItem.Name = "DiskToolStripMenuItem"
        Me.DiskToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.DiskToolStripMenuItem.Text = "Disk"
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(146, 6)
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Preview"
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.PrintSetupToolStripMenuItem.Text = "Print Setup...."
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(146, 6)
        Me.RecentFileToolStripMenuItem.Name = "RecentFileToolStripMenuItem"
        Me.RecentFileToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.RecentFileToolStripMenuItem.Text = "Recent Files"
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(146, 6)
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        Me.DriveToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.PhysicalToolStripMenuItem, Me.ToolStripMenuItem8, Me.LogicalToolStripMenuItem})
        Me.DriveToolStripMenuItem.Name = "DriveToolStripMenuItem"
        Me.DriveToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.DriveToolStripMenuItem.Text = "Drive"
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(153, 6)
        Me.PhysicalToolStripMenuItem.Checked = True
        Me.PhysicalToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PhysicalToolStripMenuItem.Name = "PhysicalToolStripMenuItem"
        Me.PhysicalToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.PhysicalToolStripMenuItem.Text = "Physical Device"
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(153, 6)
        Me.LogicalToolStripMenuItem.Name = "LogicalToolStripMenuItem"
        Me.LogicalToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.LogicalToolStripMenuItem.Text = "Logical Volume"
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataSizeToViewStripMenuItem, Me.ToolStripMenuItem9, Me.InsertBlockToolStripMenuItem, Me.AddBookMarkToolStripMenuItem, Me.PreferncesToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        Me.DataSizeToViewStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bytes512ToolStripMenuItem, Me.Bytes1024ToolStripMenuItem, Me.Bytes2048ToolStripMenuItem, Me.Bytes4096ToolStripMenuItem, Me.Bytes8192ToolStripMenuItem})
        Me.DataSizeToViewStripMenuItem.Name = "DataSizeToViewStripMenuItem"
        Me.DataSizeToViewStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.DataSizeToViewStripMenuItem.Text = "Data Size (Bytes)"
        Me.Bytes512ToolStripMenuItem.Checked = True
        Me.Bytes512ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Bytes512ToolStripMenuItem.Name = "Bytes512ToolStripMenuItem"
        Me.Bytes512ToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.Bytes512ToolStripMenuItem.Tag = "512"
        Me.Bytes512ToolStripMenuItem.Text = "512"
        Me.Bytes1024ToolStripMenuItem.Name = "Bytes1024ToolStripMenuItem"
        Me.Bytes1024ToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.Bytes1024ToolStripMenuItem.Tag = "1024"
        Me.Bytes1024ToolStripMenuItem.Text = "1024"
        Me.Bytes2048ToolStripMenuItem.Name = "Bytes2048ToolStripMenuItem"
        Me.Bytes2048ToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.Bytes2048ToolStripMenuItem.Tag = "2048"
        Me.Bytes2048ToolStripMenuItem.Text = "2048"
        Me.Bytes4096ToolStripMenuItem.Name = "Bytes4096ToolStripMenuItem"
        Me.Bytes4096ToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.Bytes4096ToolStripMenuItem.Tag = "4096"
        Me.Bytes4096ToolStripMenuItem.Text = "4096"
        Me.Bytes8192ToolStripMenuItem.Name = "Bytes8192ToolStripMenuItem"
        Me.Bytes8192ToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.Bytes8192ToolStripMenuItem.Tag = "8192"
        Me.Bytes8192ToolStripMenuItem.Text = "8192"
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(157, 6)
        Me.InsertBlockToolStripMenuItem.Name = "InsertBlockToolStripMenuItem"
        Me.InsertBlockToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.InsertBlockToolStripMenuItem.Text = "Insert Block"
        Me.InsertBlockToolStripMenuItem.Visible = False
        Me.AddBookMarkToolStripMenuItem.Name = "AddBookMarkToolStripMenuItem"
        Me.AddBookMarkToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.AddBookMarkToolStripMenuItem.Text = "Add Bookmark"
        Me.PreferncesToolStripMenuItem.Name = "PreferncesToolStripMenuItem"
        Me.PreferncesToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.PreferncesToolStripMenuItem.Text = "Prefernces"
        Me.GoToAddressToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GoToAdrressToolStripMenuItem, Me.SearchToolStripMenuItem, Me.InsertToolStripMenuItem, Me.ReplaceToolStripMenuItem})
        Me.GoToAddressToolStripMenuItem.Name = "GoToAddressToolStripMenuItem"
        Me.GoToAddressToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.GoToAddressToolStripMenuItem.Text = "Functions"
        Me.GoToAdrressToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdressToolStripMenuItem, Me.BlockToolStripMenuItem})
        Me.GoToAdrressToolStripMenuItem.Name = "GoToAdrressToolStripMenuItem"
        Me.GoToAdrressToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.GoToAdrressToolStripMenuItem.Text = "Go To...."
        Me.AdressToolStripMenuItem.Name = "AdressToolStripMenuItem"
        Me.AdressToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AdressToolStripMenuItem.Text = "Offset"
        Me.BlockToolStripMenuItem.Name = "BlockToolStripMenuItem"
        Me.BlockToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.BlockToolStripMenuItem.Text = "Block"
        Me.SearchToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ValueToolStripMenuItem, Me.StringToolStripMenuItem})
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SearchToolStripMenuItem.Text = "Search "
        Me.ValueToolStripMenuItem.Name = "ValueToolStripMenuItem"
        Me.ValueToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ValueToolStripMenuItem.Text = "Value"
        Me.StringToolStripMenuItem.Name = "StringToolStripMenuItem"
        Me.StringToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.StringToolStripMenuItem.Text = "String"
        Me.InsertToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ValueToolStripMenuItem1, Me.StringToolStripMenuItem1})
        Me.InsertToolStripMenuItem.Name = "InsertToolStripMenuItem"
        Me.InsertToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.InsertToolStripMenuItem.Text = "Insert"
        Me.InsertToolStripMenuItem.Visible = False
        Me.ValueToolStripMenuItem1.Name = "ValueToolStripMenuItem1"
        Me.ValueToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.ValueToolStripMenuItem1.Text = "Value"
        Me.StringToolStripMenuItem1.Name = "StringToolStripMenuItem1"
        Me.StringToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.StringToolStripMenuItem1.Text = "String"
        Me.ReplaceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ValueToolStripMenuItem2, Me.StringToolStripMenuItem2})
        Me.ReplaceToolStripMenuItem.Name = "ReplaceToolStripMenuItem"
        Me.ReplaceToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ReplaceToolStripMenuItem.Text = "Replace"
        Me.ReplaceToolStripMenuItem.Visible = False
        Me.ValueToolStripMenuItem2.Name = "ValueToolStripMenuItem2"
        Me.ValueToolStripMenuItem2.Size = New System.Drawing.Size(105, 22)
        Me.ValueToolStripMenuItem2.Text = "Value"
        Me.StringToolStripMenuItem2.Name = "StringToolStripMenuItem2"
        Me.StringToolStripMenuItem2.Size = New System.Drawing.Size(105, 22)
        Me.StringToolStripMenuItem2.Text = "String"
        Me.ViewTypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TypeToolStripMenuItem, Me.ModeToolStripMenuItem})
        Me.ViewTypeToolStripMenuItem.Name = "ViewTypeToolStripMenuItem"
        Me.ViewTypeToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewTypeToolStripMenuItem.Text = "View"
        Me.TypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SectorToolStripMenuItem, Me.ClusterToolStripMenuItem})
        Me.TypeToolStripMenuItem.Name = "TypeToolStripMenuItem"
        Me.TypeToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.TypeToolStripMenuItem.Text = "Type"
        Me.SectorToolStripMenuItem.Checked = True
        Me.SectorToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SectorToolStripMenuItem.Name = "SectorToolStripMenuItem"
        Me.SectorToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.SectorToolStripMenuItem.Text = "Sector"
        Me.ClusterToolStripMenuItem.Name = "ClusterToolStripMenuItem"
        Me.ClusterToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.ClusterToolStripMenuItem.Text = "Cluster"
        Me.ModeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ByteToolStripMenuItem, Me.WordToolStripMenuItem, Me.Long32BitToolStripMenuItem, Me.ULong64BitToolStripMenuItem})
        Me.ModeToolStripMenuItem.Name = "ModeToolStripMenuItem"
        Me.ModeToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.ModeToolStripMenuItem.Text = "Mode"
        Me.ByteToolStripMenuItem.Checked = True
        Me.ByteToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ByteToolStripMenuItem.Name = "ByteToolStripMenuItem"
        Me.ByteToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.ByteToolStripMenuItem.Text = "Byte"
        Me.WordToolStripMenuItem.Name = "WordToolStripMenuItem"
        Me.WordToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.WordToolStripMenuItem.Text = "Word"
        Me.Long32BitToolStripMenuItem.Name = "Long32BitToolStripMenuItem"
        Me.Long32BitToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.Long32BitToolStripMenuItem.Text = "Long(32 Bit)"
        Me.ULong64BitToolStripMenuItem.Name = "ULong64BitToolStripMenuItem"
        Me.ULong64BitToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.ULong64BitToolStripMenuItem.Text = "ULong(64 Bit)"
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CalculatorToolStripMenuItem, Me.NotePadToolStripMenuItem, Me.ChecksumGenertatorToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        Me.CalculatorToolStripMenuItem.Name = "CalculatorToolStripMenuItem"
        Me.CalculatorToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CalculatorToolStripMenuItem.Text = "Calculator"
        Me.NotePadToolStripMenuItem.Image = CType(resources.GetObject("NotePadToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NotePadToolStripMenuItem.Name = "NotePadToolStripMenuItem"
        Me.NotePadToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.NotePadToolStripMenuItem.Text = "Notepad"
        Me.ChecksumGenertatorToolStripMenuItem.Name = "ChecksumGenertatorToolStripMenuItem"
        Me.ChecksumGenertatorToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ChecksumGenertatorToolStripMenuItem.Text = "Checksum Genertator"
        Me.DeleteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BookMarksToolStripMenuItem})
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        Me.BookMarksToolStripMenuItem.Name = "BookMarksToolStripMenuItem"
        Me.BookMarksToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.BookMarksToolStripMenuItem.Text = "Book Marks"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAsText, Me.ToolStripSeparator2, Me.PrintDuplicationReport, Me.ToolStripSeparator3, Me.ToolStripSplitButton5, Me.ToolStripSeparator12, Me.Main_ButtonGoToStart, Me.Main_ButtonGoToPrevious, Me.Main_ButtonGoToNext, Me.File_ButtonGoToLast, Me.ToolStripSeparator4, Me.ToolStripButton1, Me.ToolStripSeparator5, Me.ToolViewBytes, Me.ToolStripSeparator8, Me.ToolViewWords, Me.ToolStripSeparator7, Me.ToolViewLongs, Me.ToolStripSeparator10, Me.ToolViewQuads, Me.ToolStripSectorvsCluster, Me.ToolStripSeparator11, Me.HelpBackupHistory})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1114, 25)
        Me.ToolStrip1.TabIndex = 152
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.SaveAsText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveAsText.Image = CType(resources.GetObject("SaveAsText.Image"), System.Drawing.Image)
        Me.SaveAsText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveAsText.Name = "SaveAsText"
        Me.SaveAsText.Size = New System.Drawing.Size(23, 22)
        Me.SaveAsText.Text = "&Save"
        Me.SaveAsText.ToolTipText = "Save as text "
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        Me.PrintDuplicationReport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintDuplicationReport.Image = CType(resources.GetObject("PrintDuplicationReport.Image"), System.Drawing.Image)
        Me.PrintDuplicationReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintDuplicationReport.Name = "PrintDuplicationReport"
        Me.PrintDuplicationReport.Size = New System.Drawing.Size(23, 22)
        Me.PrintDuplicationReport.Text = "&Print"
        Me.PrintDuplicationReport.ToolTipText = "Print logs"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSplitButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton5.Image = CType(resources.GetObject("ToolStripSplitButton5.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton5.Name = "ToolStripSplitButton5"
        Me.ToolStripSplitButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripSplitButton5.Text = "Find "
        Me.ToolStripSplitButton5.ToolTipText = "Find "
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        Me.Main_ButtonGoToStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Main_ButtonGoToStart.Image = CType(resources.GetObject("Main_ButtonGoToStart.Image"), System.Drawing.Image)
        Me.Main_ButtonGoToStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Main_ButtonGoToStart.Name = "Main_ButtonGoToStart"
        Me.Main_ButtonGoToStart.Size = New System.Drawing.Size(23, 22)
        Me.Main_ButtonGoToStart.Text = "ToolStripSplitButton2"
        Me.Main_ButtonGoToStart.ToolTipText = "First Sector"
        Me.Main_ButtonGoToPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Main_ButtonGoToPrevious.Image = CType(resources.GetObject("Main_ButtonGoToPrevious.Image"), System.Drawing.Image)
        Me.Main_ButtonGoToPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Main_ButtonGoToPrevious.Name = "Main_ButtonGoToPrevious"
        Me.Main_ButtonGoToPrevious.Size = New System.Drawing.Size(23, 22)
        Me.Main_ButtonGoToPrevious.Text = "ToolStripSplitButton3"
        Me.Main_ButtonGoToPrevious.ToolTipText = "Pervuios Sector"
        Me.Main_ButtonGoToNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Main_ButtonGoToNext.Image = CType(resources.GetObject("Main_ButtonGoToNext.Image"), System.Drawing.Image)
        Me.Main_ButtonGoToNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Main_ButtonGoToNext.Name = "Main_ButtonGoToNext"
        Me.Main_ButtonGoToNext.Size = New System.Drawing.Size(23, 22)
        Me.Main_ButtonGoToNext.Text = "ToolStripSplitButton4"
        Me.Main_ButtonGoToNext.ToolTipText = "Next Sector"
        Me.File_ButtonGoToLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.File_ButtonGoToLast.Image = CType(resources.GetObject("File_ButtonGoToLast.Image"), System.Drawing.Image)
        Me.File_ButtonGoToLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.File_ButtonGoToLast.Name = "File_ButtonGoToLast"
        Me.File_ButtonGoToLast.Size = New System.Drawing.Size(23, 22)
        Me.File_ButtonGoToLast.Text = "ToolStripSplitButton1"
        Me.File_ButtonGoToLast.ToolTipText = "Last Sector"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "10"
        Me.ToolStripButton1.ToolTipText = "View Offset in Decimal"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        Me.ToolViewBytes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolViewBytes.Image = CType(resources.GetObject("ToolViewBytes.Image"), System.Drawing.Image)
        Me.ToolViewBytes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolViewBytes.Name = "ToolViewBytes"
        Me.ToolViewBytes.Size = New System.Drawing.Size(23, 22)
        Me.ToolViewBytes.Text = "B"
        Me.ToolViewBytes.ToolTipText = "View Data as Byes(8 bits)"
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        Me.ToolViewWords.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolViewWords.Image = CType(resources.GetObject("ToolViewWords.Image"), System.Drawing.Image)
        Me.ToolViewWords.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolViewWords.Name = "ToolViewWords"
        Me.ToolViewWords.Size = New System.Drawing.Size(23, 22)
        Me.ToolViewWords.Text = "W"
        Me.ToolViewWords.ToolTipText = "View Data as Words (16 bits)"
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        Me.ToolViewLongs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolViewLongs.Image = CType(resources.GetObject("ToolViewLongs.Image"), System.Drawing.Image)
        Me.ToolViewLongs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolViewLongs.Name = "ToolViewLongs"
        Me.ToolViewLongs.Size = New System.Drawing.Size(23, 22)
        Me.ToolViewLongs.Text = "L"
        Me.ToolViewLongs.ToolTipText = "View Data as Long (32 bits)"
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        Me.ToolViewQuads.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolViewQuads.Image = CType(resources.GetObject("ToolViewQuads.Image"), System.Drawing.Image)
        Me.ToolViewQuads.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolViewQuads.Name = "ToolViewQuads"
        Me.ToolViewQuads.Size = New System.Drawing.Size(23, 22)
        Me.ToolViewQuads.Text = "Q"
        Me.ToolViewQuads.ToolTipText = "View Data as Quad (64bits)"
        Me.ToolStripSectorvsCluster.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripSectorvsCluster.Enabled = False
        Me.ToolStripSectorvsCluster.Image = CType(resources.GetObject("ToolStripSectorvsCluster.Image"), System.Drawing.Image)
        Me.ToolStripSectorvsCluster.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSectorvsCluster.Name = "ToolStripSectorvsCluster"
        Me.ToolStripSectorvsCluster.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripSectorvsCluster.Text = "S"
        Me.ToolStripSectorvsCluster.ToolTipText = "View Sectors"
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        Me.HelpBackupHistory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpBackupHistory.Image = CType(resources.GetObject("HelpBackupHistory.Image"), System.Drawing.Image)
        Me.HelpBackupHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpBackupHistory.Name = "HelpBackupHistory"
        Me.HelpBackupHistory.Size = New System.Drawing.Size(23, 22)
        Me.HelpBackupHistory.Text = "He&lp"
        Me.PnlDeviceInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PnlDeviceInfo.Controls.Add(Me.PanelSelectDevice)
        Me.PnlDeviceInfo.Controls.Add(Me.PanelFilesCompare)
        Me.PnlDeviceInfo.Controls.Add(Me.PanelFunctions)
        Me.PnlDeviceInfo.Location = New System.Drawing.Point(0, 64)
        Me.PnlDeviceInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.PnlDeviceInfo.Name = "PnlDeviceInfo"
        Me.PnlDeviceInfo.Size = New System.Drawing.Size(1017, 116)
        Me.PnlDeviceInfo.TabIndex = 153
        Me.PanelSelectDevice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelSelectDevice.Controls.Add(Me.GBDeviceInfo)
        Me.PanelSelectDevice.Controls.Add(Me.GBDrive_FileName)
        Me.PanelSelectDevice.Location = New System.Drawing.Point(3, 4)
        Me.PanelSelectDevice.Name = "PanelSelectDevice"
        Me.PanelSelectDevice.Size = New System.Drawing.Size(1011, 109)
        Me.PanelSelectDevice.TabIndex = 61
        Me.GBDeviceInfo.Controls.Add(Me.LBDriveInfo)
        Me.GBDeviceInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBDeviceInfo.ForeColor = System.Drawing.Color.Green
        Me.GBDeviceInfo.Location = New System.Drawing.Point(564, 4)
        Me.GBDeviceInfo.Name = "GBDeviceInfo"
        Me.GBDeviceInfo.Size = New System.Drawing.Size(442, 96)
        Me.GBDeviceInfo.TabIndex = 62
        Me.GBDeviceInfo.TabStop = False
        Me.GBDeviceInfo.Text = "Device Information"
        Me.LBDriveInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBDriveInfo.FormattingEnabled = True
        Me.LBDriveInfo.Location = New System.Drawing.Point(6, 21)
        Me.LBDriveInfo.Name = "LBDriveInfo"
        Me.LBDriveInfo.Size = New System.Drawing.Size(434, 56)
        Me.LBDriveInfo.TabIndex = 0
        Me.GBDrive_FileName.Controls.Add(Me.CBDevices)
        Me.GBDrive_FileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBDrive_FileName.ForeColor = System.Drawing.Color.Green
        Me.GBDrive_FileName.Location = New System.Drawing.Point(3, 4)
        Me.GBDrive_FileName.Name = "GBDrive_FileName"
        Me.GBDrive_FileName.Size = New System.Drawing.Size(555, 96)
        Me.GBDrive_FileName.TabIndex = 63
        Me.GBDrive_FileName.TabStop = False
        Me.GBDrive_FileName.Text = "Physical Device"
        Me.CBDevices.FormattingEnabled = True
        Me.CBDevices.Location = New System.Drawing.Point(21, 36)
        Me.CBDevices.Margin = New System.Windows.Forms.Padding(4)
        Me.CBDevices.Name = "CBDevices"
        Me.CBDevices.Size = New System.Drawing.Size(502, 21)
        Me.CBDevices.TabIndex = 3
        Me.PanelFilesCompare.Controls.Add(Me.UBStartCompare)
        Me.PanelFilesCompare.Controls.Add(Me.Label2)
        Me.PanelFilesCompare.Controls.Add(Me.CBFile2)
        Me.PanelFilesCompare.Controls.Add(Me.Label1)
        Me.PanelFilesCompare.Controls.Add(Me.CBFile1)
        Me.PanelFilesCompare.Location = New System.Drawing.Point(3, 4)
        Me.PanelFilesCompare.Name = "PanelFilesCompare"
        Me.PanelFilesCompare.Size = New System.Drawing.Size(1011, 109)
        Me.PanelFilesCompare.TabIndex = 62
        Me.UBStartCompare.Location = New System.Drawing.Point(861, 50)
        Me.UBStartCompare.Name = "UBStartCompare"
        Me.UBStartCompare.Size = New System.Drawing.Size(106, 23)
        Me.UBStartCompare.TabIndex = 6
        Me.UBStartCompare.Text = "Start Compare"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 56)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "File2"
        Me.CBFile2.FormattingEnabled = True
        Me.CBFile2.Location = New System.Drawing.Point(10, 76)
        Me.CBFile2.Margin = New System.Windows.Forms.Padding(4)
        Me.CBFile2.Name = "CBFile2"
        Me.CBFile2.Size = New System.Drawing.Size(830, 21)
        Me.CBFile2.TabIndex = 4
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "File1"
        Me.CBFile1.FormattingEnabled = True
        Me.CBFile1.Location = New System.Drawing.Point(13, 27)
        Me.CBFile1.Margin = New System.Windows.Forms.Padding(4)
        Me.CBFile1.Name = "CBFile1"
        Me.CBFile1.Size = New System.Drawing.Size(827, 21)
        Me.CBFile1.TabIndex = 2
        Me.PanelFunctions.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelFunctions.Controls.Add(Me.GBGoToAddress)
        Me.PanelFunctions.Location = New System.Drawing.Point(3, 4)
        Me.PanelFunctions.Name = "PanelFunctions"
        Me.PanelFunctions.Size = New System.Drawing.Size(1012, 109)
        Me.PanelFunctions.TabIndex = 63
        Me.GBGoToAddress.Controls.Add(Me.LblNupDown)
        Me.GBGoToAddress.Controls.Add(Me.UosBlockVsOffset)
        Me.GBGoToAddress.Controls.Add(Me.UBGoToAdrress)
        Me.GBGoToAddress.Controls.Add(Me.NudGoToAdrressNumber)
        Me.GBGoToAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBGoToAddress.ForeColor = System.Drawing.Color.Green
        Me.GBGoToAddress.Location = New System.Drawing.Point(6, 6)
        Me.GBGoToAddress.Name = "GBGoToAddress"
        Me.GBGoToAddress.Size = New System.Drawing.Size(648, 96)
        Me.GBGoToAddress.TabIndex = 61
        Me.GBGoToAddress.TabStop = False
        Me.GBGoToAddress.Text = "Search Value"
        Me.LblNupDown.AutoSize = True
        Me.LblNupDown.Location = New System.Drawing.Point(132, 28)
        Me.LblNupDown.Name = "LblNupDown"
        Me.LblNupDown.Size = New System.Drawing.Size(82, 13)
        Me.LblNupDown.TabIndex = 66
        Me.LblNupDown.Text = "Address(Hex)"
        Appearance1.FontData.BoldAsString = "False"
        Appearance1.FontData.Name = "Arial"
        Appearance1.FontData.SizeInPoints = 8.25!
        Appearance1.ForeColor = System.Drawing.Color.Green
        Me.UosBlockVsOffset.Appearance = Appearance1
        Me.UosBlockVsOffset.BackColor = System.Drawing.Color.Transparent
        Me.UosBlockVsOffset.BackColorInternal = System.Drawing.Color.Transparent
        Me.UosBlockVsOffset.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UosBlockVsOffset.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem1.DataValue = "Block"
        ValueListItem1.DisplayText = "Block"
        ValueListItem2.DataValue = "Offset"
        ValueListItem2.DisplayText = "Offset"
        Me.UosBlockVsOffset.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.UosBlockVsOffset.ItemSpacingVertical = 5
        Me.UosBlockVsOffset.Location = New System.Drawing.Point(21, 28)
        Me.UosBlockVsOffset.Name = "UosBlockVsOffset"
        Me.UosBlockVsOffset.Size = New System.Drawing.Size(90, 51)
        Me.UosBlockVsOffset.TabIndex = 54
        Me.UosBlockVsOffset.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.UBGoToAdrress.Location = New System.Drawing.Point(333, 45)
        Me.UBGoToAdrress.Name = "UBGoToAdrress"
        Me.UBGoToAdrress.Size = New System.Drawing.Size(75, 23)
        Me.UBGoToAdrress.TabIndex = 65
        Me.UBGoToAdrress.Text = "Go"
        Me.NudGoToAdrressNumber.Location = New System.Drawing.Point(135, 47)
        Me.NudGoToAdrressNumber.Name = "NudGoToAdrressNumber"
        Me.NudGoToAdrressNumber.Size = New System.Drawing.Size(155, 19)
        Me.NudGoToAdrressNumber.TabIndex = 62
        Me.ugrHexEditor.DataSource = Me.UDSHexDataMain
        Appearance2.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance2.BackColor2 = System.Drawing.Color.White
        Appearance2.BackHatchStyle = Infragistics.Win.BackHatchStyle.LightHorizontal
        Me.ugrHexEditor.DisplayLayout.Appearance = Appearance2
        Me.ugrHexEditor.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Width = 14
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Width = 14
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Width = 14
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Width = 149
        UltraGridColumn5.Header.VisiblePosition = 7
        UltraGridColumn5.Width = 37
        UltraGridColumn6.Header.VisiblePosition = 6
        UltraGridColumn6.Width = 46
        UltraGridColumn7.Header.VisiblePosition = 4
        UltraGridColumn7.Width = 205
        UltraGridColumn8.Header.VisiblePosition = 5
        UltraGridColumn8.Width = 29
        UltraGridColumn9.Header.VisiblePosition = 8
        UltraGridColumn9.Width = 66
        UltraGridColumn10.Header.VisiblePosition = 9
        UltraGridColumn10.Width = 60
        UltraGridColumn11.Header.VisiblePosition = 10
        UltraGridColumn11.Width = 73
        UltraGridColumn12.Header.VisiblePosition = 11
        UltraGridColumn12.Width = 39
        UltraGridColumn13.Header.VisiblePosition = 12
        UltraGridColumn13.Width = 52
        UltraGridColumn14.Header.VisiblePosition = 13
        UltraGridColumn14.Width = 52
        UltraGridColumn15.Header.VisiblePosition = 14
        UltraGridColumn15.Width = 46
        UltraGridColumn16.Header.VisiblePosition = 15
        UltraGridColumn16.Width = 36
        UltraGridColumn17.Header.VisiblePosition = 16
        UltraGridColumn17.Width = 39
        UltraGridColumn18.Header.VisiblePosition = 17
        UltraGridColumn18.Width = 38
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn18})
        Me.ugrHexEditor.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ugrHexEditor.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugrHexEditor.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrHexEditor.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance3.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.BorderColor = System.Drawing.SystemColors.Window
        Me.ugrHexEditor.DisplayLayout.GroupByBox.Appearance = Appearance3
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrHexEditor.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance4
        Me.ugrHexEditor.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance5.BackColor2 = System.Drawing.SystemColors.Control
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrHexEditor.DisplayLayout.GroupByBox.PromptAppearance = Appearance5
        Me.ugrHexEditor.DisplayLayout.InterBandSpacing = 10
        Me.ugrHexEditor.DisplayLayout.MaxColScrollRegions = 1
        Me.ugrHexEditor.DisplayLayout.MaxRowScrollRegions = 1
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Appearance6.BackColor2 = System.Drawing.Color.Transparent
        Me.ugrHexEditor.DisplayLayout.Override.ActiveRowCellAppearance = Appearance6
        Appearance7.ForeColor = System.Drawing.Color.Black
        Me.ugrHexEditor.DisplayLayout.Override.AddRowAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.ugrHexEditor.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.Color.White
        Appearance9.BackColor2 = System.Drawing.Color.White
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugrHexEditor.DisplayLayout.Override.CellAppearance = Appearance9
        Me.ugrHexEditor.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.ugrHexEditor.DisplayLayout.Override.CellPadding = 0
        Me.ugrHexEditor.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.ugrHexEditor.DisplayLayout.Override.GroupByRowAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ugrHexEditor.DisplayLayout.Override.HeaderAppearance = Appearance11
        Me.ugrHexEditor.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugrHexEditor.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance12.BackColor = System.Drawing.Color.White
        Appearance12.BorderColor = System.Drawing.Color.Silver
        Me.ugrHexEditor.DisplayLayout.Override.RowAppearance = Appearance12
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ugrHexEditor.DisplayLayout.Override.RowSelectorAppearance = Appearance13
        Me.ugrHexEditor.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrHexEditor.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Appearance14.BackColor2 = System.Drawing.Color.Transparent
        Appearance14.ForeColor = System.Drawing.Color.Black
        Me.ugrHexEditor.DisplayLayout.Override.SelectedCellAppearance = Appearance14
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance15.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance15.ForeColor = System.Drawing.Color.White
        Me.ugrHexEditor.DisplayLayout.Override.SelectedRowAppearance = Appearance15
        Appearance16.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugrHexEditor.DisplayLayout.Override.TemplateAddRowAppearance = Appearance16
        Me.ugrHexEditor.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ugrHexEditor.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugrHexEditor.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugrHexEditor.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugrHexEditor.DisplayLayout.UseFixedHeaders = True
        Me.ugrHexEditor.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugrHexEditor.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Horizontal
        Me.ugrHexEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugrHexEditor.Location = New System.Drawing.Point(1, -2)
        Me.ugrHexEditor.Margin = New System.Windows.Forms.Padding(4)
        Me.ugrHexEditor.Name = "ugrHexEditor"
        Me.ugrHexEditor.Size = New System.Drawing.Size(1011, 417)
        Me.ugrHexEditor.TabIndex = 154
        Me.ugrHexEditor.Text = "UltraGrid1"
        UltraDataColumn1.DefaultValue = ""
        UltraDataColumn2.DefaultValue = "0"
        UltraDataColumn3.DefaultValue = "0"
        UltraDataColumn4.DefaultValue = "0"
        UltraDataColumn5.DefaultValue = "0"
        UltraDataColumn6.DefaultValue = "0"
        UltraDataColumn7.DefaultValue = "0"
        UltraDataColumn8.DefaultValue = "0"
        UltraDataColumn9.DefaultValue = "0"
        UltraDataColumn10.DefaultValue = "0"
        UltraDataColumn10.ReadOnly = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn11.DefaultValue = "0"
        UltraDataColumn12.DefaultValue = "0"
        UltraDataColumn13.DefaultValue = "0"
        UltraDataColumn14.DefaultValue = "0"
        UltraDataColumn15.DefaultValue = "0"
        UltraDataColumn16.DefaultValue = "0"
        UltraDataColumn17.DefaultValue = "0"
        UltraDataColumn18.DefaultValue = ""
        Me.UDSHexDataMain.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn9, UltraDataColumn10, UltraDataColumn11, UltraDataColumn12, UltraDataColumn13, UltraDataColumn14, UltraDataColumn15, UltraDataColumn16, UltraDataColumn17, UltraDataColumn18})
        Me.LblOffsetSeprator.BackColor = System.Drawing.Color.Blue
        Me.LblOffsetSeprator.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOffsetSeprator.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblOffsetSeprator.Location = New System.Drawing.Point(119, 300)
        Me.LblOffsetSeprator.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblOffsetSeprator.Name = "LblOffsetSeprator"
        Me.LblOffsetSeprator.Size = New System.Drawing.Size(3, 50)
        Me.LblOffsetSeprator.TabIndex = 155
        Me.LblOffsetSeprator.Visible = False
        Me.lblAsciiColumnSeparatot.BackColor = System.Drawing.Color.Blue
        Me.lblAsciiColumnSeparatot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAsciiColumnSeparatot.Location = New System.Drawing.Point(882, 63)
        Me.lblAsciiColumnSeparatot.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAsciiColumnSeparatot.Name = "lblAsciiColumnSeparatot"
        Me.lblAsciiColumnSeparatot.Size = New System.Drawing.Size(3, 215)
        Me.lblAsciiColumnSeparatot.TabIndex = 156
        UltraDataColumn19.DefaultValue = ""
        UltraDataColumn20.DefaultValue = "0"
        UltraDataColumn21.DefaultValue = "0"
        UltraDataColumn22.DefaultValue = "0"
        UltraDataColumn23.DefaultValue = "0"
        UltraDataColumn24.DefaultValue = "0"
        UltraDataColumn25.DefaultValue = "0"
        UltraDataColumn26.DefaultValue = "0"
        UltraDataColumn27.DefaultValue = "0"
        UltraDataColumn28.DefaultValue = "0"
        UltraDataColumn28.ReadOnly = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn29.DefaultValue = "0"
        UltraDataColumn30.DefaultValue = "0"
        UltraDataColumn31.DefaultValue = "0"
        UltraDataColumn32.DefaultValue = "0"
        UltraDataColumn33.DefaultValue = "0"
        UltraDataColumn34.DefaultValue = "0"
        UltraDataColumn35.DefaultValue = "0"
        UltraDataColumn36.DefaultValue = ""
        Me.UDSDeviceInfo.Band.Columns.AddRange(New Object() {UltraDataColumn19, UltraDataColumn20, UltraDataColumn21, UltraDataColumn22, UltraDataColumn23, UltraDataColumn24, UltraDataColumn25, UltraDataColumn26, UltraDataColumn27, UltraDataColumn28, UltraDataColumn29, UltraDataColumn30, UltraDataColumn31, UltraDataColumn32, UltraDataColumn33, UltraDataColumn34, UltraDataColumn35, UltraDataColumn36})
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.PanelHexEditor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelHexEditor.Controls.Add(Me.ugrHexEditor)
        Me.PanelHexEditor.Controls.Add(Me.lblAsciiColumnSeparatot)
        Me.PanelHexEditor.Location = New System.Drawing.Point(1, 180)
        Me.PanelHexEditor.Name = "PanelHexEditor"
        Me.PanelHexEditor.Size = New System.Drawing.Size(1016, 419)
        Me.PanelHexEditor.TabIndex = 157
        Me.PanelFilesComapre.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelFilesComapre.Controls.Add(Me.ugrCompareFiles)
        Me.PanelFilesComapre.Controls.Add(Me.Label4)
        Me.PanelFilesComapre.Controls.Add(Me.Label5)
        Me.PanelFilesComapre.Location = New System.Drawing.Point(1, 180)
        Me.PanelFilesComapre.Name = "PanelFilesComapre"
        Me.PanelFilesComapre.Size = New System.Drawing.Size(1016, 419)
        Me.PanelFilesComapre.TabIndex = 158
        Me.ugrCompareFiles.DataSource = Me.UDSComapreData
        Appearance17.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance17.BackColor2 = System.Drawing.Color.White
        Appearance17.BackHatchStyle = Infragistics.Win.BackHatchStyle.LightHorizontal
        Me.ugrCompareFiles.DisplayLayout.Appearance = Appearance17
        Me.ugrCompareFiles.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn19.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn19.Header.VisiblePosition = 0
        UltraGridColumn19.Width = 14
        UltraGridColumn20.Header.VisiblePosition = 1
        UltraGridColumn20.Width = 14
        UltraGridColumn21.Header.VisiblePosition = 2
        UltraGridColumn21.Width = 55
        UltraGridColumn22.Header.VisiblePosition = 3
        UltraGridColumn22.Width = 228
        UltraGridColumn23.Header.VisiblePosition = 7
        UltraGridColumn23.Width = 34
        UltraGridColumn24.Header.VisiblePosition = 6
        UltraGridColumn24.Width = 37
        UltraGridColumn25.Header.VisiblePosition = 4
        UltraGridColumn25.Width = 49
        UltraGridColumn26.Header.VisiblePosition = 5
        UltraGridColumn26.Width = 40
        UltraGridColumn27.Header.VisiblePosition = 8
        UltraGridColumn27.Width = 51
        UltraGridColumn28.Header.VisiblePosition = 9
        UltraGridColumn28.Width = 49
        UltraGridColumn29.Header.VisiblePosition = 10
        UltraGridColumn29.Width = 72
        UltraGridColumn30.Header.VisiblePosition = 11
        UltraGridColumn30.Width = 59
        UltraGridColumn31.Header.VisiblePosition = 12
        UltraGridColumn31.Width = 78
        UltraGridColumn32.Header.VisiblePosition = 13
        UltraGridColumn32.Width = 60
        UltraGridColumn33.Header.VisiblePosition = 14
        UltraGridColumn33.Width = 49
        UltraGridColumn34.Header.VisiblePosition = 15
        UltraGridColumn34.Width = 52
        UltraGridColumn35.Header.VisiblePosition = 16
        UltraGridColumn35.Width = 57
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn19, UltraGridColumn20, UltraGridColumn21, UltraGridColumn22, UltraGridColumn23, UltraGridColumn24, UltraGridColumn25, UltraGridColumn26, UltraGridColumn27, UltraGridColumn28, UltraGridColumn29, UltraGridColumn30, UltraGridColumn31, UltraGridColumn32, UltraGridColumn33, UltraGridColumn34, UltraGridColumn35})
        Me.ugrCompareFiles.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.ugrCompareFiles.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugrCompareFiles.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrCompareFiles.DisplayLayout.EmptyRowSettings.ShowEmptyRows = True
        Appearance18.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance18.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance18.BorderColor = System.Drawing.SystemColors.Window
        Me.ugrCompareFiles.DisplayLayout.GroupByBox.Appearance = Appearance18
        Appearance19.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrCompareFiles.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance19
        Me.ugrCompareFiles.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance20.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance20.BackColor2 = System.Drawing.SystemColors.Control
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance20.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugrCompareFiles.DisplayLayout.GroupByBox.PromptAppearance = Appearance20
        Me.ugrCompareFiles.DisplayLayout.InterBandSpacing = 10
        Me.ugrCompareFiles.DisplayLayout.MaxColScrollRegions = 1
        Me.ugrCompareFiles.DisplayLayout.MaxRowScrollRegions = 1
        Appearance21.BackColor = System.Drawing.Color.Transparent
        Appearance21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugrCompareFiles.DisplayLayout.Override.ActiveCellAppearance = Appearance21
        Appearance22.ForeColor = System.Drawing.Color.Black
        Me.ugrCompareFiles.DisplayLayout.Override.ActiveRowAppearance = Appearance22
        Appearance23.BackColor = System.Drawing.Color.Transparent
        Appearance23.BackColor2 = System.Drawing.Color.Transparent
        Me.ugrCompareFiles.DisplayLayout.Override.ActiveRowCellAppearance = Appearance23
        Appearance24.ForeColor = System.Drawing.Color.Black
        Me.ugrCompareFiles.DisplayLayout.Override.AddRowAppearance = Appearance24
        Appearance25.BackColor = System.Drawing.Color.Transparent
        Me.ugrCompareFiles.DisplayLayout.Override.CardAreaAppearance = Appearance25
        Appearance26.BackColor = System.Drawing.Color.White
        Appearance26.BackColor2 = System.Drawing.Color.White
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugrCompareFiles.DisplayLayout.Override.CellAppearance = Appearance26
        Me.ugrCompareFiles.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.ugrCompareFiles.DisplayLayout.Override.CellPadding = 0
        Me.ugrCompareFiles.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.ugrCompareFiles.DisplayLayout.Override.GroupByRowAppearance = Appearance27
        Appearance28.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ugrCompareFiles.DisplayLayout.Override.HeaderAppearance = Appearance28
        Me.ugrCompareFiles.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugrCompareFiles.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.ugrCompareFiles.DisplayLayout.Override.MaxSelectedCells = 1
        Me.ugrCompareFiles.DisplayLayout.Override.MaxSelectedRows = 1
        Appearance29.BackColor = System.Drawing.Color.White
        Appearance29.BorderColor = System.Drawing.Color.Silver
        Me.ugrCompareFiles.DisplayLayout.Override.RowAppearance = Appearance29
        Appearance30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ugrCompareFiles.DisplayLayout.Override.RowSelectorAppearance = Appearance30
        Me.ugrCompareFiles.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrCompareFiles.DisplayLayout.Override.RowSelectorWidth = 10
        Appearance31.BackColor = System.Drawing.Color.Transparent
        Appearance31.BackColor2 = System.Drawing.Color.Transparent
        Appearance31.ForeColor = System.Drawing.Color.Black
        Me.ugrCompareFiles.DisplayLayout.Override.SelectedCellAppearance = Appearance31
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance32.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance32.ForeColor = System.Drawing.Color.White
        Me.ugrCompareFiles.DisplayLayout.Override.SelectedRowAppearance = Appearance32
        Appearance33.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugrCompareFiles.DisplayLayout.Override.TemplateAddRowAppearance = Appearance33
        Me.ugrCompareFiles.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ugrCompareFiles.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugrCompareFiles.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugrCompareFiles.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugrCompareFiles.DisplayLayout.UseFixedHeaders = True
        Me.ugrCompareFiles.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugrCompareFiles.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Horizontal
        Me.ugrCompareFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugrCompareFiles.Location = New System.Drawing.Point(12, 19)
        Me.ugrCompareFiles.Margin = New System.Windows.Forms.Padding(4)
        Me.ugrCompareFiles.Name = "ugrCompareFiles"
        Me.ugrCompareFiles.Size = New System.Drawing.Size(1000, 397)
        Me.ugrCompareFiles.TabIndex = 154
        Me.ugrCompareFiles.Text = "UltraGrid1"
        UltraDataColumn37.DefaultValue = ""
        UltraDataColumn38.DefaultValue = "0"
        UltraDataColumn39.DefaultValue = "0"
        UltraDataColumn40.DefaultValue = "0"
        UltraDataColumn41.DefaultValue = "0"
        UltraDataColumn42.DefaultValue = "0"
        UltraDataColumn43.DefaultValue = "0"
        UltraDataColumn44.DefaultValue = "0"
        UltraDataColumn45.DefaultValue = "0"
        UltraDataColumn46.DefaultValue = "0"
        UltraDataColumn46.ReadOnly = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn47.DefaultValue = "0"
        UltraDataColumn48.DefaultValue = "0"
        UltraDataColumn49.DefaultValue = "0"
        UltraDataColumn50.DefaultValue = "0"
        UltraDataColumn51.DefaultValue = "0"
        UltraDataColumn52.DefaultValue = "0"
        UltraDataColumn53.DefaultValue = "0"
        Me.UDSComapreData.Band.Columns.AddRange(New Object() {UltraDataColumn37, UltraDataColumn38, UltraDataColumn39, UltraDataColumn40, UltraDataColumn41, UltraDataColumn42, UltraDataColumn43, UltraDataColumn44, UltraDataColumn45, UltraDataColumn46, UltraDataColumn47, UltraDataColumn48, UltraDataColumn49, UltraDataColumn50, UltraDataColumn51, UltraDataColumn52, UltraDataColumn53})
        Me.Label4.BackColor = System.Drawing.Color.Blue
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(5, 73)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(3, 215)
        Me.Label4.TabIndex = 156
        Me.Label5.BackColor = System.Drawing.Color.Blue
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(26, 137)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(3, 215)
        Me.Label5.TabIndex = 155
        Me.PicGoHome.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Me.PicGoHome.Controls.Add(Me.PicHome)
        Me.PicGoHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicGoHome.ForeColor = System.Drawing.Color.Transparent
        Appearance34.ForeColor = System.Drawing.Color.Blue
        Me.PicGoHome.HeaderAppearance = Appearance34
        Me.PicGoHome.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.PicGoHome.Location = New System.Drawing.Point(4, 4)
        Me.PicGoHome.Margin = New System.Windows.Forms.Padding(4)
        Me.PicGoHome.Name = "PicGoHome"
        Me.PicGoHome.Size = New System.Drawing.Size(85, 87)
        Me.PicGoHome.TabIndex = 159
        Me.PicGoHome.Text = "Home"
        Me.PicGoHome.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Rectangular
        Me.PicHome.BackColor = System.Drawing.Color.Transparent
        Me.PicHome.BorderShadowColor = System.Drawing.Color.Empty
        Me.PicHome.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicHome.DrawBorderShadow = True
        Me.PicHome.Enabled = False
        Me.PicHome.Image = CType(resources.GetObject("PicHome.Image"), Object)
        Me.PicHome.Location = New System.Drawing.Point(11, 18)
        Me.PicHome.Margin = New System.Windows.Forms.Padding(4)
        Me.PicHome.Name = "PicHome"
        Me.PicHome.Size = New System.Drawing.Size(65, 63)
        Me.PicHome.TabIndex = 34
        Me.picSendLogs.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Me.picSendLogs.Controls.Add(Me.PictureSendLogs)
        Me.picSendLogs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSendLogs.ForeColor = System.Drawing.Color.Transparent
        Appearance35.ForeColor = System.Drawing.Color.Blue
        Me.picSendLogs.HeaderAppearance = Appearance35
        Me.picSendLogs.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.picSendLogs.Location = New System.Drawing.Point(4, 334)
        Me.picSendLogs.Margin = New System.Windows.Forms.Padding(4)
        Me.picSendLogs.Name = "picSendLogs"
        Me.picSendLogs.Size = New System.Drawing.Size(85, 87)
        Me.picSendLogs.TabIndex = 162
        Me.picSendLogs.Text = "Logs"
        Me.picSendLogs.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Rectangular
        Me.PictureSendLogs.BackColor = System.Drawing.Color.Transparent
        Me.PictureSendLogs.BorderShadowColor = System.Drawing.Color.Empty
        Me.PictureSendLogs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureSendLogs.Image = CType(resources.GetObject("PictureSendLogs.Image"), Object)
        Me.PictureSendLogs.Location = New System.Drawing.Point(11, 21)
        Me.PictureSendLogs.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureSendLogs.Name = "PictureSendLogs"
        Me.PictureSendLogs.Size = New System.Drawing.Size(65, 53)
        Me.PictureSendLogs.TabIndex = 29
        Me.picVisitWebsite.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Me.picVisitWebsite.Controls.Add(Me.PictureVistWebSite)
        Me.picVisitWebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picVisitWebsite.ForeColor = System.Drawing.Color.Transparent
        Appearance36.ForeColor = System.Drawing.Color.Blue
        Me.picVisitWebsite.HeaderAppearance = Appearance36
        Me.picVisitWebsite.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.picVisitWebsite.Location = New System.Drawing.Point(4, 223)
        Me.picVisitWebsite.Margin = New System.Windows.Forms.Padding(4)
        Me.picVisitWebsite.Name = "picVisitWebsite"
        Me.picVisitWebsite.Size = New System.Drawing.Size(85, 87)
        Me.picVisitWebsite.TabIndex = 161
        Me.picVisitWebsite.Text = "www"
        Me.picVisitWebsite.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Rectangular
        Me.PictureVistWebSite.BackColor = System.Drawing.Color.Transparent
        Me.PictureVistWebSite.BorderShadowColor = System.Drawing.Color.Empty
        Me.PictureVistWebSite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureVistWebSite.Image = CType(resources.GetObject("PictureVistWebSite.Image"), Object)
        Me.PictureVistWebSite.Location = New System.Drawing.Point(11, 21)
        Me.PictureVistWebSite.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureVistWebSite.Name = "PictureVistWebSite"
        Me.PictureVistWebSite.Size = New System.Drawing.Size(65, 55)
        Me.PictureVistWebSite.TabIndex = 27
        Me.PicureViewManual.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Me.PicureViewManual.Controls.Add(Me.picViewManual)
        Me.PicureViewManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicureViewManual.ForeColor = System.Drawing.Color.Transparent
        Appearance37.ForeColor = System.Drawing.Color.Blue
        Me.PicureViewManual.HeaderAppearance = Appearance37
        Me.PicureViewManual.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.PicureViewManual.Location = New System.Drawing.Point(4, 113)
        Me.PicureViewManual.Margin = New System.Windows.Forms.Padding(4)
        Me.PicureViewManual.Name = "PicureViewManual"
        Me.PicureViewManual.Size = New System.Drawing.Size(85, 87)
        Me.PicureViewManual.TabIndex = 160
        Me.PicureViewManual.Text = "Manual"
        Me.PicureViewManual.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Rectangular
        Me.picViewManual.BackColor = System.Drawing.Color.Transparent
        Me.picViewManual.BorderShadowColor = System.Drawing.Color.Empty
        Me.picViewManual.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picViewManual.Image = CType(resources.GetObject("picViewManual.Image"), Object)
        Me.picViewManual.Location = New System.Drawing.Point(11, 21)
        Me.picViewManual.Margin = New System.Windows.Forms.Padding(4)
        Me.picViewManual.Name = "picViewManual"
        Me.picViewManual.Size = New System.Drawing.Size(64, 58)
        Me.picViewManual.TabIndex = 26
        Me.UltraGroupBox3.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Me.UltraGroupBox3.Controls.Add(Me.HelpTopic)
        Me.UltraGroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGroupBox3.ForeColor = System.Drawing.Color.Transparent
        Appearance38.ForeColor = System.Drawing.Color.Blue
        Me.UltraGroupBox3.HeaderAppearance = Appearance38
        Me.UltraGroupBox3.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.UltraGroupBox3.Location = New System.Drawing.Point(4, 445)
        Me.UltraGroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(85, 87)
        Me.UltraGroupBox3.TabIndex = 163
        Me.UltraGroupBox3.Text = "Help"
        Me.UltraGroupBox3.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Rectangular
        Me.HelpTopic.BackColor = System.Drawing.Color.Transparent
        Me.HelpTopic.BorderShadowColor = System.Drawing.Color.Empty
        Me.HelpTopic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HelpTopic.Image = CType(resources.GetObject("HelpTopic.Image"), Object)
        Me.HelpTopic.Location = New System.Drawing.Point(11, 23)
        Me.HelpTopic.Margin = New System.Windows.Forms.Padding(4)
        Me.HelpTopic.Name = "HelpTopic"
        Me.HelpTopic.Size = New System.Drawing.Size(65, 53)
        Me.HelpTopic.TabIndex = 29
        Me.Panel2.Controls.Add(Me.PicGoHome)
        Me.Panel2.Controls.Add(Me.UltraGroupBox3)
        Me.Panel2.Controls.Add(Me.PicureViewManual)
        Me.Panel2.Controls.Add(Me.picVisitWebsite)
        Me.Panel2.Controls.Add(Me.picSendLogs)
        Me.Panel2.Location = New System.Drawing.Point(1021, 64)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(90, 535)
        Me.Panel2.TabIndex = 1
        Me.Panel1.Controls.Add(Me.UTControlMain)
        Me.Panel1.Location = New System.Drawing.Point(3, 603)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1107, AsciiDatatSize)
        Me.Panel1.TabIndex = 160
        Me.UTControlMain.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UTControlMain.Controls.Add(Me.UltraTabPageControl1)
        Me.UTControlMain.Controls.Add(Me.UltraTabPageControl2)
        Me.UTControlMain.Controls.Add(Me.UltraTabPageControl5)
        Me.UTControlMain.Location = New System.Drawing.Point(3, 3)
        Me.UTControlMain.Name = "UTControlMain"
        Me.UTControlMain.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UTControlMain.Size = New System.Drawing.Size(1104, 114)
        Me.UTControlMain.TabIndex = 177
        Appearance39.FontData.BoldAsString = "True"
        Appearance39.ForeColor = System.Drawing.Color.Green
        UltraTab1.Appearance = Appearance39
        UltraTab1.Key = "Bookmarks"
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Bookmarks"
        Appearance40.FontData.BoldAsString = "True"
        Appearance40.ForeColor = System.Drawing.Color.Green
        UltraTab2.Appearance = Appearance40
        UltraTab2.Key = "Checksum"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Checksum"
        Appearance41.FontData.BoldAsString = "True"
        Appearance41.ForeColor = System.Drawing.Color.Green
        UltraTab3.Appearance = Appearance41
        UltraTab3.Key = "Serach Results"
        UltraTab3.TabPage = Me.UltraTabPageControl5
        UltraTab3.Text = "Serach Results"
        Me.UTControlMain.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3})
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(1100, 88)
        Me.UDSPrefernces.Band.Columns.AddRange(New Object() {UltraDataColumn54, UltraDataColumn55})
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1114, 718)
        Me.Controls.Add(Me.LblOffsetSeprator)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelHexEditor)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PanelFilesComapre)
        Me.Controls.Add(Me.PnlDeviceInfo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "HexEditor"
        Me.Text = "HexEditor"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.UltraTabPageControl5.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PnlDeviceInfo.ResumeLayout(False)
        Me.PanelSelectDevice.ResumeLayout(False)
        Me.GBDeviceInfo.ResumeLayout(False)
        Me.GBDrive_FileName.ResumeLayout(False)
        Me.PanelFilesCompare.ResumeLayout(False)
        Me.PanelFilesCompare.PerformLayout()
        Me.PanelFunctions.ResumeLayout(False)
        Me.GBGoToAddress.ResumeLayout(False)
        Me.GBGoToAddress.PerformLayout()
        CType(Me.UosBlockVsOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudGoToAdrressNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugrHexEditor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSHexDataMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSDeviceInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelHexEditor.ResumeLayout(False)
        Me.PanelFilesComapre.ResumeLayout(False)
        CType(Me.ugrCompareFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSComapreData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicGoHome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PicGoHome.ResumeLayout(False)
        CType(Me.picSendLogs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picSendLogs.ResumeLayout(False)
        CType(Me.picVisitWebsite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picVisitWebsite.ResumeLayout(False)
        CType(Me.PicureViewManual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PicureViewManual.ResumeLayout(False)
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.UTControlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UTControlMain.ResumeLayout(False)
        CType(Me.UDSPrefernces, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
