' Creates, once for the whole form type, the three background workers named for uploading,
' deleting and copying files, holding them as shared members.
Imports Infragistics.Win.UltraWinTree
Imports EzUtilities.FileIO_Utilities
Imports EzUtilities.UpdatesDirectories
Imports EzUtilities.XML_Utilities
Imports EzUtilities.Strings_Utiles
Imports EzUtilities.General_Utilities
Imports EzUtilities.Enumerations
Imports EzUtilities.MathUtilities
Imports EzUtilities.MessagesDataBase
Imports EzUtilities.Class_Update
Imports System.Net.Mail
Imports System.ComponentModel
Partial Public Class Updates_Manager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once before the type is first used, so every instance of the form shares these same
    ''' worker objects.
    ''' </summary>
    Shared Sub New()
        UpLoadFile = New System.ComponentModel.BackgroundWorker()
        DeleteFiles = New System.ComponentModel.BackgroundWorker()
        CopyFiles = New System.ComponentModel.BackgroundWorker()
    End Sub

End Class
