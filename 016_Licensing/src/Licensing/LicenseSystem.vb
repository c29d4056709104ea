Imports System.Text
Imports System.Runtime.InteropServices
Imports SKCLNET
Imports System.IO
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.DataTypes


Namespace Licensing

#Region "Full License System"
    ''' <summary>
    ''' Facade over two licensing back ends: every public member reads the shared _Scheme field and
    ''' forwards to either the nested SoftwareKey or SoftwarePassport class. All fields are Shared,
    ''' so every instance reads and writes one global state, and the scheme constructor must have
    ''' run before any property is read. Because the state is Shared, serializing an instance
    ''' carries none of it.
    ''' </summary>
    <Serializable()> _
  Public Class LicenseSystem

        ''' <summary>
        ''' Leaves _Scheme at its default value and loads no license file. Only derived classes can
        ''' call it; the public constructor below is the one that sets the scheme and initializes a
        ''' back end.
        ''' </summary>
        Protected Sub New()
        End Sub

#Region "variables"

        ''' <summary>
        ''' Chooses the back end in every Select Case of this class. Only the public constructor
        ''' assigns it. A getter whose Select Case has no matching branch falls off its end and
        ''' returns the type's default value.
        ''' </summary>
        Private Shared _Scheme As LicensingScheme
        ''' <summary>
        ''' Written from several places: the setter below, the SoftwareKey StatusChanged handler,
        ''' and SoftwarePassport.Initialize. Whichever runs last decides the value.
        ''' </summary>
        Private Shared _IsActivated As Boolean = False
        Private Shared _Upgarde As Boolean = False
        ''' <summary>
        ''' Set to True only when one of the two OEM scans matches a build. Nothing in this class
        ''' sets it back to False.
        ''' </summary>
        Private Shared _Oem As Boolean
        Private Shared _OemName As String
        ''' <summary>
        ''' Holds the license-type index inside the matched OEM account (the loop's i - 1), not the
        ''' account's position in the OEM list.
        ''' </summary>
        Private Shared _OemIndex As Integer
        Private Shared _OemPassword As String
        ''' <summary>
        ''' Build string and its index (_BuildIndex, the j - 1 of the scan) come from the matched
        ''' OEM build entry. Only the SoftwareKey scan sets the index.
        ''' </summary>
        Private Shared _Build As String
        Private Shared _BuildIndex As Integer
        ''' <summary>
        ''' OEM-supplied store address. When it is empty or Nothing,
        ''' SoftwareKey.GetLicensePurchaseUrl falls back to its built-in default page.
        ''' </summary>
        Private Shared _LicensePurchasingUrl As String
        Private Shared _MaintancePurchasingUrl As String
        ''' <summary>
        ''' Read by both discount-purchase helpers. Inside this class it is assigned only through
        ''' the DiscountURL setter, so callers must set it before asking for a discount dialog.
        ''' </summary>
        Private Shared _DiscountURL As String
        Private Shared _EzBackupBuild As String
        ''' <summary>
        ''' The three permission sets below are filled by FillAllowedFeatures, FillAllowedMenus and
        ''' FillAllowedPopups. Only entries whose names appear in the OEM build change; every other
        ''' flag keeps its earlier value.
        ''' </summary>
        Private Shared _Features As AllowedFeatures
        Private Shared _Menus As AllowedMenus
        Private Shared _Popups As AllowedPopups
        ''' <summary>
        ''' Cached maintenance flag. It starts False and is recomputed each time GetMaintenenceDate
        ''' is read, so GetMaintenenceStatus reflects only the most recent query.
        ''' </summary>
        Private Shared _ValidMaintenace As Boolean = False
        Private Shared _ExitProgram As Boolean
        Private Shared _ActivationDate As DateTime
        ''' <summary>
        ''' Expiry date from the last maintenance query that completed without an exception.
        ''' </summary>
        Private Shared _MaintenaceDate As DateTime
        Private Shared _Survey As Boolean = False
        Private Shared _SurveyInfo As String
        ''' <summary>
        ''' The three survey and statistics fields are cleared whenever an OEM build matches.
        ''' </summary>
        Private Shared _StatisticFile As String
        Private Shared _ProductType As Enums.ProductsType
        Private Shared _HardwareType As DupliDisk5.Duplication_ProductsLine

        ''' <summary>
        ''' Relative file name, so File.Exists and StreamReader resolve it against the process's
        ''' current working directory, not the application folder.
        ''' </summary>
        Private Const DISTRIBUTOR_FILE As String = "Referral.txt"
        ''' <summary>
        ''' Returned by GetDistributorID when the referral file is missing, blank or unreadable.
        ''' </summary>
        Private Const DEFAULT_DISTRIBUTOR As String = "42451"

        Private Shared _HelpFile As String
        Private Shared _HelpTopics As String
        Private Shared _Prefix As String
        Private Shared _AllowFullDemo As Boolean
        ''' <summary>
        ''' Set from ShouldWeByPassRegistration when a SoftwareKey OEM build matches; otherwise only
        ''' the property setter changes it.
        ''' </summary>
        Private Shared _BypassRegistration As Boolean = False
#End Region

#Region "Properites"
        ''' <summary>
        ''' Exposes the back end chosen at construction; there is no setter, so the scheme cannot
        ''' change afterwards.
        ''' </summary>
        Public ReadOnly Property Scheme() As LicensingScheme
            Get
                Return _Scheme
            End Get
        End Property

        ''' <summary>
        ''' Readers see whatever the back end last wrote (see _IsActivated). A value set here can be
        ''' overwritten by the next license status event.
        ''' </summary>
        Public Property IsActivated() As Boolean
            Get
                Return _IsActivated
            End Get
            Set(ByVal Value As Boolean)
                _IsActivated = Value
            End Set
        End Property


        Public ReadOnly Property OEM() As Boolean
            Get
                Return _Oem
            End Get
        End Property

        Public Property ValidMaintenace() As Boolean
            Get
                Return _ValidMaintenace
            End Get
            Set(ByVal Value As Boolean)
                _ValidMaintenace = Value
            End Set
        End Property
        Public Property OemName() As String
            Get
                Return _OemName
            End Get
            Set(ByVal Value As String)
                _OemName = Value
            End Set
        End Property

        ''' <summary>
        ''' Same password that was given to the license file when the OEM build matched.
        ''' </summary>
        Public Property OemPassword() As String
            Get
                Return _OemPassword
            End Get
            Set(ByVal Value As String)
                _OemPassword = Value
            End Set
        End Property

        Public Property OemIndex() As Integer
            Get
                Return _OemIndex
            End Get
            Set(ByVal Value As Integer)
                _OemIndex = Value
            End Set
        End Property

        Public Property Build() As String
            Get
                Return _Build
            End Get
            Set(ByVal Value As String)
                _Build = Value
            End Set
        End Property
        Public Property BuildIndex() As Integer
            Get
                Return _BuildIndex
            End Get
            Set(ByVal Value As Integer)
                _BuildIndex = Value
            End Set
        End Property
        Public Property EzBackupBuild() As String
            Get
                Return _EzBackupBuild
            End Get
            Set(ByVal Value As String)
                _EzBackupBuild = Value
            End Set
        End Property

        Public Property LicensePurchasingUrl() As String
            Get
                Return _LicensePurchasingUrl
            End Get
            Set(ByVal Value As String)
                _LicensePurchasingUrl = Value
            End Set
        End Property
        Public Property DiscountURL() As String
            Get
                Return _DiscountURL
            End Get
            Set(ByVal Value As String)
                _DiscountURL = Value
            End Set
        End Property

        Public Property MaintanecePurchasingUrl() As String
            Get
                Return _MaintancePurchasingUrl
            End Get
            Set(ByVal Value As String)
                _MaintancePurchasingUrl = Value
            End Set
        End Property
        Public Property Prefix() As String
            Get
                Return _Prefix
            End Get
            Set(ByVal Value As String)
                _Prefix = Value
            End Set
        End Property


        Public Property StatisticFile() As String
            Get
                Return _StatisticFile
            End Get
            Set(ByVal Value As String)
                _StatisticFile = Value
            End Set
        End Property
        ''' <summary>
        ''' Always goes through the SoftwareKey back end, whatever the scheme. It yields Nothing,
        ''' after writing a log entry, when that license file is not open.
        ''' </summary>
        Public ReadOnly Property SOLOLicenseFile() As SKCLNET.LFile
            Get
                Return SoftwareKey.GetLicenseFile()
            End Get
        End Property

        ''' <summary>
        ''' Returns the shared permission set that the OEM scan fills. Menus and Popups below behave
        ''' the same way.
        ''' </summary>
        Public ReadOnly Property Features() As AllowedFeatures
            Get
                Return _Features
            End Get
        End Property
        Public ReadOnly Property Menus() As AllowedMenus
            Get
                Return _Menus
            End Get
        End Property
        Public ReadOnly Property Popups() As AllowedPopups
            Get
                Return _Popups
            End Get
        End Property

        Public Property Survey() As Boolean
            Get
                Return _Survey
            End Get
            Set(ByVal Value As Boolean)
                _Survey = Value
            End Set
        End Property
        Public Property SurveyInfo() As String
            Get
                Return _SurveyInfo
            End Get
            Set(ByVal Value As String)
                _SurveyInfo = Value
            End Set
        End Property
        Public Property ProductType() As Enums.ProductsType
            Get
                Return (_ProductType)
            End Get
            Set(ByVal value As SOLROTIA.DataType.Enums.ProductsType)
                _ProductType = value
            End Set
        End Property
        ''' <summary>
        ''' Forwards to the active back end. For any other scheme no branch runs, so the getter
        ''' returns False.
        ''' </summary>
        Public ReadOnly Property IsDemo() As Boolean
            Get
                Select Case _Scheme
                    Case LicensingScheme.SoftwareKey
                        Return SoftwareKey.IsDemo()
                    Case LicensingScheme.SoftwarePassport
                        Return SoftwarePassport.IsDemo()
                End Select
            End Get
        End Property

        ''' <summary>
        ''' In debug mode a trial never counts as expired. Otherwise the result comes from the back
        ''' end, and an unmatched scheme yields False.
        ''' </summary>
        Public ReadOnly Property IsDemoExpired() As Boolean
            Get
                If GlobalInfo.DEBUG_MODE Then
                    Return False
                Else
                    Select Case _Scheme
                        Case LicensingScheme.SoftwareKey
                            Return SoftwareKey.IsDemoExpired()
                        Case LicensingScheme.SoftwarePassport
                            Return SoftwarePassport.IsDemoExpired()
                    End Select
                End If
            End Get
        End Property
        Public Property ExitProgram() As Boolean
            Get
                Return _ExitProgram
            End Get
            Set(ByVal Value As Boolean)
                _ExitProgram = Value
            End Set
        End Property
        ''' <summary>
        ''' Gives a fixed display name for each known scheme and a fallback name for any other value
        ''' of _Scheme.
        ''' </summary>
        Public ReadOnly Property Provider() As String
            Get
                Select Case _Scheme
                    Case LicensingScheme.SoftwareKey
                        Return "Software Key"
                    Case LicensingScheme.SoftwarePassport
                        Return "Digital River Network"
                    Case Else
                        Return "SOLROTIA"
                End Select

            End Get
        End Property
        ''' <summary>
        ''' Forwards to the back end. SoftwareKey reports 0 once its trial has expired;
        ''' SoftwarePassport reports 0 once activated. An unmatched scheme yields 0.
        ''' </summary>
        Public ReadOnly Property DemoDaysLeft() As Integer
            Get
                Select Case _Scheme
                    Case LicensingScheme.SoftwareKey
                        Return SoftwareKey.DemoDaysLeft()
                    Case LicensingScheme.SoftwarePassport
                        Return SoftwarePassport.DemoDaysLeft()
                End Select
            End Get
        End Property

        ''' <summary>
        ''' When the debug feature set is enabled, the license counts as registered. Only
        ''' SoftwareKey performs a real check; every other scheme falls through to True.
        ''' </summary>
        Public ReadOnly Property IsRegistered() As Boolean
            Get
                If FeatureSets.CurrentFeatureSet.Debug_Mode.IsEnabled Then
                    Return True
                End If
                Select Case _Scheme
                    Case LicensingScheme.SoftwareKey
                        Return SoftwareKey.CheckForLicenseRegistration()
                End Select
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Any scheme other than SoftwareKey reads the code through SoftwarePassport, including
        ''' unrecognised values of _Scheme.
        ''' </summary>
        Public ReadOnly Property LicenseCode() As String
            Get
                Select Case _Scheme
                    Case LicensingScheme.SoftwareKey
                        Return SoftwareKey.GetLicenseCode()
                End Select
                Return SoftwarePassport.GetLicenseCode()
            End Get
        End Property

        Public ReadOnly Property HelpFile() As String
            Get
                Return _HelpFile
            End Get
        End Property

        Public ReadOnly Property HelpTopics() As String
            Get
                Return _HelpTopics
            End Get
        End Property

        ''' <summary>
        ''' Only SoftwareKey licenses carry a password; every other scheme returns String.Empty.
        ''' </summary>
        Public ReadOnly Property LicensePassword() As String
            Get
                Select Case _Scheme
                    Case LicensingScheme.SoftwareKey
                        Return SoftwareKey.GetLicensePassword()
                    Case Else
                        Return String.Empty
                End Select
            End Get
        End Property

        ''' <summary>
        ''' Shared, so it can be called without an instance. SoftwarePassport.IsthatTheFirstTime
        ''' relies on it to compute the default maintenance expiry. A failed read in either back end
        ''' yields DateTime.MinValue.
        ''' </summary>
        Public Shared ReadOnly Property ActivationDate() As DateTime
            Get
                Select Case _Scheme
                    Case LicensingScheme.SoftwareKey
                        Return SoftwareKey.GetActivationDate()
                    Case LicensingScheme.SoftwarePassport
                        Return SoftwarePassport.GetActivationDate()
                End Select
            End Get
        End Property

        ''' <summary>
        ''' Returns the value stored by the last successful GetMaintenenceDate read; it stays
        ''' DateTime.MinValue (the field's default) until one succeeds.
        ''' </summary>
        Public Shared ReadOnly Property MaintenaceDate() As DateTime
            Get
                Return _MaintenaceDate
            End Get

        End Property
        ''' <summary>
        ''' Reads the cached flag without querying anything, so read GetMaintenenceDate first to
        ''' refresh it.
        ''' </summary>
        Public Shared Function GetMaintenenceStatus() As Boolean
            Return _ValidMaintenace
        End Function
        ''' <summary>
        ''' Returns 0 when the registration dialog closes with OK, and 1 when there is no internet
        ''' connection, an error occurs or the dialog is cancelled. An unmatched scheme returns 0,
        ''' the default Integer.
        ''' </summary>
        Public Shared Function UpdateLicenseRegistrationInfo() As Integer
            Select Case _Scheme
                Case LicensingScheme.SoftwareKey
                    Return SoftwareKey.UpdateLicenseRegistrationInfo()
                Case LicensingScheme.SoftwarePassport
                    Return SoftwarePassport.UpdateLicenseRegistrationInfo()
            End Select
        End Function
        ''' <summary>
        ''' Only the SoftwarePassport back end sends activation data to the web service; under
        ''' SoftwareKey this call does nothing.
        ''' </summary>
        Public Shared Sub SetActivationInformation(ByVal MaintenanceDate As DateTime)
            Select Case _Scheme
                Case LicensingScheme.SoftwareKey
                    'Not implemented in every licensign system
                Case LicensingScheme.SoftwarePassport
                    SoftwarePassport.SetActivationInformation(MaintenanceDate)
            End Select
        End Sub

        ''' <summary>
        ''' Stores a user-defined value in the SoftwarePassport license; under SoftwareKey this call
        ''' does nothing.
        ''' </summary>
        Public Shared Sub SetUserDefinedData(ByVal DataType As Integer, ByVal MaintenanceDate As DateTime)

            Select Case _Scheme
                Case LicensingScheme.SoftwareKey
                    'Not implemented in every licensign system
                Case LicensingScheme.SoftwarePassport
                    SoftwarePassport.SetUserDefinedData(DataType, MaintenanceDate)
            End Select
        End Sub
        ''' <summary>
        ''' Under SoftwareKey, Type selects the "Soft" or "Hard" expiry slot. Any other text leaves
        ''' the date parts at 0, so building the DateTime throws and DateTime.MinValue comes back.
        ''' Under SoftwarePassport, Type is ignored and the activation date is returned.
        ''' </summary>
        Public ReadOnly Property ExpertationDate(ByVal Type As String) As DateTime
            Get
                Select Case _Scheme
                    Case LicensingScheme.SoftwareKey
                        Return SoftwareKey.GetExperationDate(Type)
                    Case LicensingScheme.SoftwarePassport
                        Return SoftwarePassport.GetActivationDate()
                End Select
            End Get
        End Property

        ''' <summary>
        ''' A getter with side effects: each read queries the maintenance web service, resets and
        ''' recomputes _ValidMaintenace, and stores the expiry in _MaintenaceDate.
        ''' </summary>
        Public ReadOnly Property GetMaintenenceDate() As Date

            Get

                Dim Versis As New LogsWizard.WebSupport
                Dim webQuerUserInfo As New LogsWizard.WebServices.EzBackupUsers.WebQueryUserInfo


                webQuerUserInfo.MaintenenceInfo = New LogsWizard.WebServices.EzBackupUsers.MaintenenceInfo
                ' Cleared before the query so that a failed or unsuccessful query leaves the
                ' status False rather than keeping an older True.
                _ValidMaintenace = False
                Try
                    ' Preset so that, if the service leaves the date untouched, the value returned
                    ' and cached is MinValue.
                    webQuerUserInfo.MaintenenceInfo.ExperaionDate = DateTime.MinValue
                    Versis.Query(LogsWizard.WebServices.EzBackupUsers.QueryType.MaintenenceInfo, webQuerUserInfo)
                    If webQuerUserInfo.status Then
                        ' Strict comparison with the current local time: an expiry equal to or
                        ' earlier than Now leaves maintenance invalid, while the date itself is
                        ' still cached below.
                        If webQuerUserInfo.MaintenenceInfo.ExperaionDate > Now Then
                            _ValidMaintenace = True
                        End If
                    End If
                    _MaintenaceDate = webQuerUserInfo.MaintenenceInfo.ExperaionDate

                Catch ex As Exception
                    ' On an exception _MaintenaceDate keeps its previous value, but the caller
                    ' receives MinValue.
                    GlobalInfo.WriteToLog("GetMaintenenceDate -> " & ex.Message)
                    webQuerUserInfo.MaintenenceInfo.ExperaionDate = DateTime.MinValue
                End Try
                Return webQuerUserInfo.MaintenenceInfo.ExperaionDate
            End Get
        End Property


        ''' <summary>
        ''' Runs the same maintenance query as GetMaintenenceDate but touches no shared state. Any
        ''' exception, a failed status, or an expiry not later than Now yields False.
        ''' </summary>
        Public ReadOnly Property GetEzBackupMaintanceStatus() As Boolean
            Get
                Dim Versis As New LogsWizard.WebSupport
                Dim WWW As New LogsWizard.WebServices.EzBackupUsers.WebQueryUserInfo
                Try
                    Versis.Query(LogsWizard.WebServices.EzBackupUsers.QueryType.MaintenenceInfo, WWW)
                    If WWW.status AndAlso (WWW.MaintenenceInfo.ExperaionDate > Now) Then
                        Return True
                    End If
                Catch ex As Exception

                End Try
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Plain shared flag; nothing in this class sets it except this setter.
        ''' </summary>
        Public Property IsQualifiedForUpgarde() As Boolean
            Get
                Return _Upgarde
            End Get
            Set(ByVal Value As Boolean)
                _Upgarde = Value
            End Set
        End Property
        ''' <summary>
        ''' Shared flag, also written by the SoftwareKey OEM scan through
        ''' ShouldWeByPassRegistration.
        ''' </summary>
        Public Property BypassRegistration() As Boolean
            Get
                Return _BypassRegistration
            End Get
            Set(ByVal Value As Boolean)
                _BypassRegistration = Value
            End Set
        End Property
        Public Property HardwareType() As DupliDisk5.Duplication_ProductsLine
            Get
                Return _HardwareType
            End Get
            Set(ByVal Value As DupliDisk5.Duplication_ProductsLine)
                _HardwareType = Value
            End Set
        End Property
        Public Property AllowFullDemo() As Boolean
            Get
                Return _AllowFullDemo
            End Get
            Set(ByVal Value As Boolean)
                _AllowFullDemo = Value
            End Set
        End Property
        ''' <summary>
        ''' Wraps the public shared field declared below, so the value can also be changed directly
        ''' through _ActivationStatus.
        ''' </summary>
        Public Property StatusofActivation() As ActivationStatus
            Get
                Return _ActivationStatus
            End Get
            Set(ByVal Value As ActivationStatus)
                _ActivationStatus = Value
            End Set
        End Property
        Public Shared _ActivationStatus As ActivationStatus

#End Region

#Region "Methods"

        ''' <summary>
        ''' The scheme is stored before Initialize runs because Initialize dispatches on _Scheme.
        ''' Since the field is Shared, creating a second instance switches the back end for every
        ''' existing instance.
        ''' </summary>
        Public Sub New(ByVal scheme As LicensingScheme, ByVal Product As Enums.ProductsType)
            _Scheme = scheme
            Initialize(Product)
        End Sub

        ''' <summary>
        ''' Shows the back end's activation UI and returns its ActivationStatus. An unmatched scheme
        ''' returns the enum's default value.
        ''' </summary>
        Public Function ShowActivationDialog(ByVal parentWnd As System.Windows.Forms.IWin32Window) As ActivationStatus
            Select Case _Scheme
                Case LicensingScheme.SoftwareKey
                    Return SoftwareKey.ShowActivationDialog(parentWnd)
                Case LicensingScheme.SoftwarePassport
                    Return SoftwarePassport.ShowActivationDialog(parentWnd)
            End Select
        End Function
        ''' <summary>
        ''' SoftwarePassport has no manual path, so it reports CannotReachSever without showing
        ''' anything.
        ''' </summary>
        Public Function ShowManualActivationDialog(ByVal parentWnd As System.Windows.Forms.IWin32Window) As ActivationStatus
            Select Case _Scheme
                Case LicensingScheme.SoftwareKey
                    Return SoftwareKey.ShowManualActivationDialog(parentWnd)
                Case LicensingScheme.SoftwarePassport
                    Return ActivationStatus.CannotReachSever
            End Select
        End Function
        ''' <summary>
        ''' Opens the back end's purchase flow; True means the back end reported success.
        ''' </summary>
        Public Function ShowPurchaseDialog(ByVal parentWnd As System.Windows.Forms.IWin32Window) As Boolean
            Select Case _Scheme
                Case LicensingScheme.SoftwareKey
                    Return SoftwareKey.ShowPurchaseDialog(parentWnd)
                Case LicensingScheme.SoftwarePassport
                    Return SoftwarePassport.ShowPurchaseDialog(parentWnd)
            End Select
        End Function
        ''' <summary>
        ''' Dispatches to the back end's upgrade flow.
        ''' </summary>
        Public Function ShowUpgradeDialog(ByVal parentWnd As System.Windows.Forms.IWin32Window) As Boolean
            Select Case _Scheme
                Case LicensingScheme.SoftwareKey
                    SoftwareKey.ShowUpgradeDialog(parentWnd)
                Case LicensingScheme.SoftwarePassport
                    SoftwarePassport.ShowUpgradeDialog(parentWnd)

            End Select
        End Function
        ''' <summary>
        ''' The priority code and buy URL are stored globally before dispatching, because the
        ''' SoftwarePassport helper builds its fallback discount address from
        ''' GlobalInfo.PrioityCode.
        ''' </summary>
        Public Function ShowDiscountDialog(ByVal parentWnd As System.Windows.Forms.IWin32Window, ByVal Prioity_Code As String, Optional ByVal BuyUrl As String = "") As Boolean
            GlobalInfo.PrioityCode = Prioity_Code
            GlobalInfo.PuarchingUrl = BuyUrl
            Select Case _Scheme
                Case LicensingScheme.SoftwareKey
                    SoftwareKey.ShowDiscountPurchaseDialog(parentWnd)
                Case LicensingScheme.SoftwarePassport
                    SoftwarePassport.ShowDiscountPurchaseDialog(parentWnd)
            End Select
        End Function
        ''' <summary>
        ''' Dispatches to the back end's maintenance purchase flow; SoftwareKey opens the address
        ''' held in _MaintancePurchasingUrl.
        ''' </summary>
        Public Function ShowSupportDialog(ByVal parentWnd As System.Windows.Forms.IWin32Window) As Boolean
            Select Case _Scheme
                Case LicensingScheme.SoftwareKey
                    SoftwareKey.ShowSupportPurchaseDialog(parentWnd)
                Case LicensingScheme.SoftwarePassport
                    SoftwarePassport.ShowSupportPurchaseDialog(parentWnd)
            End Select
        End Function

        ''' <summary>
        ''' Reads only the first line of the referral file and trims it. For example, a first line
        ''' of "  123 " yields "123". A missing file, an empty file or a whitespace-only line yields
        ''' DEFAULT_DISTRIBUTOR, and so does any exception, which is logged.
        ''' </summary>
        Public Shared Function GetDistributorID() As String
            Dim distributorId As String = String.Empty
            Try
                If File.Exists(DISTRIBUTOR_FILE) Then
                    Dim reader As StreamReader = New StreamReader(DISTRIBUTOR_FILE)
                    distributorId = reader.ReadLine()
                    If Not (distributorId Is Nothing) Then
                        distributorId = distributorId.Trim()
                    End If
                    reader.Close()
                End If
                ' ReadLine returns Nothing on an empty file, so both Nothing and String.Empty must
                ' map to the default.
                If (distributorId Is Nothing) OrElse (distributorId = String.Empty) Then
                    distributorId = DEFAULT_DISTRIBUTOR
                End If
                Return (distributorId)
            Catch ex As Exception
                GlobalInfo.WriteToLog("Error occurred getting license purchase URL: " & ex.ToString() & " at " & Now)
                Return (DEFAULT_DISTRIBUTOR)
            End Try
        End Function

        ''' <summary>
        ''' Any exception from the back end is shown in a message box and swallowed, so the
        ''' constructor finishes even when no license could be loaded.
        ''' </summary>
        Private Sub Initialize(ByVal Product As Enums.ProductsType)
            Try
                Select Case _Scheme
                    Case LicensingScheme.SoftwareKey
                        SoftwareKey.Initialize(Product)
                    Case LicensingScheme.SoftwarePassport
                        SoftwarePassport.Initialize()
                End Select
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' Dispatches to the back end's GetUpgardeCode.
        ''' </summary>
        Public Sub ShowUpgardRequestDialog()
            Select Case _Scheme
                Case LicensingScheme.SoftwareKey
                    SoftwareKey.GetUpgardeCode()
                Case LicensingScheme.SoftwarePassport
                    SoftwarePassport.GetUpgardeCode()
            End Select

        End Sub

        ''' <summary>
        ''' Shared, and acts only under SoftwarePassport, where it records first-run license
        ''' information. Under SoftwareKey it deliberately does nothing.
        ''' </summary>
        Public Shared Sub IsThatFirstTimeRun()
            Select Case _Scheme
                Case LicensingScheme.SoftwareKey
                Case LicensingScheme.SoftwarePassport
                    SoftwarePassport.IsthatTheFirstTime()
            End Select
        End Sub
        ''' <summary>
        ''' Maps each feature's display name to one flag of _Features. Names must match exactly;
        ''' unknown names are ignored. The first matching ElseIf branch wins, so each name sets at
        ''' most one flag.
        ''' </summary>
        Private Shared Sub FillAllowedFeatures(ByVal Features As List(Of SOLROTIA.DataType.DataTypes.Feature))
            ' An empty list returns at once, leaving every flag at its previous value.
            If Features.Count = 0 Then
                Return
            End If
            For Each Feature As SOLROTIA.DataType.DataTypes.Feature In Features
                If Feature.Name = "Allow Incremental Backup" Then
                    _Features.AllowIncremetal = Feature.status
                ElseIf Feature.Name = "Allow Upgrades" Then
                    _Features.AllowUpdates = Feature.status
                ElseIf Feature.Name = "Allow Upgrades" Then
                    _Features.AllowUpdates = Feature.status
                ElseIf Feature.Name = "Allow Upgrades" Then
                    _Features.AllowUpgrades = Feature.status
                ElseIf Feature.Name = "Allow Mirroring" Then
                    _Features.AllowMirroring = Feature.status
                ElseIf Feature.Name = "Allow Image Backup" Then
                    _Features.AllowImageBackup = Feature.status
                ElseIf Feature.Name = "Allow Selected File Backup" Then
                    _Features.AllowSelectFilesBackup = Feature.status
                ElseIf Feature.Name = "Allow Auto check for updates" Then
                    _Features.AutoCheckForUpdates = Feature.status
                ElseIf Feature.Name = "Allow Only system Drive as Source Drive" Then
                    _Features.FourceSoureDriveToSystemDrive = Feature.status
                ElseIf Feature.Name = "Allow warning message to be skipped" Then
                    _Features.AllowWarrningMessageToBeSkiped = Feature.status
                ElseIf Feature.Name = "Allow Other Backup Drives Other Than EzBackup Swap" Then
                    _Features.FourceBackupDriveToEzBackupSwap = Feature.status
                ElseIf Feature.Name = "Allow Sharing Existing Location" Then
                    _Features.AllowSharingExistingLocation = Feature.status
                ElseIf Feature.Name = "Allow Virtual Drive Support" Then
                    _Features.VirtualDriveSupport = Feature.status
                ElseIf Feature.Name = "Allow FTP Support" Then
                    _Features.AllowFTPSupport = Feature.status
                ElseIf Feature.Name = "Allow Carbon Copy" Then
                    _Features.AllowCarbonCopy = Feature.status
                ElseIf Feature.Name = "Allow Journaling" Then
                    _Features.AllowJournaling = Feature.status
                ElseIf Feature.Name = "Allow Hideing Drive Letters" Then
                    _Features.HideDriveLetters = Feature.status
                End If
            Next
        End Sub

        ''' <summary>
        ''' Same name-to-flag mapping as for features, applied to the menu permissions in _Menus.
        ''' </summary>
        Private Shared Sub FillAllowedMenus(ByVal Menus As List(Of SOLROTIA.DataType.DataTypes.Menu))
            If Menus.Count = 0 Then
                Return
            End If
            For Each Menu As SOLROTIA.DataType.DataTypes.Menu In Menus
                If Menu.Name = "Configuration Wizard" Then
                    _Menus.ConfigurationWizard = Menu.status
                ElseIf Menu.Name = "Scheduling Wizard" Then
                    _Menus.SchedulingWizard = Menu.status
                ElseIf Menu.Name = "Recovery Wizard" Then
                    _Menus.RecoveryWizard = Menu.status
                ElseIf Menu.Name = "Quick Backup Wizard" Then
                    _Menus.QuickBackupWizard = Menu.status
                ElseIf Menu.Name = "Editors" Then
                    _Menus.Editors = Menu.status
                ElseIf Menu.Name = "Backup History" Then
                    _Menus.BackupHistory = Menu.status
                ElseIf Menu.Name = "Backup Locator" Then
                    _Menus.BackupLocator = Menu.status
                ElseIf Menu.Name = "Consolidation" Then
                    _Menus.Consolidation = Menu.status
                ElseIf Menu.Name = "Exact Copy" Then
                    _Menus.ExactCopy = Menu.status
                ElseIf Menu.Name = "Rotation" Then
                    _Menus.Rotation = Menu.status
                End If
            Next
        End Sub
        ''' <summary>
        ''' Same name-to-flag mapping, applied to the popup permissions in _Popups.
        ''' </summary>
        Private Shared Sub FillAllowedPopups(ByVal Popups As List(Of Popup))
            If Popups.Count = 0 Then
                Return
            End If
            For Each popup As SOLROTIA.DataType.DataTypes.Popup In Popups
                If popup.Name = "Recovery_CD" Then
                    _Popups.Recovery_CD = popup.status
                ElseIf popup.Name = "Maintenance" Then
                    _Popups.Maintenance = popup.status
                ElseIf popup.Name = "Buy Maintenance Now" Then
                    _Popups.Buy_Maintenance_Now = popup.status
                ElseIf popup.Name = "Buy License Now" Then
                    _Popups.Buy_License_Now = popup.status
                ElseIf popup.Name = "Discount_Coupon" Then
                    _Popups.Discount_Coupon = popup.status
                ElseIf popup.Name = "UnInstall Coupon" Then
                    _Popups.UnInstall_Coupon = popup.status
                End If
            Next
        End Sub

#End Region

#Region "SoftwareKey method implementation"

        ''' <summary>
        ''' Back end built on the LFile license-file component. One shared LFile1 object is
        ''' configured by Initialize, and every query, dialog and event handler below goes through
        ''' it, so Initialize must run before any other member.
        ''' </summary>
        Public Class SoftwareKey

            ''' <summary>
            ''' Declared WithEvents so that the StatusChanged and Error handlers at the end of the
            ''' class are wired to whichever LFile instance is currently assigned.
            ''' </summary>
            Public Shared WithEvents LFile1 As LFile
            ''' <summary>
            ''' Slot numbers passed to GetVarNum, GetVarChar and GetVarDate. Each constant's type
            ''' matches the getter that reads it.
            ''' </summary>
            Public Const LICENSE_CODE As SKGETVARNUM = 28
            Public Const LICENSE_PASSWORD As SKGETVARCHAR = 33
            Public Const ACTIVATION_DATE As SKGETVARDATE = 5
            Public Const Maintenence_DATE As SKGETVARDATE = 6
            Public Const CUSTOMER_NUMBER As SKGETVARNUM = 29
            Public Const SoftExperation_DATE As SKGETVARDATE = 1
            Public Const HardExperation_DATE As SKGETVARDATE = 2
            Public Const LastUsed_DATE As SKGETVARDATE = 3
            ''' <summary>
            ''' Default purchase page, returned by GetLicensePurchaseUrl when the OEM build supplies
            ''' no purchase address.
            ''' </summary>
            Public Shared PuarcheNewLicenseUrl As String = String.Format("http://www.vendor.example/ezbackup.aspx")
            Public PurchaseWithDiscountUrl As String = String.Format("http://secure.softwarekey.com/solo/products/Cart.aspx?action=add&actiondata0=9993&action=applyprcode&actiondata1={0}", GlobalInfo.PrioityCode)
            ''' <summary>
            ''' Address opened by ShowUpgradeDialog through GetLicenseUpgradeUrl.
            ''' </summary>
            Public Shared UpgardeLicenseUrl As String = String.Format("http://secure.softwarekey.com/solo/products/Cart.aspx?action=add&actiondata0=10011")
            Public Shared PurchaseSupportUrl As String = String.Format("http://www.vendor.example/ezbackup.aspx")
            ''' <summary>
            ''' Mirrors the outer class's referral file name and default ID, for this class's own
            ''' GetDistributorID.
            ''' </summary>
            Public Const DISTRIBUTOR_FILE As String = "Referral.txt"
            Public Const DEFAULT_DISTRIBUTOR_ID As String = "42451"
            ''' <summary>
            ''' Native entry points of the client library. Declare without a charset modifier
            ''' marshals String arguments as ANSI, so the library sees single-byte strings.
            ''' </summary>
            Private Class SKCA

                Public Declare Function SK_ConnectionState Lib "SKCA32.DLL" (ByVal flags As Integer, ByVal server As String, ByVal proxy As String, ByVal proxyuser As String, ByVal proxypw As String, ByVal timeout As Integer) As Integer
                Public Declare Function SK_FileDownload Lib "SKCA32.DLL" (ByVal hwnd As Integer, ByVal flags As Integer, ByVal options As Integer, ByVal server As String, ByVal port As Integer, ByVal url As String, ByVal savepath As String, ByVal id As String, ByVal password As String, ByVal filesize As Integer, ByVal dlgText As String, ByVal func As Integer) As Integer
                ''' <summary>
                ''' Writes the text of an error number into the caller's StringBuilder; the caller
                ''' sizes the buffer (ShowActivationDialog uses 50).
                ''' </summary>
                Public Declare Sub SK_GetErrorStr Lib "SKCA32.DLL" (ByVal number As Integer, ByVal buffer As StringBuilder)
                Public Declare Function SK_GetLicenseStatus Lib "SKCA32.DLL" (ByVal server As String, ByVal proxy As String, ByVal url As String, ByVal LicenseID As Integer, ByVal password As String, ByVal status As String, ByRef replacedby As Integer, ByVal licenseupdate As String) As Integer
                Public Declare Function SK_GetLicenseStatusEx Lib "SKCA32.DLL" (ByVal flags As Integer, ByVal server As String, ByVal proxy As String, ByVal url As String, ByVal LicenseID As Integer, ByVal password As String, ByVal status As String, ByRef replacedby As Integer, ByVal licenseupdate As String) As Integer
                Public Declare Function SK_GetRegData Lib "SKCA32.DLL" (ByVal server As String, ByVal proxy As String, ByVal url As String, ByVal LicenseID As Integer, ByVal password As String, ByVal companyname As String, ByVal contactname As String, ByVal email As String, ByVal phone As String, ByVal ud1 As String, ByVal ud2 As String, ByVal ud3 As String, ByVal ud4 As String, ByVal ud5 As String) As Integer
                Public Declare Function SK_GetRegDataEx Lib "SKCA32.DLL" (ByVal flags As Integer, ByVal server As String, ByVal proxy As String, ByVal url As String, ByVal LicenseID As Integer, ByVal password As String, ByVal companyname As String, ByVal contactname As String, ByVal email As String, ByVal phone As String, ByVal ud1 As String, ByVal ud2 As String, ByVal ud3 As String, ByVal ud4 As String, ByVal ud5 As String) As Integer
                Public Declare Function SK_GetTCData Lib "SKCA32.DLL" (ByVal server As String, ByVal proxy As String, ByVal url As String, ByVal LicenseID As Integer, ByVal password As String, ByVal SessionID As Integer, ByVal computerid As Integer, ByRef result1 As Integer, ByRef result2 As Integer, ByVal licenseupd As String) As Integer
                Public Declare Function SK_GetTCDataEx Lib "SKCA32.DLL" (ByVal flags As Integer, ByVal server As String, ByVal proxy As String, ByVal url As String, ByVal LicenseID As Integer, ByVal password As String, ByVal SessionID As Integer, ByVal computerid As Integer, ByRef result1 As Integer, ByRef result2 As Integer, ByVal licenseupd As String) As Integer
                Public Declare Function SK_GetTCDataDlg Lib "SKCA32.DLL" (ByVal hwnd As Integer, ByVal lfhandle As Integer, ByVal flags As Integer, ByVal server As String, ByVal proxy As String, ByVal url As String, ByVal SessionID As Integer, ByVal computerid As Integer, ByRef result1 As Integer, ByRef result2 As Integer, ByRef LicenseID As Integer, ByVal password As String, ByVal licupd As String) As Integer
                Public Declare Function SK_Parse Lib "SKCA32.DLL" (ByVal flags As Integer, ByVal data As String, ByVal item As Integer, ByVal delimiter As String, ByVal value As String) As Integer
                Public Declare Function SK_PostCounters Lib "SKCA32.DLL" (ByVal server As String, ByVal proxy As String, ByVal url As String, ByVal LicenseID As Integer, ByVal counter1 As Integer, ByVal counter2 As Integer, ByVal counter3 As Integer, ByVal counter4 As Integer, ByVal counter5 As Integer, ByVal licenseupd As String) As Integer
                Public Declare Function SK_PostCounterEx Lib "SKCA32.DLL" (ByVal flags As Integer, ByVal server As String, ByVal proxy As String, ByVal url As String, ByVal LicenseID As Integer, ByVal counter1 As Integer, ByVal counter2 As Integer, ByVal counter3 As Integer, ByVal counter4 As Integer, ByVal counter5 As Integer, ByVal licenseupd As String) As Integer
                Public Declare Function SK_PostEvalData Lib "SKCA32.DLL" (ByVal server As String, ByVal proxy As String, ByVal url As String, ByVal firstname As String, ByVal lastname As String, ByVal email As String, ByVal phone As String, ByVal ud1 As String, ByVal ud2 As String, ByVal ud3 As String, ByVal ud4 As String, ByVal ud5 As String, ByRef regid As Integer) As Integer
                Public Declare Function SK_PostEvalDataEx Lib "SKCA32.DLL" (ByVal flags As Integer, ByVal server As String, ByVal proxy As String, ByVal url As String, ByVal firstname As String, ByVal lastname As String, ByVal email As String, ByVal phone As String, ByVal ud1 As String, ByVal ud2 As String, ByVal ud3 As String, ByVal ud4 As String, ByVal ud5 As String, ByRef regid As Integer) As Integer
                Public Declare Function SK_PostRegData Lib "SKCA32.DLL" (ByVal flags As Integer, ByVal server As String, ByVal proxy As String, ByVal url As String, ByVal LicenseID As Integer, ByVal password As String, ByVal companyname As String, ByVal firstname As String, ByVal lastname As String, ByVal address1 As String, ByVal address2 As String, ByVal city As String, ByVal state As String, ByVal postalcode As String, ByVal country As String, ByVal phone As String, ByVal fax As String, ByVal email As String) As Integer
                Public Declare Function SK_PostStrings Lib "SKCA32.DLL" (ByVal server As String, ByVal proxy As String, ByVal url As String, ByVal LicenseID As Integer, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String, ByVal string5 As String, ByVal licenseupdate As String) As Integer
                Public Declare Function SK_PostStringEx Lib "SKCA32.DLL" (ByVal flags As Integer, ByVal server As String, ByVal proxy As String, ByVal url As String, ByVal LicenseID As Integer, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String, ByVal string5 As String, ByVal licenseupdate As String) As Integer
                ''' <summary>
                ''' Called by ShowActivationDialog with the open license file's name and password.
                ''' Its return value selects the outcome there.
                ''' </summary>
                Public Declare Function SK_ProcEZTrig1 Lib "SKCA32.DLL" (ByVal hwnd As Integer, ByVal filename As String, ByVal password As String, ByVal flags As Integer, ByRef errorcode As Integer) As Integer
                Public Declare Function SK_UpdateCheck Lib "SKCA32.DLL" (ByVal flags As Integer, ByVal options As Integer, ByVal server As String, ByVal port As Integer, ByVal url As String, ByVal productid As Integer, ByVal productname As String, ByVal languagecode As String, ByVal ver1 As Integer, ByVal ver2 As Integer, ByVal ver3 As Integer, ByVal ver4 As Integer, ByVal action As String, ByVal data As String, ByVal datasize As String, ByVal message As String, ByVal msgsize As Integer, ByVal urlinfo As String, ByVal LatestVersion As String, ByVal ReleaseDate As String, ByVal LicenseID As Integer, ByVal password As String, ByVal status As String, ByRef replacedby As Integer, ByVal licenseupd As String) As Integer

                ' Error Codes
                Public Const SWKERR_NONE As Integer = 0
                ''' <summary>
                ''' Error numbers returned by the native calls. ShowActivationDialog groups every
                ''' code below SWKERR_SERVER_DOWN that it has not already matched as "cannot reach
                ''' server".
                ''' </summary>
                Public Const SWKERR_WINSOCK_STARTUP_ERROR As Integer = 1
                Public Const SWKERR_WINSOCK_CANNOT_RESOLVE_HOST As Integer = 2
                Public Const SWKERR_WINSOCK_CANNOT_CREATE_SOCKET As Integer = 3
                Public Const SWKERR_WINSOCK_CANNOT_CONNECT_TO_SERVER As Integer = 4
                Public Const SWKERR_WINSOCK_CANNOT_SEND_DATA As Integer = 5
                Public Const SWKERR_WINSOCK_CANNOT_READ_DATA As Integer = 6
                Public Const SWKERR_NO_MORE_SOFTWARE_KEYS_AVAILABLE As Integer = 7
                Public Const SWKERR_INVALID_SERVER_RESPONSE As Integer = 8
                Public Const SWKERR_CANNOT_ALLOCATE_MEMORY As Integer = 9
                Public Const SWKERR_WINSOCK_CANNOT_RESOLVE_PROXY As Integer = 10
                Public Const SWKERR_WININET_UNAVAILABLE As Integer = 11
                Public Const SWKERR_WININET_FUNCTION_UNAVAILABLE As Integer = 12
                Public Const SWKERR_NO_CONNECTION As Integer = 13
                Public Const SWKERR_INTERNAL_ERROR As Integer = 14
                Public Const SWKERR_WINSOCK_CONNECT_ERROR As Integer = 15
                Public Const SWKERR_WINSOCK_BUFFER_OVERFLOW As Integer = 16
                Public Const SWKERR_PARTIAL_CONNECTION As Integer = 17
                Public Const SWKERR_INVALID_PROXY_LOGIN As Integer = 18
                ''' <summary>
                ''' Boundary value for the Case Is &lt; comparison in ShowActivationDialog: 19
                ''' itself and larger codes are not treated as connection failures.
                ''' </summary>
                Public Const SWKERR_SERVER_DOWN As Integer = 19
                Public Const SWKERR_FILE_ERROR As Integer = 20
                Public Const SWKERR_FTP_FILENOTFOUND As Integer = 21
                Public Const SWKERR_CANCEL As Integer = 22
                Public Const SWKERR_ERROR_CREATING_WINDOW As Integer = 23
                Public Const SWKERR_COULD_NOT_CREATE_FILE As Integer = 24
                Public Const SWKERR_ITEMNOTFOUND As Integer = 25
                Public Const SWKERR_INVALIDPASSWORD As Integer = 26
                Public Const SWKERR_UPLOADFAILED As Integer = 27
                Public Const SWKERR_CONNECTION_TIMEOUT As Integer = 28
                Public Const ERR_INVALID_REGKEY1 As Integer = 69
                Public Const ERR_INVALID_REGKEY2 As Integer = 70

                ' Flags
                Public Const SK_FULL_CONNECTIVITY As Integer = 1
                ''' <summary>
                ''' Connectivity flags are distinct powers of two, so they can be combined with Or.
                ''' </summary>
                Public Const SK_WININET_CONNECTIVITY_ONLY As Integer = 2
                Public Const SK_CONNECTIVITY_QUICKCHECK As Integer = 4
                Public Const SK_CONNECTIVITY_FULLCHECK As Integer = 8
                Public Const SK_GET_PROXY As Integer = 16
                Public Const SK_PROXY_CONNECTION_TEST As Integer = 32

                Public Const SK_NO_OVERWRITE As Integer = 0
                Public Const SK_OVERWRITE As Integer = 1
                Public Const SK_OPTIN1 As Integer = 2
                Public Const SK_OPTIN2 As Integer = 4

                Public Const SK_SOCKET_FLAG_CONNECTIONONLY As Integer = 1

                Public Const SK_HIDE_PROXY_BUTTON As Integer = 1

                ''' <summary>
                ''' High bit flag (0x8000), likewise combined with other flags by Or.
                ''' </summary>
                Public Const SK_SECURE_CONNECTION As Integer = &H8000

                Public Const SK_FILEOPT_HTTP As Integer = 1
                Public Const SK_FILEOPT_FTP As Integer = 2

                ' Flags
                Public Const SK_FILEFLAG_VALIDATERETRY As Integer = 1
                Public Const SK_FILEFLAG_NOIDEDIT As Integer = 2
                Public Const SK_FILEFLAG_NOPASSEDIT As Integer = 4

                ' Callback status constants
                Public Const SK_STATUS_FILESIZE As Integer = 1 ' not while downloading because no way to know chunk size
                Public Const SK_STATUS_RECEIVING As Integer = 2
                Public Const SK_STATUS_ERROR As Integer = 3
                Public Const SK_CALLBACK_CANCEL As Integer = 4
                Public Const SK_STATUS_FINISHED As Integer = 5
                Public Const SK_STATUS_SENDING As Integer = 6

                ' SK_Parse

                Public Const SK_STRIP_HEADER As Integer = 1
            End Class

            ''' <summary>
            ''' Hands out the shared license file only while it is open; otherwise it logs the
            ''' failure and returns Nothing, so callers must check for Nothing.
            ''' </summary>
            Public Shared Function GetLicenseFile() As LFile
                If (Not LFile1 Is Nothing) AndAlso (LFile1.IsLFOpen) Then

                    GetLicenseFile = LFile1
                Else
                    GlobalInfo.WriteToLog("Error occurred in licensing module -> Unable to access file at " & Now)

                    GetLicenseFile = Nothing

                End If
            End Function


            ''' <summary>
            ''' Returns False only for a full (non-demo) license with an empty registered user. A
            ''' demo always counts as registered.
            ''' </summary>
            Public Shared Function CheckForLicenseRegistration() As Boolean
                If (Not LFile1.IsDemo) AndAlso (LFile1.RegUser = String.Empty) Then
                    Return False
                Else
                    Return True
                End If
            End Function
            ''' <summary>
            ''' Reads the numeric code slot and returns it as text; callers such as
            ''' UpdateLicenseRegistrationInfo convert it back with CInt.
            ''' </summary>
            Public Shared Function GetLicenseCode() As String
                Return (LFile1.GetVarNum(LICENSE_CODE).ToString())
            End Function
            Public Shared Function GetLicensePassword() As String
                Return (LFile1.GetVarChar(LICENSE_PASSWORD))
            End Function
            Public Shared Function IsDemo() As Boolean
                Return (LFile1.IsDemo)
            End Function

            ''' <summary>
            ''' The trial counts as expired when the file reports expiry, or when the clock was
            ''' turned back while ExpireMode is not "N". For example, a clock turned back with
            ''' ExpireMode "N" and no expiry still returns False.
            ''' </summary>
            Public Shared Function IsDemoExpired() As Boolean
                If Not LFile1.IsExpired AndAlso Not (LFile1.IsClockTurnedBack And (LFile1.ExpireMode <> "N")) Then
                    Return False
                Else
                    Return True
                End If
            End Function
            ''' <summary>
            ''' An expired trial reports 0 rather than whatever DaysLeft holds.
            ''' </summary>
            Public Shared Function DemoDaysLeft() As Integer
                If IsDemoExpired() Then
                    Return 0
                Else
                    Return LFile1.DaysLeft
                End If
            End Function
            ''' <summary>
            ''' Builds the date from the three parts stored in the activation slot. If they do not
            ''' form a valid date (for example all zero), the DateTime constructor throws and
            ''' DateTime.MinValue is returned after logging.
            ''' </summary>
            Public Shared Function GetActivationDate() As DateTime
                Dim day As Integer
                Dim month As Integer
                Dim year As Integer
                Try
                    ' Fills the three locals by reference, in month, day, year order.
                    LFile1.GetVarDate(ACTIVATION_DATE, month, day, year)
                    Dim ActDate As New DateTime(year, month, day)
                    Return ActDate
                Catch ex As Exception
                    GlobalInfo.WriteToLog("Error getting activation date: " & ex.ToString)
                    Return DateTime.MinValue
                End Try
            End Function
            ''' <summary>
            ''' Stores today's local date in the activation slot.
            ''' </summary>
            Public Shared Sub SaveActivationDate()
                LFile1.SetVarDate(ACTIVATION_DATE, Today.Month, Today.Day, Today.Year)
            End Sub

            ''' <summary>
            ''' Type must be "Soft" or "Hard"; any other value leaves the parts at 0, which makes
            ''' the constructor throw, so DateTime.MinValue comes back.
            ''' </summary>
            Public Shared Function GetExperationDate(ByVal Type As String) As DateTime
                Dim day As Integer
                Dim month As Integer
                Dim year As Integer
                Try
                    Select Case Type
                        Case "Soft"
                            LFile1.GetVarDate(SoftExperation_DATE, month, day, year)
                        Case "Hard"
                            LFile1.GetVarDate(HardExperation_DATE, month, day, year)
                    End Select

                    Dim ExpDate As New DateTime(year, month, day)
                    Return ExpDate
                Catch ex As Exception
                    GlobalInfo.WriteToLog("Error getting activation date: " & ex.ToString)
                    Return DateTime.MinValue
                End Try
            End Function

            ''' <summary>
            ''' Returns 0 only when the registration dialog closes with OK. It returns 1 without
            ''' showing anything when there is no internet connection, and 1 after logging and a
            ''' message box when building or showing the dialog throws.
            ''' </summary>
            Public Shared Function UpdateLicenseRegistrationInfo(Optional ByVal parent As IWin32Window = Nothing) As Integer

                If Not GlobalInfo.IsInternetConnectionAvailable() Then
                    Return (1)
                End If

                Dim result As DialogResult
                Try

                    ' The code comes back as text and is converted here; a non-numeric value
                    ' throws and is handled by the Catch below.
                    Dim licenseCode As Integer = CInt(GetLicenseCode())
                    Dim licensePassword As String = (GetLicensePassword())
                    Dim regDialog As New frmLicenseRegistration(licenseCode, licensePassword)
                    If parent Is Nothing Then
                        result = regDialog.ShowDialog()
                    Else
                        result = regDialog.ShowDialog(parent)
                    End If
                Catch ex As Exception
                    GlobalInfo.WriteToLog("Error updating license registration information: " & ex.ToString)
                    GlobalInfo.EzbMsgBox("Error updating license registration information: " & ex.Message + "." & vbCrLf & "Please try again later or contact Technical Support" & vbCrLf & "for assistance.", MessageBoxButtons.OK, Nothing)
                    Return (1)
                End Try
                If result = DialogResult.OK Then
                    Return (0)
                Else
                    Return (1)
                End If

            End Function
            ''' <summary>
            ''' Asks the license server for the download expiry, retrying once with an upper-cased
            ''' password. An exception yields DateTime.MinValue.
            ''' </summary>
            Public Shared Function GetDownloadExpirationData() As DateTime
                Dim licinfo As MineTra.SOLOServer.Components.ClientServices.LicenseInfoCheck = Nothing
                Dim licensecode As Integer = GetLicenseCode()
                Dim licensepassword As String = (GetLicensePassword())
                Try
                    licinfo = New MineTra.SOLOServer.Components.ClientServices.LicenseInfoCheck(licensecode, licensepassword, 0)
                    If licinfo.ResultCode = SOLO_ReturnCodes.InvalidParameter Then
                        ' Password is case sensitive, so if we don't find it, try using it in upper case.  Note that SOLO will change it to upper case in the
                        ' registry automatically anyway when we register.
                        licinfo = New MineTra.SOLOServer.Components.ClientServices.LicenseInfoCheck(licensecode, licensepassword.ToUpper(), 0)
                    End If
                    If licinfo.ResultCode = SOLO_ReturnCodes.Success Then
                        Return (licinfo.DownloadExpiration)
                    End If
                Catch ex As Exception
                    Return (DateTime.MinValue)
                End Try
            End Function

            ''' <summary>
            ''' Visual Basic's &lt;&gt; treats Nothing like "", so both an empty and an unset OEM
            ''' address fall back to the default page.
            ''' </summary>
            Private Shared Function GetLicensePurchaseUrl() As String

                If LicenseSystem._LicensePurchasingUrl <> "" Then
                    Return LicenseSystem._LicensePurchasingUrl
                Else : Return PuarcheNewLicenseUrl
                End If
            End Function

            Private Shared Function GetLicenseUpgradeUrl() As String
                Return (UpgardeLicenseUrl)
            End Function
            ''' <summary>
            ''' Returns the shared discount address as is, with no fallback; the caller must have
            ''' set DiscountURL.
            ''' </summary>
            Private Shared Function GetDiscountPurchaseUrl() As String
                Dim DicountUrl As String = LicenseSystem._DiscountURL
                Return (DicountUrl)
            End Function

            ''' <summary>
            ''' The support purchase goes to the OEM maintenance purchase address held in
            ''' _MaintancePurchasingUrl.
            ''' </summary>
            Private Shared Function GetSupportPurchaseUrl() As String
                Dim DicountUrl As String = LicenseSystem._MaintancePurchasingUrl
                Return (DicountUrl)
            End Function

            Public Shared Sub GetUpgardeCode()
            End Sub

            ''' <summary>
            ''' Same rules as LicenseSystem.GetDistributorID: first trimmed line of the referral
            ''' file, or the default ID when the file is missing, blank or unreadable.
            ''' </summary>
            Private Shared Function GetDistributorID() As String
                Dim distributorId As String = String.Empty
                Try
                    If File.Exists(DISTRIBUTOR_FILE) Then
                        Dim reader As StreamReader = New StreamReader(DISTRIBUTOR_FILE)
                        distributorId = reader.ReadLine()
                        If Not (distributorId Is Nothing) Then
                            distributorId = distributorId.Trim()
                        End If
                        reader.Close()
                    End If
                    If (distributorId Is Nothing) OrElse (distributorId = String.Empty) Then
                        distributorId = DEFAULT_DISTRIBUTOR_ID
                    End If
                    Return (distributorId)
                Catch ex As Exception
                    GlobalInfo.WriteToLog("Error occurred getting license purchase URL: " & ex.ToString() & " at " & Now)
                    Return (DEFAULT_DISTRIBUTOR_ID)
                End Try
            End Function


            ''' <summary>
            ''' Creates and configures LFile1 for the given product. Products not listed leave
            ''' LFile1 untouched, so it stays Nothing on first use.
            ''' </summary>
            Public Shared Sub Initialize(ByVal Product As Enums.ProductsType)

                Select Case Product

                    Case Enums.ProductsType.EzMigrationLicense
                        GetEzMigrationLicense()

                    Case Enums.ProductsType.PartitionExpress_Pro
                        GetPartitionExpressLicense()
                    Case Enums.ProductsType.EzDuplicator_Pro
                        GetEzDuplicatorLicense()
                    Case Enums.ProductsType.Dupliskin5
                        GetDupliDisk_5License()
                    Case Enums.ProductsType.HexEditor
                        GetHexEditorLicense()
                    Case Enums.ProductsType.EzBackup_Professional
                        LFile1 = New LFile
                        LFile1.EZTrial = True
                        LFile1.LFOpenFlags = SKLFOPENFLAGS.lfOF_None
                        LFile1.LFType = SKLFTYPES.lfLFI
                        LFile1.StatusChkInterval = 0
                        LFile1.UseEZTrigger = True
                        LFile1.UseLastUsedTime = True
                        ' An OEM license takes precedence; the built-in license file is tried only
                        ' when no OEM build opened.
                        If Not AnyOemValidOemLicense(LFile1) Then
                            ' The fallback runs only if the file exists; otherwise LFile1 keeps
                            ' the settings left by the OEM scan and may not be open.
                            If File.Exists(Application.StartupPath & "\EzBackup 50.dll") Then
                                LFile1.LFPassword = "<EZBACKUP_LICENSE_FILE_PASSWORD>"
                                LFile1.LFName = Application.StartupPath & "\EzBackup 50.dll"
                                If LFile1.IsLFOpen Then
                                End If
                            End If
                        End If
                End Select


            End Sub
            ''' <summary>
            ''' Same option block as the other products, but with no OEM scan and no existence
            ''' check, so the file name is set even when the file is absent.
            ''' </summary>
            Private Shared Sub GetPartitionExpressLicense()

                LFile1 = New LFile
                LFile1.EZTrial = True
                LFile1.LFOpenFlags = SKLFOPENFLAGS.lfOF_None
                LFile1.LFType = SKLFTYPES.lfLFI
                LFile1.StatusChkInterval = 0
                LFile1.UseEZTrigger = True
                LFile1.UseLastUsedTime = True
                LFile1.LFPassword = "<IM_LICENSE_FILE_PASSWORD>"
                LFile1.LFName = Application.StartupPath & "\license_IM.dll"
            End Sub
            ''' <summary>
            ''' Like the EzBackup_Professional branch: OEM licenses first, then the product's own
            ''' license file if it exists.
            ''' </summary>
            Private Shared Sub GetEzMigrationLicense()
                LFile1 = New LFile
                LFile1.EZTrial = True
                LFile1.LFOpenFlags = SKLFOPENFLAGS.lfOF_None
                LFile1.LFType = SKLFTYPES.lfLFI
                LFile1.StatusChkInterval = 0
                LFile1.UseEZTrigger = True
                LFile1.UseLastUsedTime = True
                If Not AnyOemValidOemLicense(LFile1) Then
                    If File.Exists(Application.StartupPath & "\license_IM.dll") Then
                        LFile1.LFPassword = "<IM_LICENSE_FILE_PASSWORD>"
                        LFile1.LFName = Application.StartupPath & "\license_IM.dll"

                        If LFile1.IsLFOpen Then
                        End If
                    End If
                End If
            End Sub


            ''' <summary>
            ''' GlobalInfo.AppPath is concatenated directly, so it is expected to end with a path
            ''' separator.
            ''' </summary>
            Private Shared Sub GetDupliDisk_5License()

                LFile1 = New LFile
                LFile1.EZTrial = True
                LFile1.LFOpenFlags = SKLFOPENFLAGS.lfOF_None
                LFile1.LFType = SKLFTYPES.lfLFI
                LFile1.StatusChkInterval = 0
                LFile1.UseEZTrigger = True
                LFile1.UseLastUsedTime = True
                LFile1.LFPassword = "<DUPLIDISK_LICENSE_FILE_PASSWORD>"
                LFile1.LFName = GlobalInfo.AppPath & "DupliDisk-5.if"
            End Sub

            ''' <summary>
            ''' Direct configuration with no OEM scan, using the same AppPath-relative naming.
            ''' </summary>
            Private Shared Sub GetEzDuplicatorLicense()
                LFile1 = New LFile
                LFile1.EZTrial = True
                LFile1.LFOpenFlags = SKLFOPENFLAGS.lfOF_None
                LFile1.LFType = SKLFTYPES.lfLFI
                LFile1.StatusChkInterval = 0
                LFile1.UseEZTrigger = True
                LFile1.UseLastUsedTime = True
                LFile1.LFPassword = "<EZDUPLICATOR_LICENSE_FILE_PASSWORD>"
                LFile1.LFName = GlobalInfo.AppPath & "EzDuplicator.if"

            End Sub
            ''' <summary>
            ''' Direct configuration with no OEM scan; the license file name is built from AppPath.
            ''' </summary>
            Private Shared Sub GetHexEditorLicense()
                LFile1 = New LFile
                LFile1.EZTrial = True
                LFile1.LFOpenFlags = SKLFOPENFLAGS.lfOF_None
                LFile1.LFType = SKLFTYPES.lfLFI
                LFile1.StatusChkInterval = 0
                LFile1.UseEZTrigger = True
                LFile1.UseLastUsedTime = True
                LFile1.LFPassword = "<HEXEDITOR_LICENSE_FILE_PASSWORD>"
                LFile1.LFName = GlobalInfo.AppPath & "HexEditor.dll"
            End Sub
            ''' <summary>
            ''' Scans the serialized OEM account list for the first SoftwareKey build whose license
            ''' file exists, is not hidden and opens. That build then populates all shared OEM state
            ''' and permission sets. The parameter shadows the shared field, but Initialize passes
            ''' in the same object.
            ''' </summary>
            Private Shared Function AnyOemValidOemLicense(ByVal LFile1 As LFile) As Boolean
                Dim binaryFormatter As Runtime.Serialization.Formatters.Binary.BinaryFormatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                Dim fileStream As FileStream
                Dim OemList As New List(Of SOLROTIA.DataType.DataTypes.OemAccount)()
                ' A missing list file leaves OemList empty, so the method returns False.
                If System.IO.File.Exists(GlobalInfo.OemFileList) Then
                    ' Deserialization or file errors are swallowed; OemList then stays empty.
                    Try
                        fileStream = New FileStream(GlobalInfo.OemFileList, FileMode.Open, FileAccess.ReadWrite)
                        OemList = DirectCast(binaryFormatter.Deserialize(fileStream), List(Of SOLROTIA.DataType.DataTypes.OemAccount))
                        fileStream.Close()
                    Catch ex1 As Exception
                    End Try
                End If

                ' The loops count from 1 and index with i - 1 and j - 1, so the stored indexes are
                ' zero-based.
                For Each s As OemAccount In OemList
                    For i As Integer = 1 To s.License_Type.Count
                        ' Scheme 0 marks license types meant for this back end; SoftwarePassport's
                        ' scan looks for 1.
                        If s.License_Type.Item(i - 1).LicenseSchem = 0 Then
                            For j As Integer = 1 To s.License_Type(i - 1).BuildType.Count
                                Dim ezbLicense As String = GlobalInfo.AppPath + s.License_Type.Item(i - 1).BuildType.Item(j - 1).LicenseFile
                                If System.IO.File.Exists(ezbLicense) Then
                                    ' Compares the whole attribute value, so only a file whose
                                    ' attributes are exactly Hidden is skipped.
                                    If File.GetAttributes(ezbLicense) <> FileAttributes.Hidden Then
                                        LFile1.LFPassword = s.License_Type.Item(i - 1).BuildType.Item(j - 1).Password
                                        LFile1.LFName = ezbLicense
                                        ' Password and name are assigned before this check, so a
                                        ' build that fails to open leaves them on LFile1 until the
                                        ' next candidate or the fallback overwrites them.
                                        If LFile1.IsLFOpen Then
                                            _StatisticFile = ""
                                            _Survey = False
                                            _SurveyInfo = ""
                                            _Oem = True
                                            _OemName = s.Name
                                            _HelpFile = s.HelpFile
                                            _HelpTopics = s.HelpTopics
                                            ' Records the license-type index i - 1 and the build
                                            ' index j - 1 of the match.
                                            _OemIndex = i - 1
                                            _BuildIndex = j - 1
                                            _OemPassword = s.License_Type.Item(i - 1).BuildType.Item(j - 1).Password
                                            _EzBackupBuild = s.License_Type.Item(i - 1).BuildType.Item(j - 1).BuildDescription
                                            _Build = (s.License_Type.Item(i - 1).BuildType.Item(j - 1).Build)
                                            _LicensePurchasingUrl = s.License_Type.Item(i - 1).BuildType.Item(j - 1).LicensePurchaeUrl
                                            _MaintancePurchasingUrl = s.License_Type.Item(i - 1).BuildType.Item(j - 1).MaintanecePurchaeUrl

                                            ' The registration bypass is evaluated only when a
                                            ' SoftwareKey OEM build matches.
                                            LicenseSystem._BypassRegistration = ShouldWeByPassRegistration()

                                            ' Permission sets are filled from the matched build,
                                            ' after all the scalar OEM fields have been set.
                                            FillAllowedFeatures(s.License_Type.Item(i - 1).BuildType.Item(j - 1).Features)
                                            FillAllowedMenus(s.License_Type.Item(i - 1).BuildType.Item(j - 1).Menus)
                                            FillAllowedPopups(s.License_Type.Item(i - 1).BuildType.Item(j - 1).Popups)
                                            Return True
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next
                Next
            End Function

            ''' <summary>
            ''' Returns True when any removable drive other than A: or B: has the marker file at its
            ''' root.
            ''' </summary>
            Private Shared Function ShouldWeByPassRegistration()
                For Each Drv As IO.DriveInfo In IO.DriveInfo.GetDrives()
                    ' A drive that throws, for example one that is not ready, is skipped and the
                    ' scan continues.
                    Try
                        If Drv.DriveType = IO.DriveType.Removable Then
                            ' Floppy drive letters are skipped before touching the file system.
                            If Drv.Name = "A:\" OrElse Drv.Name = "B:\" Then Continue For
                            If IO.File.Exists(Drv.Name + "Practical_ByPassRegistration.txt") Then Return True
                        End If
                    Catch ex As Exception

                    End Try
                Next
                Return False
            End Function


            ''' <summary>
            ''' Runs the native trigger-code processing on the open license file and turns its
            ''' return code into an ActivationStatus. Each outcome shows a message to the user;
            ''' success also saves the date, registers and notifies.
            ''' </summary>
            Public Shared Function ShowActivationDialog(ByVal parentWnd As IWin32Window) As ActivationStatus
                Dim Licensing As New LogsWizard.WebServices.EzBackupUsers.EzBackupUsers
                Dim SoftwareKeySpecific As Integer = Nothing
                Dim WebSupportNotification As New LogsWizard.WebSupport
                Dim licinfo As MineTra.SOLOServer.Components.ClientServices.LicenseInfoCheck = Nothing
                Dim msg As String
                Dim schsc1 As Integer
                Dim ErrBuffer As StringBuilder
                Dim resultCode As Integer = 0
                ' Default result, kept when the native call returns 0 or throws.
                ShowActivationDialog = ActivationStatus.NotActivated
                Try
                    ' If the call throws, schsc1 stays 0 and the method returns NotActivated after
                    ' the message box.
                    schsc1 = SKCA.SK_ProcEZTrig1(resultCode, LFile1.LFName, LFile1.LFPassword, 0, SoftwareKeySpecific)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                ' Cases are tested in order, so 0, 1 and 7 are handled before the range test. For
                ' example, 4 reports CannotReachSever, 22 falls to Case Else, and 100 reports
                ' CouldNotVerify.
                Select Case schsc1

                    Case 0 ' No Error
                    Case 1

                        ShowActivationDialog = ActivationStatus.Activated
                        ' Writes the activation date into slot 5, the same slot as
                        ' ACTIVATION_DATE.
                        SaveActivationDate()
                        '' Register Information
                        LFile1.SetVarDate(5, Today.Month, Today.Day, Today.Year)

                        Try
                            ' Registration runs after the activation is saved; its failures are
                            ' only shown, so activation still counts as successful.
                            UpdateLicenseRegistrationInfo()
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                        Try

                            ' A failed notification is logged only and does not change the result.
                            WebSupportNotification.Notificton(LogsWizard.WebServices.EzBackupUsers.NotificationType.Activation, "")
                        Catch ex As Exception
                            GlobalInfo.WriteToLog("ShowActivationDialog -> " & ex.Message)
                        End Try
                        ' Product-specific follow-up after activation; only EzBackup_Professional
                        ' has actions.
                        Select Case _ProductType
                            Case Enums.ProductsType.EzBackup_Professional
                                GlobalInfo.EzWatchSetting("Enabled")
                                GlobalInfo.EzSpySendCommand(Enums.Spy_COMMANDs.Do_IniFile_Action, " ")
                            Case Enums.ProductsType.EzMigrationLicense

                        End Select
                        msg = "The application has been successfully activated."
                        GlobalInfo.EzbMsgBox(msg, MessageBoxButtons.OK, Nothing)

                    Case 7
                        ShowActivationDialog = ActivationStatus.LicenseReachedLimit
                        msg = "The license code has reached its activation limit."
                        GlobalInfo.EzbMsgBox(msg, MessageBoxButtons.OK, Nothing)
                    ' Catches every remaining code below 19 (2–6, 8–18 and negatives), as 0, 1 and
                    ' 7 were matched above.
                    Case Is < SKCA.SWKERR_SERVER_DOWN
                        ShowActivationDialog = ActivationStatus.CannotReachSever
                        msg = "Unable to reach the server"
                        GlobalInfo.WriteToLog(msg & " at " & Now)
                        GlobalInfo.EzbMsgBox(msg + "." + vbCrLf + "Please check your internet connection and try again.", MessageBoxButtons.OK, Nothing)

                    ' 100 is the InvalidParameter value of SOLO_ReturnCodes.
                    Case CInt(SOLO_ReturnCodes.InvalidParameter)
                        ShowActivationDialog = ActivationStatus.CouldNotVerify
                        msg = "The license code could not be verified by the server"
                        GlobalInfo.WriteToLog(msg & " at " & Now)
                        GlobalInfo.EzbMsgBox(msg & "." & vbCrLf & "Please try again or contact Technical Support" & vbCrLf & "for assistance.", MessageBoxButtons.OK, Nothing)

                    Case Else

                        ' Fixed 50-character buffer; the error text is written into it by
                        ' SK_GetErrorStr.
                        ErrBuffer = New StringBuilder(50)
                        SKCA.SK_GetErrorStr(schsc1, ErrBuffer)
                        GlobalInfo.WriteToLog("Error occurred: " & ErrBuffer.ToString() & " at " & Now)

                        msg = "Error " + CStr(schsc1) + " occurred: " & ErrBuffer.ToString()
                        GlobalInfo.WriteToLog(msg & " at " & Now)
                        GlobalInfo.EzbMsgBox(msg & vbCrLf & "Please try again or contact Technical Support" & vbCrLf & "for assistance.", MessageBoxButtons.OK, Nothing)

                        ShowActivationDialog = ActivationStatus.ErrorOccurred

                End Select

            End Function
            ''' <summary>
            ''' Shows the component's manual unlock dialog. Only a return of 1 counts as activation,
            ''' which also stamps today's date and writes a log entry.
            ''' </summary>
            Public Shared Function ShowManualActivationDialog(ByVal parentWnd As IWin32Window) As ActivationStatus
                Dim schsc1 As Long
                Dim wndHandle As Integer
                ShowManualActivationDialog = ActivationStatus.NotActivated
                ' parentWnd is dereferenced without a Nothing check, so callers must pass a
                ' window.
                wndHandle = parentWnd.Handle.ToInt32()

                ' 1 is the success code of ShowEZTriggerDlg; any other value leaves the result
                ' NotActivated.
                If LFile1.ShowEZTriggerDlg(wndHandle, schsc1) = 1 Then
                    ' Success
                    ShowManualActivationDialog = ActivationStatus.Activated
                    LFile1.SetVarDate(5, Today.Month, Today.Day, Today.Year)
                    GlobalInfo.WriteToLog("Application was successfully activated by manual unlock at " & Now)
                End If
            End Function

            ''' <summary>
            ''' Opens the purchase address; a Nothing window becomes handle 0. GotoURL returning 1
            ''' means success.
            ''' </summary>
            Public Shared Function ShowPurchaseDialog(ByVal parentWnd As IWin32Window) As Boolean
                Dim wndHandle As Integer = If(parentWnd Is Nothing, 0, parentWnd.Handle.ToInt32())
                Dim resulte As Long

                resulte = LFile1.GotoURL(wndHandle, 0, GetLicensePurchaseUrl())
                If resulte = 1L Then
                    Return True
                Else

                    Return False
                End If
            End Function
            ''' <summary>
            ''' Same pattern as ShowPurchaseDialog, opening the upgrade address.
            ''' </summary>
            Public Shared Function ShowUpgradeDialog(ByVal parentWnd As IWin32Window) As Boolean
                Dim wndHandle As Integer = If(parentWnd Is Nothing, 0, parentWnd.Handle.ToInt32())
                Dim resulte As Long
                resulte = LFile1.GotoURL(wndHandle, 0, GetLicenseUpgradeUrl())
                If resulte = 1L Then
                    Return True
                Else

                    Return False
                End If

            End Function
            ''' <summary>
            ''' Always passes handle 0, so the parent window argument is not used.
            ''' </summary>
            Public Shared Function ShowDiscountPurchaseDialog(ByVal parentWnd As IWin32Window) As Boolean
                Dim wndHandle As Integer = 0
                Dim resulte As Long
                resulte = LFile1.GotoURL(wndHandle, 0, GetDiscountPurchaseUrl())
                If resulte = 1L Then
                    Return True
                Else

                    Return False
                End If
            End Function
            ''' <summary>
            ''' Same as the discount helper, opening the maintenance purchase address with handle 0.
            ''' </summary>
            Public Shared Function ShowSupportPurchaseDialog(ByVal parentWnd As IWin32Window) As Boolean
                Dim wndHandle As Integer = 0
                Dim resulte As Long
                resulte = LFile1.GotoURL(wndHandle, 0, GetSupportPurchaseUrl())
                If resulte = 1L Then
                    Return True
                Else

                    Return False
                End If
            End Function

            ''' <summary>
            ''' ExpireMode "N" or "P" marks the license as activated; any other mode clears the
            ''' flag.
            ''' </summary>
            Private Shared Sub LFile1_StatusChanged(ByVal startup As Boolean) Handles LFile1.StatusChanged
                ' License status has changed. Save it for later use.
                If LFile1.ExpireMode = "N" OrElse LFile1.ExpireMode = "P" Then
                    LicenseSystem._IsActivated = True
                Else
                    LicenseSystem._IsActivated = False
                End If
                LicenseSystem._Prefix = "Solo"
            End Sub

            ''' <summary>
            ''' Any component error is logged and shown, then Application.Exit ends the program.
            ''' </summary>
            Private Shared Sub LFile1_Error() Handles LFile1.Error
                Dim errStr As String

                errStr = "Error occurred in licensing module -> #" & CStr(LFile1.LastErrorNumber) & " (" & LFile1.LastErrorString & ")"
                GlobalInfo.WriteToLog(errStr & " at " & Now)
                MsgBox(errStr)
                Application.Exit()
            End Sub

        End Class

#End Region
#Region "SoftwarePassport  implementation"

        ''' <summary>
        ''' Back end built on native functions of its own DLL. Initialize scans OEM data and sets
        ''' the activation flag; the other members read license values through a byte-buffer call or
        ''' open the DLL's dialogs.
        ''' </summary>
        Private Class SoftwarePassport

            ''' <summary>
            ''' Layout of the activation date string returned by the DLL: four-digit year, two-digit
            ''' month and two-digit day, separated by dots.
            ''' </summary>
            Private Const ARMA_DATE_FORMAT As String = "yyyy.MM.dd"
            Private Const ARMA_DATE_String_FORMAT As String = "MM.dd.yyyy"

            ''' <summary>
            ''' none is 0 and MaintenenceDate_Key is 1; the value is passed as the Which byte of
            ''' SetUserDefinedData_Arma.
            ''' </summary>
            Public Enum SoftwarePassport_User_Keys

                none

                MaintenenceDate_Key
            End Enum


            ''' <summary>
            ''' Item numbers passed to GetStringValue_Arma to choose which string the DLL returns.
            ''' </summary>
            Public Enum ArmaValueType
                Activation_Date = 0
                License_Code = 1
                User_Name = 2
                HardWare_Signature = 3
                ALT_User_Name = 4
            End Enum

            ''' <summary>
            ''' Native entry points. The ByRef Byte parameters receive the first element of a byte
            ''' array, which the DLL fills with a zero-terminated string.
            ''' </summary>
            Private Declare Function InitializeLicensing_Arma Lib "SolrotiaSrArma.dll" () As Integer

            Private Declare Function IsUsingDrn Lib "SolrotiaSrArma.dll" () As Boolean

            Public ReadOnly Property UsesDRN() As Boolean
                Get
                    Return IsUsingDrn()
                End Get
            End Property

            Private Declare Function ShowPurchaseLicenseDlg_Arma Lib "SolrotiaSrArma.dll" (ByVal hWnd As IntPtr) As Integer
            Private Declare Function ShowEnterLicenseDlg_Arma Lib "SolrotiaSrArma.dll" (ByVal hWnd As IntPtr) As Integer
            Private Declare Function ShowManualActivationDlg_Arma Lib "SolrotiaSrArma.dll" (ByVal hWnd As IntPtr) As Integer
            Private Declare Function GetActivationDate_Arma Lib "SolrotiaSrArma.dll" (ByRef buffer As Byte) As String
            Private Declare Function GetLicensedUserName Lib "SolrotiaSrArma.dll" Alias "GetLicensedUserName_Arma" (ByRef UserName As System.Text.StringBuilder) As Integer
            Private Declare Function IsInTrialMode_Arma Lib "SolrotiaSrArma.dll" () As Boolean
            Private Declare Function IsTrialPeriodExpired_Arma Lib "SolrotiaSrArma.dll" () As Boolean
            Private Declare Function TrialPeriodDaysLeft_Arma Lib "SolrotiaSrArma.dll" () As Integer
            Private Declare Function GetLicenseCode_Arma Lib "SolrotiaSrArma.dll" () As String
            Private Declare Function SetUserDefinedData_Arma Lib "SolrotiaSrArma.dll" (ByVal Which As Byte, ByVal Value As String) As Integer
            Private Declare Function GetUserDefinedData_Arma Lib "SolrotiaSrArma.dll" (ByVal Which As Byte, ByRef buffer As Byte) As Integer
            ''' <summary>
            ''' Used by GetArmaStringData_String; its return value is ignored there.
            ''' </summary>
            Private Declare Function GetStringValue_Arma Lib "SolrotiaSrArma.dll" (ByVal Item As ArmaValueType, ByRef buffer As Byte) As Integer

            ''' <summary>
            ''' Starts as not activated with the "RegNow" prefix, applies any OEM build, and marks
            ''' the license as activated only when the DLL reports that it is not in trial mode.
            ''' </summary>
            Public Shared Sub Initialize()

                LicenseSystem._IsActivated = False
                LicenseSystem._Prefix = "RegNow"

                ' Also, check if it is an oem license.
                AnyOemValidOemLicense()

                ' In trial mode the flag stays False and no further work is done.
                If SoftwarePassport.IsDemo() Then
                    Return
                End If


                LicenseSystem._IsActivated = True
            End Sub

            ''' <summary>
            ''' Like the SoftwareKey scan but for license types with scheme 1. The first build whose
            ''' file exists and is not hidden wins; no file is opened, and the index, help-topic and
            ''' bypass fields are not set.
            ''' </summary>
            Private Shared Function AnyOemValidOemLicense() As Boolean
                Dim binaryFormatter As Runtime.Serialization.Formatters.Binary.BinaryFormatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                Dim fileStream As FileStream
                Dim OemList As New List(Of SOLROTIA.DataType.DataTypes.OemAccount)()
                If System.IO.File.Exists(GlobalInfo.OemFileList) Then
                    Try
                        fileStream = New FileStream(GlobalInfo.OemFileList, FileMode.Open, FileAccess.ReadWrite)
                        OemList = DirectCast(binaryFormatter.Deserialize(fileStream), List(Of SOLROTIA.DataType.DataTypes.OemAccount))
                        fileStream.Close()
                    Catch ex1 As Exception
                    End Try
                End If

                For Each s As OemAccount In OemList
                    For i As Integer = 1 To s.License_Type.Count
                        ' Scheme 1 marks license types for this back end.
                        If s.License_Type.Item(i - 1).LicenseSchem = 1 Then
                            For j As Integer = 1 To s.License_Type(i - 1).BuildType.Count

                                Dim ezbLicense As String = GlobalInfo.AppPath + s.License_Type.Item(i - 1).BuildType.Item(j - 1).LicenseFile
                                If System.IO.File.Exists(ezbLicense) Then
                                    If File.GetAttributes(ezbLicense) <> FileAttributes.Hidden Then
                                        ' Shared OEM state is populated as soon as a matching file
                                        ' is found.
                                        _StatisticFile = ""
                                        _Survey = False
                                        _SurveyInfo = ""
                                        _Oem = True
                                        _OemName = s.Name
                                        _HelpFile = s.HelpFile

                                        _OemPassword = s.License_Type.Item(i - 1).BuildType.Item(j - 1).Password
                                        _EzBackupBuild = s.License_Type.Item(i - 1).BuildType.Item(j - 1).BuildDescription
                                        _Build = (s.License_Type.Item(i - 1).BuildType.Item(j - 1).Build)
                                        _LicensePurchasingUrl = s.License_Type.Item(i - 1).BuildType.Item(j - 1).LicensePurchaeUrl
                                        _MaintancePurchasingUrl = s.License_Type.Item(i - 1).BuildType.Item(j - 1).MaintanecePurchaeUrl
                                        FillAllowedFeatures(s.License_Type.Item(i - 1).BuildType.Item(j - 1).Features)
                                        FillAllowedMenus(s.License_Type.Item(i - 1).BuildType.Item(j - 1).Menus)
                                        FillAllowedPopups(s.License_Type.Item(i - 1).BuildType.Item(j - 1).Popups)

                                        Return True
                                    End If
                                End If

                            Next
                        End If
                    Next
                Next
            End Function
            ''' <summary>
            ''' On the first run after a user ID exists (no "Setup Time" stored yet), records setup
            ''' time, activation date, license code, user name and a default maintenance expiry,
            ''' then sends an activation notification. Later calls find "Setup Time" set and do
            ''' nothing; exceptions are logged.
            ''' </summary>
            Public Shared Function IsthatTheFirstTime() As Boolean

                Dim ProductsType As SOLROTIA.DataType.Enums.ProductsType = Enums.ProductsType.EzBackup_Professional
                Dim licenseType As Integer
                Try
                    ' Both conditions are needed: the record is written once, and only after
                    ' registration has produced a user ID.
                    If GlobalInfo.GetLicenseInfo(ProductsType, "Setup Time") = "" AndAlso GlobalInfo.GetRegistrationUserID() <> "" Then
                        GlobalInfo.SetLicenseInfo(ProductsType, "Setup Time", Now.ToString())
                        GlobalInfo.SetLicenseInfo(ProductsType, "License System", "SoftwarePassword")
                        ' GetActivationDate yields DateTime.MinValue on a parse failure, and that
                        ' value is then stored as text.
                        GlobalInfo.SetLicenseInfo(ProductsType, "Activation Date", GetActivationDate.ToLongDateString)

                        ' Despite the variable name, this holds the license code item.
                        Dim LicesensePassword As String = GetArmaStringData_String(ArmaValueType.License_Code)

                        GlobalInfo.SetLicenseInfo(ProductsType, "License Code", LicesensePassword)

                        Dim User_Name As String = GetArmaStringData_String(ArmaValueType.User_Name)
                        GlobalInfo.SetLicenseInfo(ProductsType, "User Name", User_Name)
                        'Here we need to set always default maintance expriation which is 90 days from seteup date

                        Dim MaintanceExperartionDate As DateTime = ActivationDate.AddDays(90)
                        ' Expiry is stored as a long date string in the current culture, so
                        ' reading it back depends on the same culture.
                        GlobalInfo.SetLicenseInfo(ProductsType, "Maintenance Experation Date", (MaintanceExperartionDate.ToLongDateString))


                        Dim TimeRemainingValue As TimeSpan = MaintanceExperartionDate.Subtract(Today.AddMonths(1))
                        ' Stores the same expiry in the DLL under key 1, with the date converted
                        ' to text.
                        licenseType = SetUserDefinedData_Arma(SoftwarePassport_User_Keys.MaintenenceDate_Key, MaintanceExperartionDate)
                        Dim headerLogRequest As New LogsWizard.WebSupport

                        ' Notification goes out after all local records are written.
                        headerLogRequest.Notificton(LogsWizard.WebServices.EzBackupUsers.NotificationType.Activation, "")

                    End If
                Catch ex As Exception
                    GlobalInfo.Logexeption(ex)
                End Try
            End Function


            ''' <summary>
            ''' Sends registration ID, license code, Windows user, machine name and maintenance data
            ''' to the web service; exceptions are only logged.
            ''' </summary>
            Public Shared Sub SetActivationInformation(ByVal MaintenanceDate As DateTime)

                Dim Regnumber As String = GlobalInfo.GetRegistrationUserID()
                Dim AlternativeUsername As String = Environment.UserName
                Dim User_Machine As String = Environment.MachineName
                Dim EzbackupUsers As New LogsWizard.WebServices.EzBackupUsers.EzBackupUsers


                Try

                    EzbackupUsers.SetActivation(Regnumber, GetLicenseCode(), "", LogsWizard.WebServices.EzBackupUsers.LicenseType.SofftwarePassword, AlternativeUsername, User_Machine, MaintenanceDate, GetMaintanceStatus)
                Catch ex As Exception
                    GlobalInfo.Logexeption(ex)
                End Try
            End Sub

            ''' <summary>
            ''' CByte throws when DataType is outside 0–255, and CStr formats the date in the
            ''' current culture.
            ''' </summary>
            Public Shared Sub SetUserDefinedData(ByVal DataType As Integer, ByVal MaintenanceDate As DateTime)
                SetUserDefinedData_Arma(CByte(DataType), CStr(MaintenanceDate))
            End Sub

            Private Shared Function GetMaintanceStatus() As Boolean

            End Function
            ''' <summary>
            ''' Returns "" when the native call or the conversion throws.
            ''' </summary>
            Private Shared Function GetArmaStringData_String(ByVal RequestedData As ArmaValueType) As String
                Try


                    ' buffer(512) declares 513 zero-filled bytes, so the DLL's string must fit
                    ' within them.
                    Dim buffer(512) As Byte
                    GetStringValue_Arma(RequestedData, buffer(0))
                    Return (ConvertCharToString(buffer))
                Catch ex As Exception
                    Return ""
                End Try
            End Function
            ''' <summary>
            ''' Collects bytes up to the first zero byte, turning each byte into the char with the
            ''' same code; for example, bytes 0x41, 0x42, 0x00 give "AB".
            ''' </summary>
            Private Shared Function ConvertCharToString(ByRef buffer() As Byte)
                Dim count As Integer = 0

                Dim retval As String = ""
                ' The zero byte ends the string and is not included.
                While (buffer(count) <> 0)
                    retval += Convert.ToChar(buffer(count))
                    count += 1
                End While

                Return (retval)
            End Function

            ''' <summary>
            ''' A DLL result of 0 means activated; any other value is NotActivated. parentWnd must
            ''' not be Nothing.
            ''' </summary>
            Public Shared Function ShowActivationDialog(ByVal parentWnd As IWin32Window) As ActivationStatus

                Dim result As Integer = ShowEnterLicenseDlg_Arma(parentWnd.Handle)
                If result = 0 Then
                    Return (ActivationStatus.Activated)
                Else
                    Return ActivationStatus.NotActivated
                End If

            End Function

            ''' <summary>
            ''' Any non-zero result from the purchase dialog counts as success.
            ''' </summary>
            Public Shared Function ShowPurchaseDialog(ByVal parentWnd As IWin32Window) As Boolean
                Return ShowPurchaseLicenseDlg_Arma(parentWnd.Handle) <> 0
            End Function

            Public Shared Function GetLicenseCode() As String
                Return GetArmaStringData_String(ArmaValueType.License_Code)
            End Function

            Public Shared Function IsDemo() As Boolean
                Return IsInTrialMode_Arma()
            End Function

            Public Shared Function IsDemoExpired() As Boolean
                Return IsTrialPeriodExpired_Arma()
            End Function

            ''' <summary>
            ''' Once activated, reports 0 days instead of asking the DLL.
            ''' </summary>
            Public Shared Function DemoDaysLeft() As Integer
                If _IsActivated Then
                    Return 0
                Else
                    Return (TrialPeriodDaysLeft_Arma())
                End If
            End Function


            ''' <summary>
            ''' Parses the DLL's activation string with the exact dotted year-month-day pattern; an
            ''' empty or malformed string throws and yields DateTime.MinValue after logging.
            ''' </summary>
            Public Shared Function GetActivationDate() As DateTime
                Try
                    Dim date_str As String = GetArmaStringData_String(ArmaValueType.Activation_Date)
                    ' A Nothing provider uses the current culture, which matters only for the dot
                    ' separators in the pattern.
                    Return System.DateTime.ParseExact(date_str.ToString(), ARMA_DATE_FORMAT, Nothing)
                Catch ex As Exception
                    GlobalInfo.WriteToLog("Error getting activation date: " & ex.ToString)
                    Return DateTime.MinValue
                End Try
            End Function

            ''' <summary>
            ''' Uses the shared discount address when one is set, otherwise a fixed store address
            ''' with GlobalInfo.PrioityCode appended as the coupon.
            ''' </summary>
            Public Shared Function ShowDiscountPurchaseDialog(ByVal hparentWnd As IWin32Window) As Boolean

                Dim DiscountUrl As String = LicenseSystem._DiscountURL
                If DiscountUrl = "" Then
                    DiscountUrl = "https://www.regnow.com/softsell/nph-softsell.cgi?item=15422-9&ss_coupon=" & GlobalInfo.PrioityCode
                End If
                GlobalInfo.LaunchURL(DiscountUrl)


            End Function
            Public Shared Function ShowUpgradeDialog(ByVal parentWnd As IWin32Window) As Boolean
                MsgBox("regnow Show upgrade")
            End Function
            ''' <summary>
            ''' Opens a fixed product site in the browser, ignoring the window argument.
            ''' </summary>
            Public Shared Function ShowSupportPurchaseDialog(ByVal parentWnd As IWin32Window) As Boolean
                GlobalInfo.LaunchURL("www.product-site.example")
            End Function
            Private Shared Function GetPurchaseSupportUrl() As String
                Dim url As String

                url = "https://www.regnow.com/softsell/nph-softsell.cgi?item=15422-9"
                Return (url)

            End Function

            ''' <summary>
            ''' Same return convention as the SoftwareKey version (0 on OK, otherwise 1), but opens
            ''' the registration dialog with code 0 and an empty password and no owner window.
            ''' </summary>
            Public Shared Function UpdateLicenseRegistrationInfo() As Integer
                If Not GlobalInfo.IsInternetConnectionAvailable() Then
                    Return (1)
                End If

                Dim result As DialogResult

                Try
                    Dim regDialog As New frmLicenseRegistration(0, "")
                    result = regDialog.ShowDialog()
                Catch ex As Exception
                    GlobalInfo.WriteToLog("Error updating license registration information: " & ex.ToString)
                    GlobalInfo.EzbMsgBox("Error updating license registration information: " & ex.Message + "." & vbCrLf & "Please try again later or contact Technical Support" & vbCrLf & "for assistance.", MessageBoxButtons.OK, Nothing)

                    Return (1)
                End Try
                If result = DialogResult.OK Then
                    Return (0)
                Else
                    Return (1)
                End If

            End Function

            Public Shared Sub GetUpgardeCode()
            End Sub
        End Class
#End Region

        ''' <summary>
        ''' Result codes compared against LicenseInfoCheck.ResultCode and, through CInt, against the
        ''' activation return code.
        ''' </summary>
        Private Enum SOLO_ReturnCodes
            Success = 0
            InvalidParameter = 100
            NotRegistered = 300
            AlreadyRegistered = 300
        End Enum

    End Class
#End Region

End Namespace
