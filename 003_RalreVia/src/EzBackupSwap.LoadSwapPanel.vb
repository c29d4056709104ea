' Stores the given configuration, reloads the drive layout, then either offers a swap-drive scan
' or opens the swap panel. The choice depends on SwapExplorerBar.Tag: with no tag the user is
' asked, and on Yes two "ReConnect" passes run on the background worker; otherwise the form is
' shown on the requested group.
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



    Public Sub LoadSwapPanel(ByVal Configuration As SOLROTIA.DataType.ConfigurationSetting.CurrentConfigurationInfo, ByVal Menu As String, Optional ByVal RotationId As String = "")

        CurrentEzBackupInfo_A = Configuration

        '' ReLoad Drive Layout 
        LoadRalreViaDrives()
        If SwapExplorerBar.Tag Is Nothing Then
            If EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would You like to scan for a EzBackup Swap drive?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNo, "Scanning", Me) = EzMsgBox.frmEzbMsgBox.EzbMsgBoxResult.Yes Then
                DevConWorker.RunWorkerAsync("ReConnect")
                ' Waiting here is required, because calling RunWorkerAsync again while the worker
                ' is busy throws an InvalidOperationException.
                While DevConWorker.IsBusy
                    Application.DoEvents()
                End While
                Thread.Sleep(2000)
                DevConWorker.RunWorkerAsync("ReConnect")
                While DevConWorker.IsBusy
                    Application.DoEvents()
                End While
            End If
        Else
            ' The panel's tag holds the rotation id, which is an empty string when the caller
            ' omits it.
            PanelRotationSetup.Tag = RotationId
            SwapExplorerBar.ActiveGroup = SwapExplorerBar.Groups(Menu)
            Me.Show()
        End If
    End Sub


End Class
