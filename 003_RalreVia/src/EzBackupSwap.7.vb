Imports Ez
Imports EzUtilities
Imports EzMsgBox
Imports SOLROTIA.DataType
Imports SOLROTIA.DevCon
Imports System.Reflection.Assembly
Imports System.Threading
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid


Partial Public Class EzBackupSwap
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents LblLedColor As System.Windows.Forms.Label
    Friend WithEvents LblKeyLockPosition As System.Windows.Forms.Label
    Friend WithEvents LblDispSwitchStates As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents labelSecurityHader As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents UltraCalendarRotation As Infragistics.Win.UltraWinSchedule.UltraCalendarInfo
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents PBRotationeditor As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PBFiremwareUpgarde As System.Windows.Forms.PictureBox
    Friend WithEvents Downgrade As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewRotationButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents PanelDiskLayOut As System.Windows.Forms.Panel
    Friend WithEvents grpDisk0 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents grpContainerDisk0 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents picDisk0 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pnlLayoutDisk0 As System.Windows.Forms.Panel
    Friend WithEvents LabelKeLock As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents LabelDriveStatus As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents LabelLed As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents UltraExplorerBarContainerControl4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PBGetFileLocation As System.Windows.Forms.PictureBox
    Friend WithEvents PanelATAInfo As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton

    Private WithEvents SwapWorker As BackgroundWorker
    Private WithEvents EzSwapCommandWorker As BackgroundWorker

    ''' <summary>
    ''' Stores the configuration and reloads the drive layout, then either offers a scan (when no
    ''' menu page is chosen) or opens the Menu page. The form is shown only on the second path.
    ''' </summary>
    Public Sub LoadSwapPanel(ByVal Configuration As SOLROTIA.DataType.ConfigurationSetting.CurrentConfigurationInfo, ByVal Menu As String, Optional ByVal RotationId As String = "")

        CurrentEzBackupInfo_A = Configuration

        '' ReLoad Drive Layout 
        LoadRalreViaDrives()
        ' A Tag of Nothing sends the call to the scan prompt, and Menu and RotationId go unused.
        ' Neither answer shows the form here.
        If SwapExplorerBar.Tag Is Nothing Then
            If EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would You like to scan for a EzBackup Swap drive?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Scanning", Me) = EzMsgBox.frmEzbMsgBox.EzbMsgBoxResult.Yes Then
                ' RunWorkerAsync throws if the worker is still busy. The wait loop below lets this
                ' run end before the next call.
                DevConWorker.RunWorkerAsync("ReConnect")
                ' DoEvents keeps the window responsive while waiting, but it also lets other
                ' queued UI events run during the wait.
                While DevConWorker.IsBusy
                    Application.DoEvents()
                End While
                ' This blocks the UI thread for 2000 ms between the two ReConnect passes, and no
                ' messages are processed in that time.
                Thread.Sleep(2000)
                ' This second pass starts only after the first has finished and the 2-second pause
                ' has passed.
                DevConWorker.RunWorkerAsync("ReConnect")
                While DevConWorker.IsBusy
                    Application.DoEvents()
                End While
            End If
        Else
            ' The Tag is set before the group changes, so the id is already in place when the new
            ' group becomes active. It is an empty string when RotationId is omitted.
            PanelRotationSetup.Tag = RotationId
            ' Menu is used as a key into the explorer bar's Groups, so it must match an existing
            ' group's key.
            SwapExplorerBar.ActiveGroup = SwapExplorerBar.Groups(Menu)
            Me.Show()
        End If
    End Sub


End Class
