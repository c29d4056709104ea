#Region "Imports"

Imports System.IO
Imports Microsoft.Win32
Imports System.Diagnostics
Imports System.ServiceProcess
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinGrid
Imports System.Runtime.InteropServices
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win
Imports System.Security.Cryptography
Imports System.Media

#End Region

Partial Public Class General
    Inherits System.Windows.Forms.Form

#Region "General Startup procedures"

#Region "Define Variables"
    'Required by the Windows Form Designer

    '//Define variables
    ''' <summary>
    ''' The counters start at zero for each new form.
    ''' </summary>
    Public TotalFilesCopied As Integer = 0
    Public TotalFilesFailedToDuplicate As Integer = 0
    Public TotalFilesFailedToCompare As Integer = 0
    Public TotalLockedFiles As Integer = 0
    Public TotalHiddenFiles As Integer = 0
    Public TotalFilesToSmallToProcess As Integer = 0
    ''' <summary>
    ''' Each list is created with the form, so it starts empty rather than Nothing.
    ''' </summary>
    Public DirectoriesJornalingList As List(Of String) = New List(Of String)
    Public FilesJornalingList As List(Of String) = New List(Of String)
    Public FilesExtentionJornalingList As List(Of String) = New List(Of String)

#End Region

    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Form dispose run even if disposing the components throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

End Class
