' Handles progress callbacks from a drive imaging or restore run. It turns the phase and volume
' into a status text, passes a pending user cancel back through CancelOpreration, and updates
' ProgressPercent only when the value changes.
Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic
Imports SOLROTIA.DataType
Imports EzUtilities.ImportFromExportDrive

Partial Public Class FilesOpertaion
    Inherits System.Windows.Forms.Form

    Private Sub DriveCloning_ImagingProgress(ByVal percent As Byte, ByVal Volume As Byte, ByVal Type As SOLROTIA.DataType.Enums.RequestType, ByVal Phase As SOLROTIA.DataType.Enums.RequestPhase, ByVal ImageType As SOLROTIA.DataType.Enums.ImageType, ByRef CancelOpreration As Byte)
        Static CurrentVolume As Integer = 1

        Dim driveLetter As String

        ' Volume indexes the drive layout's letters, so the status can name the volume being
        ' worked on.
        driveLetter = ViewInfo1.drive.DeviceLayOut.DriveLetter(Volume)
        Select Case Phase
            Case Enums.RequestPhase.CalculatingSize
                ProgressStatus = "Calculating Data Size..."
            Case Enums.RequestPhase.CreateImage
                ProgressStatus = String.Format("Creating image of volume - ({0})", driveLetter)
            Case Enums.RequestPhase.Restore
                ProgressStatus = String.Format("Restoring volume - ({0})", driveLetter)
        End Select

       
        CurrentVolume = Volume + 1

        ' The cancel flag is cleared as it is reported, so each request reaches the caller once.
        If CancelImageRequest Then
            CancelImageRequest = False
            CancelOpreration = 165
        End If

        If Me.ProgressPercent <> percent Then
            Me.ProgressPercent = percent
            If Me.ProgressPercent = 100 Then
                CurrentVolume = -1
            End If
        End If

    End Sub

End Class
