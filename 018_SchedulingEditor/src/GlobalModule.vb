' Shared fields and constants for the scheduling editor: the startup and job-list folders, the
' job-list extension and marker prefix, parallel arrays of file-type category names and image
' keys, the global schedule list, the source and target volumes, and the backup mode. A wrapper
' shows the application's own message box in place of MessageBox.
Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports System.IO
Imports System.IO.IsolatedStorage
Imports System.Net.NetworkInformation
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.DataTypes
Imports Infragistics.Win.UltraWinGrid

Module GlobalModule

    Public appPath As String = Application.StartupPath & CStr(Path.DirectorySeparatorChar)

    Public Const DEFAULT_FILE_BACKUP_DESCRIPTION As String = "File Backup"
    Public Const DEFAULT_IMAGE_BACKUP_DESCRIPTION As String = "Image Backup"


#Region "Custom File Type/USB Source Device Tree Definition Variables"

    ''' <summary>
    ''' Built with a literal backslash, so it ends in the same "JobLists\" segment as
    ''' JOB_LIST_FOLDER. DeleteCurrentJobList appends a list name and the JOB_LIST_EXT text to this
    ''' path.
    ''' </summary>
    Public m_ListFilesDir As String = Application.StartupPath + "\JobLists\"

    ''' <summary>
    ''' The button value is converted by its number, so each MessageBoxButtons value passed must
    ''' have the same number in EzbMsgBoxButtons.
    ''' </summary>
    Public Function EzbMsgBox(ByVal Prompt As String, Optional ByVal Buttons As System.Windows.Forms.MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal Title As String = Nothing) As frmEzbMsgBox.EzbMsgBoxResult

        Return frmEzbMsgBox.ShowEzbMsgBox(Prompt, CType(Buttons, frmEzbMsgBox.EzbMsgBoxButtons), Title)

    End Function

    ''' <summary>
    ''' Index i names the extensions in m_FileTypeExts(i) and the image key in m_FileTypeImages(i),
    ''' so the three arrays must keep the same order.
    ''' </summary>
    Public ReadOnly m_FileTypes As String() = New String() {"Documents", "Images", "Music", "Videos"}
    Public ReadOnly m_FileTypeImages As String() = New String() {"Documents.Image", "Images.Image", "Music.Image", "Videos.Image"}
    Public ReadOnly m_ApplicationsTypes As String() = New String() {"Outlook Mail"}
    Public ReadOnly m_ApplicationsTypeImages As String() = New String() {"Outlook.gif"}
    Public Const JOB_LIST_EXT As String = ".ezbjoblist"
    ''' <summary>
    ''' GenerateJobListFile writes its guest-volume marker lines with this same "*--" text.
    ''' </summary>
    Public Const FILE_TYPES_PREFIX As String = "*--"
    Public Const JOB_LIST_FOLDER As String = "JobLists\"

#End Region

    Public Schedules As List(Of Schedule) = New List(Of Schedule)
    Public Const AppName As String = "EzBackup"

    Public Const EzTouchButtonPressed As String = "EzTouch Button Pressed"

    Public ReadOnly OutlookMailFileType As String = "Outlook Mail"
    Public ReadOnly OutlookMailImage As String = "Email.Image"

    Public SourceVolumes() As String
    Public TargetVolumes() As String

    Public BackupMode As BackupModes
End Module
