' Shows the hex editor's preferences in an editable grid. It reads each value name and value from
' the HexEditorPreference key and its Colors subkey under HKEY_LOCAL_MACHINE into UDSPrefernces
' rows, then gives some rows a numeric editor, a color picker or a drop-down list. A color change
' is held in its cell's Tag by the CellChange handler until SavePreferencesSettingToRegistry
' writes it to the Colors subkey; most other rows are written back as their displayed text. Back
' and Forward compare the grid with the registry and offer to save before closing, while Cancel
' closes without checking. A second set of helpers reads and writes values under
' GlobalModeul.ProductKey_KEY, creating its Preferences subkey when needed and seeding defaults.
Imports Microsoft.Win32
Imports SOLROTIA.DataType
Public Class Prefernces
    ''' <summary>
    ''' Shared value lists filled by ugrPrefernces_InitializeLayout. Each list is cleared before
    ''' items are added, so repeated layout events leave one copy of every item. YesNoList is the
    ''' Options column's default list, and LoadPanelPreferences attaches ErasingModes and
    ''' ErasingStyle to single rows.
    ''' </summary>
    Public ErasingModes As New Infragistics.Win.ValueList
    Public PerformaceLevels As New Infragistics.Win.ValueList
    Public FullcopySizes As New Infragistics.Win.ValueList
    Public ErasingStyle As New Infragistics.Win.ValueList
    Public YesNoList As New Infragistics.Win.ValueList
    Public DuplicationModes As New Infragistics.Win.ValueList

    ''' <summary>
    ''' Subkey paths relative to HKEY_LOCAL_MACHINE, with the Colors key beneath the preferences
    ''' key. Every value name under either key becomes one grid row whose Description is that name,
    ''' so the Case labels below must match the stored names exactly.
    ''' </summary>
    Public Const HexEditorPreference As String = "Software\SOLROTIA\HexEditor\Preferences"
    Public Const HexEditorPreferenceColors As String = "Software\SOLROTIA\HexEditor\Preferences\Colors"

    ''' <summary>
    ''' Loading leaves the grid empty when the preferences key is missing.
    ''' </summary>
    Private Sub Prefernces_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadPanelPreferences()
    End Sub

    ''' <summary>
    ''' Only the Options cell of the seven color rows reacts. Their new color name is parked in the
    ''' cell Tag, which is what the save routine writes, so a color row the user never touches keeps
    ''' a Nothing Tag and is not rewritten.
    ''' </summary>
    Private Sub ugrPrefernces_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugrPrefernces.CellChange
        Dim Row As Infragistics.Win.UltraWinGrid.UltraGridRow
        ' The column key is checked first, so edits to Description cells are ignored.
        Select Case e.Cell.Column.Key
            Case "Options"
                Row = e.Cell.Row
                Select Case Row.Cells("Description").Value
                    Case "book mark"
                        SaveNewColorName(e)
                    Case "go to offset"
                        SaveNewColorName(e)
                    Case "not equal value"
                        SaveNewColorName(e)
                    Case "not equal value backcolor"
                        SaveNewColorName(e)
                    Case "offset"
                        SaveNewColorName(e)
                    Case "search value"
                        SaveNewColorName(e)
                    Case "selected book mark"
                        SaveNewColorName(e)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Reads the color from the cell's color picker and stores its Color.Name in the cell Tag,
    ''' where SavePreferencesSettingToRegistry picks it up.
    ''' </summary>
    Private Sub SaveNewColorName(ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs)
        Dim EzColorPicker As New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Dim MyColorPicker As New Infragistics.Win.ColorPickerEditor
        Dim Editors As Object

        Editors = e.Cell.EditorComponent.GetType
        ' The assignment expects the cell's editor component to be an UltraColorPicker, which
        ' LoadPanelPreferences gives only to the color rows that CellChange routes here.
        EzColorPicker = e.Cell.EditorComponent
        ' Any failure reading the editor is swallowed and the previous Tag stays, so that color is
        ' not saved from this edit.
        Try
            MyColorPicker = EzColorPicker.Editor
            e.Cell.Tag = MyColorPicker.Color.Name
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each click on the Options cell of the search-limit row adds one to its value, so 41 becomes
    ''' 42. Convert.ToInt16 throws when the value is not numeric or lies outside the Int16 range.
    ''' Clicks on other rows or columns do nothing.
    ''' </summary>
    Private Sub ugrPrefernces_ClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles ugrPrefernces.ClickCell
        Dim Row As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim MaxValue As Integer

        Select Case e.Cell.Column.Key
            Case "Options"
                Row = e.Cell.Row
                Select Case Row.Cells("Description").Value
                    Case "Max occurances for a search request"
                        MaxValue = Convert.ToInt16(Row.Cells("Options").Value)
                        MaxValue = MaxValue + 1
                        Row.Cells("Options").Value = MaxValue

                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Locks the Options column at 100 pixels, hides sort indicators, blocks column moving,
    ''' swapping and row deletion, and makes Options a drop-down bound to YesNoList.
    ''' </summary>
    Private Sub ugrPrefernces_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrPrefernces.InitializeLayout

        e.Layout.Bands(0).Columns("Options").MaxWidth = 100
        e.Layout.Bands(0).Columns("Options").Width = 100
        e.Layout.Bands(0).Columns("Options").LockedWidth = True
        e.Layout.Bands(0).Columns("Options").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None
        e.Layout.Bands(0).Columns("Description").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None

        e.Layout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        e.Layout.Bands(0).Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        e.Layout.Bands(0).Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        e.Layout.Bands(0).Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        ' Rows that need another list or editor override this per cell in LoadPanelPreferences.
        ' Any row it leaves alone keeps the Yes/No drop-down.
        e.Layout.Bands(0).Columns("Options").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
        e.Layout.Bands(0).Columns("Options").ValueList = YesNoList
        e.Layout.Bands(0).Columns("Options").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.OnCellActivate
        ' The lists are filled after being attached. The column holds the same ValueList object,
        ' so items added here still appear in its drop-down.
        YesNoList.ValueListItems.Clear()
        YesNoList.ValueListItems.Add("Yes")
        YesNoList.ValueListItems.Add("No")

        DuplicationModes.ValueListItems.Clear()
        DuplicationModes.ValueListItems.Add("Full")
        DuplicationModes.ValueListItems.Add("Block")
        DuplicationModes.ValueListItems.Add("Percentage")

        ErasingModes.ValueListItems.Clear()
        ErasingModes.ValueListItems.Add("Full")
        ErasingModes.ValueListItems.Add("Block")
        ErasingModes.ValueListItems.Add("Percentage")

        ErasingStyle.ValueListItems.Clear()
        ErasingStyle.ValueListItems.Add("ATA")
        ErasingStyle.ValueListItems.Add("Byte by Byte")

        PerformaceLevels.ValueListItems.Clear()
        PerformaceLevels.ValueListItems.Add("Highest")
        PerformaceLevels.ValueListItems.Add("High")
        PerformaceLevels.ValueListItems.Add("Medium")
        PerformaceLevels.ValueListItems.Add("Low")
        PerformaceLevels.ValueListItems.Add("Lowest")

        FullcopySizes.ValueListItems.Clear()
        FullcopySizes.ValueListItems.Add("10%")
        FullcopySizes.ValueListItems.Add("20%")
        FullcopySizes.ValueListItems.Add("30%")
        FullcopySizes.ValueListItems.Add("40%")
        FullcopySizes.ValueListItems.Add("50%")
        FullcopySizes.ValueListItems.Add("60%")
        FullcopySizes.ValueListItems.Add("70%")
        FullcopySizes.ValueListItems.Add("80%")
        FullcopySizes.ValueListItems.Add("90%")
        FullcopySizes.ValueListItems.Add("100%")
    End Sub
    ''' <summary>
    ''' Rebuilds the grid. Both loaders refill UDSPrefernces, then each grid row is matched by its
    ''' Description to choose an editor and, for some rows, to re-read its value.
    ''' </summary>
    Private Sub LoadPanelPreferences()
        Dim DuplicatorKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim EzBackup As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim Row As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim Description As String
        Dim NumericsEditors As Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Dim ColorPicker As Infragistics.Win.UltraWinEditors.UltraColorPicker
        Dim ex As Exception
        Dim ColorEditor As Infragistics.Win.UltraWinEditors.UltraColorPicker
        Dim ColorEditor1 As Infragistics.Win.UltraWinEditors.UltraColorPicker
        Dim ColorEditor2 As Infragistics.Win.UltraWinEditors.UltraColorPicker
        Dim ColorEditor3 As Infragistics.Win.UltraWinEditors.UltraColorPicker
        Dim ColorEditor4 As Infragistics.Win.UltraWinEditors.UltraColorPicker
        Dim ColorEditor5 As Infragistics.Win.UltraWinEditors.UltraColorPicker

        Dim MaxSearchEditor As Infragistics.Win.UltraWinEditors.UltraNumericEditor
        ' Read-only open. If the preferences key is absent, the method returns before loading any
        ' rows, so color rows are not shown either, even when the Colors key exists.
        DuplicatorKey = EzBackup.OpenSubKey(HexEditorPreference, False)
        If DuplicatorKey Is Nothing Then
            Exit Sub
        End If
        ' Order matters: LoadPreferncesSetting clears UDSPrefernces before adding rows and
        ' LoadPreferncesColorSetting only appends, so swapping the calls would drop the color
        ' rows. A name present under both keys yields two rows.
        LoadPreferncesSetting()
        LoadPreferncesColorSetting()

        For Each Row In ugrPrefernces.Rows
            Description = Row.Cells("Description").Value
            Select Case Row.Cells("Description").Value
                ' These Yes/No rows have empty cases and keep the column's default YesNoList
                ' drop-down.
                Case "Start EzBackup Automatically When Windows Starts"
                Case "Enable Application Logging"
                Case "Enable EzImage Logging"
                Case "Enable Desktop Notification"
                Case "Check for updates on startup"
                ' The numeric editor bounds the percent to 0 through 100 and takes its value again
                ' from the preferences key, by the row's name.
                Case "Full Disk Copy Percent"
                    NumericsEditors = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
                    Row.Cells("Options").EditorComponent = NumericsEditors
                    NumericsEditors.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
                    NumericsEditors.MinValue = 0
                    NumericsEditors.MaxValue = 100
                    NumericsEditors.Value = GetPrfencesValue(DuplicatorKey, Row.Cells("Description").Value)

                ' Both spellings get the erasing-mode list, and the cell value is re-read from the
                ' preferences key.
                Case "Data Erasering Mode", "Data Erasing Mode"
                    Row.Cells("Options").ValueList = ErasingModes
                    Row.Cells("Options").Value = GetPrfencesValue(DuplicatorKey, Row.Cells("Description").Value)

                Case "Erasing Style"
                    Row.Cells("Options").ValueList = ErasingStyle
                    Row.Cells("Options").Value = GetPrfencesValue(DuplicatorKey, Row.Cells("Description").Value)

                ' Each color row gets a fresh UltraColorPicker as its cell editor while the cell
                ' keeps the color name loaded from the Colors key. A failure assigning the editor
                ' is shown in a message box and the loop continues.
                Case "book mark"
                    ColorPicker = New Infragistics.Win.UltraWinEditors.UltraColorPicker
                    Try
                        Row.Cells("Options").EditorComponent = ColorPicker
                    Catch ex
                        MsgBox(ex.Message)
                    End Try

                Case "offset"
                    ColorEditor = New Infragistics.Win.UltraWinEditors.UltraColorPicker
                    Try
                        Row.Cells("Options").EditorComponent = ColorEditor
                    Catch ex
                        MsgBox(ex.Message)
                    End Try

                Case "go to offset"
                    ColorEditor1 = New Infragistics.Win.UltraWinEditors.UltraColorPicker
                    Try
                        Row.Cells("Options").EditorComponent = ColorEditor1
                    Catch ex
                        MsgBox(ex.Message)
                    End Try

                Case "search value"
                    Try
                        ColorEditor2 = New Infragistics.Win.UltraWinEditors.UltraColorPicker
                        Row.Cells("Options").EditorComponent = ColorEditor2
                    Catch ex
                        MsgBox(ex.Message)
                    End Try

                Case "not equal value"
                    Try
                        ColorEditor3 = New Infragistics.Win.UltraWinEditors.UltraColorPicker
                        Row.Cells("Options").EditorComponent = ColorEditor3
                    Catch ex
                        MsgBox(ex.Message)
                    End Try

                Case "not equal value backcolor"
                    Try
                        ColorEditor4 = New Infragistics.Win.UltraWinEditors.UltraColorPicker
                        Row.Cells("Options").EditorComponent = ColorEditor4
                    Catch ex
                        MsgBox(ex.Message)
                    End Try

                Case "selected book mark"
                    Try
                        ColorEditor5 = New Infragistics.Win.UltraWinEditors.UltraColorPicker
                        Row.Cells("Options").EditorComponent = ColorEditor5
                    Catch ex
                        MsgBox(ex.Message)
                    End Try

                ' The search limit gets a numeric editor bounded 0 to 10000, valued from the
                ' preferences key by the row's name.
                Case "Max occurances for a search request"
                    MaxSearchEditor = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
                    Row.Cells("Options").EditorComponent = MaxSearchEditor
                    MaxSearchEditor.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
                    MaxSearchEditor.MinValue = 0
                    MaxSearchEditor.MaxValue = 10000
                    MaxSearchEditor.Value = GetPrfencesValue(DuplicatorKey, Row.Cells("Description").Value)

            End Select
        Next
        DuplicatorKey.Close()

    End Sub
    ''' <summary>
    ''' Clears all grid data and adds one row per value name in the preferences key, with the value
    ''' converted to text by GetPrfencesValue. A value that fails to load is skipped silently
    ''' instead of stopping the rest.
    ''' </summary>
    Private Sub LoadPreferncesSetting()
        Dim EzRegKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim EzBackup As Microsoft.Win32.RegistryKey = Registry.LocalMachine

        UDSPrefernces.Rows.Clear()
        EzRegKey = EzBackup.OpenSubKey(HexEditorPreference, False)
        If Not EzRegKey Is Nothing Then
            Dim SubKeys() As String = EzRegKey.GetValueNames()

            Dim keyname As String

            For Each keyname In EzRegKey.GetValueNames()
                Try
                    Call AddPreferncesValue(keyname, GetPrfencesValue(EzRegKey, keyname))
                Catch ex As Exception

                End Try
            Next
            EzRegKey.Close()
        End If

    End Sub
    ''' <summary>
    ''' Appends one row per value under the Colors key without clearing first, so it must run after
    ''' LoadPreferncesSetting. When the Colors key is missing, no color rows are added.
    ''' </summary>
    Private Sub LoadPreferncesColorSetting()
        Dim EzRegKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim EzBackup As Microsoft.Win32.RegistryKey = Registry.LocalMachine


        EzRegKey = EzBackup.OpenSubKey(HexEditorPreferenceColors, False)
        If Not EzRegKey Is Nothing Then
            Dim SubKeys() As String = EzRegKey.GetValueNames()

            Dim keyname As String

            For Each keyname In EzRegKey.GetValueNames()
                Try
                    Call AddPreferncesValue(keyname, GetPrfencesValue(EzRegKey, keyname))
                Catch ex As Exception

                End Try
            Next
            EzRegKey.Close()
        End If

    End Sub
    ''' <summary>
    ''' Appends a data-source row with Description set to the registry name. No check is made for an
    ''' existing row with the same name.
    ''' </summary>
    Private Sub AddPreferncesValue(ByVal PreferncesDescription As String, ByVal value As String)
        Dim Row As Infragistics.Win.UltraWinDataSource.UltraDataRow = Nothing
        Row = UDSPrefernces.Rows.Add()
        Row("Options") = value
        Row("Description") = PreferncesDescription

    End Sub

    ''' <summary>
    ''' Returns the named value as a String. For a missing name GetValue returns Nothing, which
    ''' replaces the initial empty string, so callers get Nothing instead of "" for an absent value.
    ''' GetCurrentReferenceValue relies on that difference. A DWORD of 2 comes back as "2", and only
    ''' read or conversion errors leave "".
    ''' </summary>
    Private Function GetPrfencesValue(ByVal EzKey As Microsoft.Win32.RegistryKey, ByVal Prefences As String) As String
        Dim Value As String = ""
        Try
            Value = EzKey.GetValue(Prefences)
        Catch ex As Exception

        End Try

        Return Value
    End Function
    Private Sub LoadPreferencesValues()

    End Sub
    ''' <summary>
    ''' Writes the grid back to the registry. The preferences key and the Colors key are both opened
    ''' writable; if the preferences key is missing, nothing is saved.
    ''' </summary>
    Public Sub SavePreferencesSettingToRegistry()
        Dim EzRegKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim EzBackup As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim ColorPrefernce As Microsoft.Win32.RegistryKey = Registry.LocalMachine

        EzRegKey = EzRegKey.OpenSubKey(HexEditorPreference, True)
        If Not EzRegKey Is Nothing Then
            ColorPrefernce = ColorPrefernce.OpenSubKey(HexEditorPreferenceColors, True)
            Dim Row As Infragistics.Win.UltraWinGrid.UltraGridRow
            Dim MaxSearch As Integer
            For Each Row In ugrPrefernces.Rows
                Select Case Row.Cells("Description").Value
                    ' A color row is written to the Colors key only when CellChange has stored a
                    ' color name in its Tag. Untouched colors keep their registry value.
                    Case "book mark"
                        If Not Row.Cells("Options").Tag Is Nothing Then
                            ColorPrefernce.SetValue(Row.Cells("Description").Value, Row.Cells("Options").Tag)
                        End If
                    Case "offset"
                        If Not Row.Cells("Options").Tag Is Nothing Then
                            ColorPrefernce.SetValue(Row.Cells("Description").Value, Row.Cells("Options").Tag)
                        End If
                    Case "go to offset"
                        If Not Row.Cells("Options").Tag Is Nothing Then
                            ColorPrefernce.SetValue(Row.Cells("Description").Value, Row.Cells("Options").Tag)
                        End If
                    Case "search value"
                        If Not Row.Cells("Options").Tag Is Nothing Then
                            ColorPrefernce.SetValue(Row.Cells("Description").Value, Row.Cells("Options").Tag)
                        End If
                    Case "not equal value"
                        If Not Row.Cells("Options").Tag Is Nothing Then
                            ColorPrefernce.SetValue(Row.Cells("Description").Value, Row.Cells("Options").Tag)
                        End If
                    Case "not equal value backcolor"
                        If Not Row.Cells("Options").Tag Is Nothing Then
                            ColorPrefernce.SetValue(Row.Cells("Description").Value, Row.Cells("Options").Tag)
                        End If
                    Case "selected book mark"
                        If Not Row.Cells("Options").Tag Is Nothing Then
                            ColorPrefernce.SetValue(Row.Cells("Description").Value, Row.Cells("Options").Tag)
                        End If
                    ' The search limit is parsed with Convert.ToInt16, so the text "250" is stored
                    ' as "250". It goes through SetCurrentPreferencesValues, which writes under
                    ' GlobalModeul.ProductKey_KEY & "Preferences" and not under the preferences
                    ' key the grid was read from. Non-numeric text, or text outside the Int16
                    ' range, throws.
                    Case "Max occurances for a search request"
                        MaxSearch = Convert.ToInt16(Row.Cells("Options").Text)
                        SetCurrentPreferencesValues(Row.Cells("Description").Value, MaxSearch)
                    ' These names are skipped and never written from the grid. The spelling "Data
                    ' Erasering Mode" is not in this list, so it falls to Case Else and is saved.
                    Case "Data Duplication Mode"
                    Case "Full Disk Copy Percent"
                    Case "Duplication Performance Level"
                    Case "Data Erasing Mode"
                    Case "Full Disk Erase Percent"
                    ' Every other row, including the Yes/No rows, is written as its displayed
                    ' text, and the value is created if it is absent.
                    Case Else
                        Call EzRegKey.SetValue(Row.Cells("Description").Value, Row.Cells("Options").Text)
                End Select
            Next
            EzRegKey.Close()
            If Not ColorPrefernce Is Nothing Then
                ColorPrefernce.Close()
            End If
        End If

        LoadPreferencesValues()
    End Sub
    ''' <summary>
    ''' Maps a duplication mode label to 0, 1 or 2, in the order the DuplicationModes list shows
    ''' them. Any other text, including empty or Nothing, maps to 0 like Full. The number is
    ''' returned boxed as Object.
    ''' </summary>
    Private Function GetDuplicationModeNumber(ByVal Mode As String) As Object
        Select Case Mode
            Case "Full"
                Return 0
            Case "Block"
                Return 1
            Case "Percentage"
                Return 2
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Removes every percent sign and parses the rest, so "30%" gives 30. Empty text throws
    ''' FormatException, and a Nothing argument throws on Replace.
    ''' </summary>
    Private Function GetDuplicationPercentNumber(ByVal value As String) As Integer
        Return Convert.ToInt16(value.Replace("%", ""))
    End Function
    ''' <summary>
    ''' Turns a Boolean into the Yes/No text used by YesNoList.
    ''' </summary>
    Private Function GetPrefernceSetting(ByVal Setting As Boolean) As String
        If Setting = False Then
            Return "No"
        Else
            Return "Yes"
        End If
    End Function

    ''' <summary>
    ''' Returns "" when the product key is absent, and otherwise reads Item from it. A missing value
    ''' comes back as Nothing instead of "", and a read error returns "".
    ''' </summary>
    Public Function GetEzDuplicatorRegistryValue(ByVal Item As String) As String
        Dim DuplicationKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim value As String = ""
        If DuplicationKey.OpenSubKey(GlobalModeul.ProductKey_KEY, False) Is Nothing Then
            Return ""
        End If
        Try
            ' The key is reopened with write access even though it is only read, so reading needs
            ' write permission on it. Without that permission the open throws and "" is returned.
            DuplicationKey = DuplicationKey.OpenSubKey(GlobalModeul.ProductKey_KEY, True)
            value = DuplicationKey.GetValue(Item)
            DuplicationKey.Close()
        Catch ex As Exception
            DuplicationKey.Close()
        End Try
        Return value
    End Function

    ''' <summary>
    ''' Reads one value from the Preferences subkey of GlobalModeul.ProductKey_KEY through
    ''' GetRegistryValue, which already maps missing keys and values to "".
    ''' </summary>
    Public Function GetCurrentPrefernceValue(ByVal Prefernce As String) As String
        Dim CurrentValue As String = ""

        Try
            CurrentValue = GetRegistryValue(GlobalModeul.ProductKey_KEY, "Preferences", Prefernce)
            Return CurrentValue

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Makes sure GlobalModeul.ProductKey_KEY has a Preferences subkey, then writes the defaults
    ''' into it.
    ''' </summary>
    Public Sub SetDefaultPreferencesValues()
        Dim DuplicationKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim PreferncesKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        ' The existence test joins the two names directly, while the creation uses Preferences as
        ' a child of ProductKey_KEY. They refer to the same key only when ProductKey_KEY ends with
        ' a backslash.
        If DuplicationKey.OpenSubKey(GlobalModeul.ProductKey_KEY & "Preferences", False) Is Nothing Then
            DuplicationKey = DuplicationKey.OpenSubKey(GlobalModeul.ProductKey_KEY, True)
            DuplicationKey.CreateSubKey("Preferences")
        End If


        PreferncesKey = PreferncesKey.OpenSubKey(GlobalModeul.ProductKey_KEY & "Preferences", True)
        ' The two logging values pass False, so they are written only when missing and a user's
        ' choice survives. Every other default passes True and is overwritten on each call.
        Call PreferncesDefaultValue(PreferncesKey, "Enable Application Logging", "Yes", False)
        Call PreferncesDefaultValue(PreferncesKey, "Enable EzImage Logging", "No", False)
        Call PreferncesDefaultValue(PreferncesKey, "Check for updates on startup", "Yes", True)
        Call PreferncesDefaultValue(PreferncesKey, "Data Duplication Mode", "Block", True)
        Call PreferncesDefaultValue(PreferncesKey, "Full Disk Copy Percent", "100%", True)
        Call PreferncesDefaultValue(PreferncesKey, "Duplication Style", "Disk  -> Disk", True)
        Call PreferncesDefaultValue(PreferncesKey, "Image Type", "VHD", True)
        Call PreferncesDefaultValue(PreferncesKey, "Duplication Performance Level", "Highest", True)
        ' Stored through the Integer overload, so the registry gets DWORD 2 and not the string
        ' "2".
        Call PreferncesDefaultIntegetValue(PreferncesKey, "Maximum Chunks", 2, True)

        DuplicationKey.Close()
        PreferncesKey.Close()

    End Sub

    ''' <summary>
    ''' Writes one value under GlobalModeul.ProductKey_KEY &amp; "Preferences", creating the subkey
    ''' first when it is missing. The same trailing-backslash rule as SetDefaultPreferencesValues
    ''' applies to the path. The String parameter turns numbers into text, so they are stored as
    ''' REG_SZ.
    ''' </summary>
    Public Sub SetCurrentPreferencesValues(ByVal Preference As String, ByVal value As String)
        Dim RegistryKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim Prefernces As Microsoft.Win32.RegistryKey = Registry.LocalMachine

        If RegistryKey.OpenSubKey(GlobalModeul.ProductKey_KEY & "Preferences", False) Is Nothing Then
            RegistryKey = RegistryKey.OpenSubKey(GlobalModeul.ProductKey_KEY, True)
            RegistryKey.CreateSubKey("Preferences")
        End If
        RegistryKey = Prefernces.OpenSubKey(GlobalModeul.ProductKey_KEY & "Preferences", True)
        RegistryKey.SetValue(Preference, value)
        RegistryKey.Close()
        Prefernces.Close()

    End Sub

    ''' <summary>
    ''' Runs only when the product key does not exist yet: it creates the key and records install
    ''' details. Now is a Date, which SetValue stores as its ToString text.
    ''' </summary>
    Private Sub SetInstallInformation()
        Dim RegistryKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        If RegistryKey.OpenSubKey(GlobalModeul.ProductKey_KEY, False) Is Nothing Then
            RegistryKey = RegistryKey.CreateSubKey(GlobalModeul.ProductKey_KEY)
            RegistryKey.SetValue("Install Time", Now)
            RegistryKey.SetValue("Check Upgrades", "Yes")
            ' For OS version 10.0 this writes " Major(10) Minor(0)", with a leading space.
            RegistryKey.SetValue("OS Version", " Major(" & Environment.OSVersion.Version.Major & ") Minor(" & Environment.OSVersion.Version.Minor & ")")
            RegistryKey.SetValue("Shared User Name", Environment.UserName)
            RegistryKey.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes Value when Name is absent or Fource is True, and leaves an existing value otherwise.
    ''' A failed write is shown in a message box. If the read itself throws, the outer handler
    ''' writes without a guard, and any error from that write reaches the caller.
    ''' </summary>
    Private Sub PreferncesDefaultValue(ByVal PreferncesKey As Microsoft.Win32.RegistryKey, ByVal Name As String, ByVal Value As String, Optional ByVal Fource As Boolean = False)
        Dim NewValue As String

        Try
            NewValue = PreferncesKey.GetValue(Name)
            ' A stored numeric value converts to text and counts as present, so only a truly
            ' missing name, or Fource, causes a write.
            If NewValue Is Nothing Or Fource Then
                Try
                    PreferncesKey.SetValue(Name, Value)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

        Catch ex As Exception
            PreferncesKey.SetValue(Name, Value)

        End Try
    End Sub

    ''' <summary>
    ''' Same rule as PreferncesDefaultValue, but writes an Integer, so the value becomes a DWORD,
    ''' and a failed inner write is ignored silently.
    ''' </summary>
    Private Sub PreferncesDefaultIntegetValue(ByVal PreferncesKey As Microsoft.Win32.RegistryKey, ByVal Name As String, ByVal Value As Integer, Optional ByVal Fource As Boolean = False)
        Dim NewValue As String

        Try
            NewValue = PreferncesKey.GetValue(Name)
            If NewValue Is Nothing Or Fource Then
                Try
                    PreferncesKey.SetValue(Name, Value)
                Catch ex As Exception


                End Try
            End If

        Catch ex As Exception
            PreferncesKey.SetValue(Name, Value)

        End Try
    End Sub

    ''' <summary>
    ''' Ensures the Preferences subkey exists, then walks the grid and stops at the first row whose
    ''' registry value differs from the cell text. A value missing from the registry reads as
    ''' Nothing, which compares equal to an empty cell.
    ''' </summary>
    Private Sub AnyPreferncesWereChange()

        Dim RegistryKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim PrefernsKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        If RegistryKey.OpenSubKey(GlobalModeul.ProductKey_KEY & "Preferences", False) Is Nothing Then
            RegistryKey = RegistryKey.OpenSubKey(GlobalModeul.ProductKey_KEY, True)
            RegistryKey.CreateSubKey("Preferences")
            RegistryKey.Close()
        End If
        PrefernsKey = PrefernsKey.OpenSubKey(GlobalModeul.ProductKey_KEY & "Preferences", False)
        Dim Row As Infragistics.Win.UltraWinGrid.UltraGridRow
        For Each Row In ugrPrefernces.Rows
            If PrefernsKey.GetValue(Row.Cells("Description").Value) <> Row.Cells("Options").Text Then
                RegistryKey.Close()
                Exit Sub
            End If
        Next
        RegistryKey.Close()

    End Sub
    ''' <summary>
    ''' Opens regkey and then SubKey beneath it, both read-only, and returns the named value as
    ''' text. A missing key, subkey or value, or any read error, yields "". This differs from
    ''' GetPrfencesValue, which passes Nothing through.
    ''' </summary>
    Public Function GetRegistryValue(ByVal regkey As String, ByVal SubKey As String, ByVal value As String) As String
        Dim RegistryKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim PrefernsKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim ShareValue As String

        RegistryKey = RegistryKey.OpenSubKey(regkey, False)
        If RegistryKey Is Nothing Then
            Return ""
        End If
        Try
            PrefernsKey = RegistryKey.OpenSubKey(SubKey)
            If PrefernsKey Is Nothing Then
                RegistryKey.Close()
                Return ""

            End If
            ShareValue = PrefernsKey.GetValue(value)
            If ShareValue Is Nothing Then
                ShareValue = ""
            End If
            PrefernsKey.Close()
            RegistryKey.Close()
            Return ShareValue
        Catch ex As Exception
            PrefernsKey.Close()
            RegistryKey.Close()
            Return ""

        End Try

    End Function
    ''' <summary>
    ''' Deletes one value from regkey &amp; SubKey. The path is joined without a separator, so the
    ''' caller supplies any backslash. A missing key returns at once, and a missing value makes
    ''' DeleteValue throw, which is caught, so both cases change nothing.
    ''' </summary>
    Public Sub DeleteRegistryValue(ByVal regkey As String, ByVal SubKey As String, ByVal value As String)
        Dim RegistryKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim PrefernsKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine

        If RegistryKey.OpenSubKey(regkey & SubKey, False) Is Nothing Then
            Exit Sub
        End If
        Try
            RegistryKey = RegistryKey.OpenSubKey(regkey & SubKey, True)

            RegistryKey.DeleteValue(value)
            RegistryKey.Close()
        Catch ex As Exception
            If Not RegistryKey Is Nothing Then RegistryKey.Close()

        End Try

    End Sub
    ''' <summary>
    ''' Enables or disables the button panel and the three navigation buttons in one call.
    ''' </summary>
    Private Sub SetButtonsSetting(ByVal Panel As Boolean, ByVal BackBtn As Boolean, ByVal CancelBtn As Boolean, ByVal ForwardBtn As Boolean)

        PanelButtons.Enabled = Panel
        btnBack.Enabled = BackBtn
        btnCancel.Enabled = CancelBtn
        btnForward.Enabled = ForwardBtn
    End Sub
    ''' <summary>
    ''' Returns "" when the preferences key itself is missing, but Nothing when the key exists and
    ''' lacks the value, because GetPrfencesValue passes Nothing through. IsAnyValueHasBeenModified
    ''' uses that Nothing to fall back to the Colors key.
    ''' </summary>
    Public Function GetCurrentReferenceValue(ByVal Reference As String) As String
        Dim DuplicatorKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim EzBackup As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim PrefernceValue As String = ""
        DuplicatorKey = EzBackup.OpenSubKey(HexEditorPreference, False)
        If DuplicatorKey Is Nothing Then
            Return PrefernceValue
        End If
        Try

            PrefernceValue = GetPrfencesValue(DuplicatorKey, Reference)
        Catch ex As Exception
            PrefernceValue = ""
        End Try
        DuplicatorKey.Close()
        Return PrefernceValue
    End Function
    ''' <summary>
    ''' Same contract as GetCurrentReferenceValue, but read from the Colors key, so color rows can
    ''' be compared there.
    ''' </summary>
    Public Function GetCurrentColorValue(ByVal Reference As String) As String
        Dim DuplicatorKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim EzBackup As Microsoft.Win32.RegistryKey = Registry.LocalMachine
        Dim PrefernceValue As String = ""
        DuplicatorKey = EzBackup.OpenSubKey(HexEditorPreferenceColors, False)
        If DuplicatorKey Is Nothing Then
            Return PrefernceValue
        End If
        Try

            PrefernceValue = GetPrfencesValue(DuplicatorKey, Reference)
        Catch ex As Exception
            PrefernceValue = ""
        End Try
        DuplicatorKey.Close()
        Return PrefernceValue
    End Function


    ''' <summary>
    ''' Forward runs the unsaved-change check, which already closes the form, and then closes.
    ''' </summary>
    Private Sub btnForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForward.Click

        IsAnyValueHasBeenModified()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Compares each row's displayed text with the value under HexEditorPreference, or under
    ''' HexEditorPreferenceColors when it is absent there, and stops at the
    ''' first difference, so the user is asked at most once. Yes saves every row, not only the
    ''' changed one. The form closes whatever the answer. A missing registry value reads as Nothing,
    ''' which the VB string &lt;&gt; treats as equal to an empty cell.
    ''' </summary>
    Private Sub IsAnyValueHasBeenModified()
        Dim CurrentValue As String
        Dim CurrentRegistryValue As String
        Dim result As System.Windows.Forms.DialogResult
        Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow
        For Each row In ugrPrefernces.Rows
            CurrentValue = row.Cells("Options").Text
            CurrentRegistryValue = GetCurrentReferenceValue(row.Cells("Description").Value)
            ' The Colors fallback happens only for Nothing. When the preferences key is missing,
            ' GetCurrentReferenceValue returns "", so color rows are compared with an empty
            ' string.
            If CurrentRegistryValue Is Nothing Then
                CurrentRegistryValue = GetCurrentColorValue(row.Cells("Description").Value)
            End If
            If CurrentRegistryValue <> CurrentValue Then
                result = EzMsgBox.frmEzbMsgBox.ShowEzbMsgBox("Would you like to save changes?", EzMsgBox.frmEzbMsgBox.EzbMsgBoxButtons.YesNoCancel, "Prefernces", Nothing)

                Select Case result
                    Case System.Windows.Forms.DialogResult.Yes
                        ' Saving rewrites from the grid as SavePreferencesSettingToRegistry
                        ' decides, so skipped rows and untouched colors keep their registry
                        ' values.
                        SavePreferencesSettingToRegistry()
                        Exit For
                    Case System.Windows.Forms.DialogResult.No
                        Exit For
                End Select
                ' Cancel lands here, with nothing saved.
                Exit For
            End If

        Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without comparing or saving, so grid edits are not written to the registry.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Back behaves like Forward: it checks for changes, then closes.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        IsAnyValueHasBeenModified()
        Me.Close()
    End Sub
End Class
