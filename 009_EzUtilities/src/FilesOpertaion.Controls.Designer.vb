Partial Class FilesOpertaion
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents File_ButtonGoToPrevious_NotEqual As System.Windows.Forms.ToolStripButton
    Friend WithEvents File_ButtonGoToNext_NotEqual As System.Windows.Forms.ToolStripButton
    Friend WithEvents File_ButtonGoToLast_NotEqual As System.Windows.Forms.ToolStripButton
    Friend WithEvents RecentCompare As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents GBDuplicateFile As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSplitButton2 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSplitButton3 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSplitButton4 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSplitButton5 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CBFileToDuplicate As System.Windows.Forms.ComboBox
    Friend WithEvents GBDuplicatedFile As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSplitButton6 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSplitButton7 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSplitButton8 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSplitButton9 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSplitButton10 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CBDuplicatedFile As System.Windows.Forms.ComboBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents UBDuplicate As Infragistics.Win.Misc.UltraButton
    Friend WithEvents OpenFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GBCompareFolders As System.Windows.Forms.GroupBox
    Friend WithEvents UBCompareFolders As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GBFolder2Info As System.Windows.Forms.GroupBox
    Friend WithEvents CBFolder2 As System.Windows.Forms.ComboBox
    Friend WithEvents GBFolder1Info As System.Windows.Forms.GroupBox
    Friend WithEvents CBFolder1 As System.Windows.Forms.ComboBox
    Friend WithEvents GBVolume2 As System.Windows.Forms.GroupBox
    Friend WithEvents GBVolume1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBReports As System.Windows.Forms.ComboBox
    Friend WithEvents FirstItemToLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondItemToLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GBResult As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents TBCurrentFile As System.Windows.Forms.TextBox
    Friend WithEvents GBReports As System.Windows.Forms.GroupBox
    Friend WithEvents View_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataSizeToViewStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bytes512ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bytes1024ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bytes2048ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bytes4096ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bytes8192ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertBlockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

#End Region

End Class
