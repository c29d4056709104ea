' Stand-in for the SoftwareKey licence library SKCLNET, which cannot be had here. It holds only
' the members the callers use and answers as an unactivated copy in its trial: IsDemo is always
' True, the licence code and password are empty, no key is made and every activation is refused.
' The trial runs TrialDays from the licence file's last write. It reads nothing inside the licence
' file and keeps what is set (dates, registration fields) in memory. Only a test's own call to
' SetStateForTest may set another state; program code must never call it.
Imports System.Collections.Generic
Imports System.IO

Namespace SKCLNET

    Public Enum SKLFOPENFLAGS
        lfOF_None = 0
    End Enum

    Public Enum SKLFTYPES
        lfLFI = 0
    End Enum

    Public Enum SKGETVARNUM
        LicenseCode = 28
        CustomerNumber = 29
    End Enum

    Public Enum SKGETVARCHAR
        LicensePassword = 33
    End Enum

    Public Enum SKGETVARDATE
        SoftExpiration = 1
        HardExpiration = 2
        LastUsed = 3
        Activation = 5
        Maintenance = 6
    End Enum

    Public Class LFile
        ''' <summary>The trial length of the real licence files is not known here.</summary>
        Public Const TrialDays As Integer = 30

        Public Event StatusChanged(ByVal startup As Boolean)
        Public Event [Error]()

        Public Property EZTrial As Boolean
        Public Property LFOpenFlags As SKLFOPENFLAGS
        Public Property LFType As SKLFTYPES
        Public Property StatusChkInterval As Integer
        Public Property UseEZTrigger As Boolean
        Public Property UseLastUsedTime As Boolean
        Public Property LFPassword As String = ""
        Public Property RegUser As String = ""
        Public Property RegCompany As String = ""
        Public Property RegAddress1 As String = ""
        Public Property RegAddress2 As String = ""
        Public Property RegAddress3 As String = ""
        Public Property RegPhone1 As String = ""
        Public ReadOnly Property LastErrorNumber As Integer
        Public ReadOnly Property LastErrorString As String = ""
        Public ReadOnly Property IsLFOpen As Boolean
        Public ReadOnly Property IsDemo As Boolean = True
        ''' <summary>"D": the licence expires after a number of days.</summary>
        Public ReadOnly Property ExpireMode As String = "D"

        Private _Name As String = ""
        Private _TrialStart As Date
        Private ReadOnly _Dates As New Dictionary(Of SKGETVARDATE, Date)

        ''' <summary>Setting the name opens the licence file; a missing file raises Error.</summary>
        Public Property LFName As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
                _IsLFOpen = File.Exists(value)
                If _IsLFOpen Then
                    _TrialStart = File.GetLastWriteTime(value).Date
                    RaiseEvent StatusChanged(True)
                Else
                    _LastErrorNumber = 2
                    _LastErrorString = "Licence file not found: " & value
                    RaiseEvent [Error]()
                End If
            End Set
        End Property

        Public ReadOnly Property DaysLeft As Integer
            Get
                Return Math.Max(0, (_TrialStart.AddDays(TrialDays) - Today).Days)
            End Get
        End Property

        Public ReadOnly Property IsExpired As Boolean
            Get
                Return DaysLeft = 0
            End Get
        End Property

        Public ReadOnly Property IsClockTurnedBack As Boolean
            Get
                Return Today < _TrialStart
            End Get
        End Property

        ''' <summary>An unactivated copy has no licence code or customer number.</summary>
        Public Function GetVarNum(ByVal var As SKGETVARNUM) As Integer
            Return 0
        End Function

        ''' <summary>An unactivated copy has no licence password.</summary>
        Public Function GetVarChar(ByVal var As SKGETVARCHAR) As String
            Return ""
        End Function

        ''' <summary>Both expiration dates are the trial's end; a date never set gives 0/0/0.</summary>
        Public Sub GetVarDate(ByVal var As SKGETVARDATE, ByRef month As Integer, ByRef day As Integer, ByRef year As Integer)
            Dim d As Date
            If var = SKGETVARDATE.SoftExpiration OrElse var = SKGETVARDATE.HardExpiration Then
                d = _TrialStart.AddDays(TrialDays)
            ElseIf Not _Dates.TryGetValue(var, d) Then
                month = 0 : day = 0 : year = 0
                Return
            End If
            month = d.Month : day = d.Day : year = d.Year
        End Sub

        Public Sub SetVarDate(ByVal var As SKGETVARDATE, ByVal month As Integer, ByVal day As Integer, ByVal year As Integer)
            _Dates(var) = New Date(year, month, day)
        End Sub

        ''' <summary>The unlock-code dialog: activation is always refused, so this returns 0 at once.</summary>
        Public Function ShowEZTriggerDlg(ByVal hwnd As Integer, ByRef errorCode As Integer) As Integer
            Return 0
        End Function

        ''' <summary>Opens url with the desktop's browser; 1 when it could be started, else 0.</summary>
        Public Function GotoURL(ByVal hwnd As Integer, ByVal flags As Integer, ByVal url As String) As Integer
            Try
                If Path.DirectorySeparatorChar = "\"c Then
                    Process.Start(url)?.Dispose()
                Else
                    Process.Start(New ProcessStartInfo("xdg-open", """" & url & """") With {.UseShellExecute = False})?.Dispose()
                End If
                Return 1
            Catch ex As Exception
                Return 0
            End Try
        End Function

        ''' <summary>FOR TESTS ONLY; no program code may call this. Sets the licence state and raises
        ''' StatusChanged as a change of status does.</summary>
        Public Sub SetStateForTest(ByVal isDemo As Boolean, ByVal expireMode As String, ByVal trialStart As Date)
            _IsDemo = isDemo
            _ExpireMode = expireMode
            _TrialStart = trialStart.Date
            RaiseEvent StatusChanged(False)
        End Sub
    End Class

End Namespace
