' Drives a modal dialog with two modes: jumping to a disk byte offset or 512-byte block, and
' building a value or string search. Each public entry point brings its own panel to the front,
' sets the shared button's caption, and calls ShowDialog; only an OK result copies the control
' values into the caller's request. While the dialog is open, value-changed handlers keep linked
' inputs in step, such as the ASCII character and its numeric value, and switch which input panels
' are visible. In sequence mode, each Next click clones the first sequence group box's controls
' into a new numbered group placed below it. Each clone's Tag points at its own container panel,
' so one set of shared handlers serves every group.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms
Imports SOLROTIA.DataType.DataTypes
Imports SOLROTIA.DataType.Enums
Imports SOLROTIA.DataType.General
Imports SOLROTIA.DataType.Lists
Imports SOLROTIA.Win32
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.Misc

Partial Public Class HexEditor_Functions
    Implements ICloneable

    Structure SequenceGroupBox
        Public GroupBox As UltraExpandableGroupBox
        Public Container As UltraExpandableGroupBoxPanel
        Public SequenceValue As Panel
        Public OriginalLocation As Point
    End Structure

    ''' <summary>
    ''' Holds every group created by GenerateSequenceGroupBox, in creation order; AddSequence relies
    ''' on this order, because the group with Index N must sit at list position N.
    ''' </summary>
    Dim SequenceBoxArray As New ArrayList
    ''' <summary>
    ''' A typed copy of SequenceBoxArray that AddSequence rebuilds on each addition, so indexing by
    ''' Index - 1 reaches the previous generated group.
    ''' </summary>
    Private SequenceGroupBoxes() As DiskGroupBox
    Private _DiskGroupBoxes() As DiskGroupBox
    Private Const Sequence_GROUPBOX_SPACING As Integer = 20
    Private Const Sequence_GROUPBOX_X As Integer = 43

    Public Sub GoToAddress(ByRef ViewInfo As VolumeInformation, _
                         ByRef GoTorequest As GoTorequest, _
                         ByVal ugrHexEditor As UltraGrid)

        ' The drive's Capacity is a byte count, and it sets the spinner limits both before and
        ' after the dialog.
        Dim PhysicalDrive As SOLROTIA.DataType.DiskDrive = ViewInfo.drive
        GBGoToOffset.BringToFront()
        ' GBGoToOffset.Tag must be set before CheckedIndex changes, because
        ' UosBlockVsOffset_ValueChanged exits early while this Tag is Nothing.
        GBGoToOffset.Tag = ViewInfo
        Me.UosBlockVsOffset.CheckedIndex = GoTorequest.BlockvsOffset

        UosBlockVsOffset.Tag = GoTorequest

        ' Index 0 is "Offset" and 1 is "Block", following the designer item order. Capacity is
        ' counted in bytes, so it is the byte limit and Capacity \ 512 the block limit: 512000 bytes
        ' allow blocks up to 1000.
        Select Case UosBlockVsOffset.CheckedIndex
            Case 0
                Me.NudStartOffset.Maximum = PhysicalDrive.Capacity
            Case 1
                Me.NudStartOffset.Maximum = PhysicalDrive.Capacity \ 512
        End Select

        Me.UBGoToAdrress.Text = "Go Now"

        ' On any result other than OK, GoTorequest and ViewInfo are left untouched; FormClosed
        ' turns every non-OK close into Cancel.
        If Me.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        ' The spinner value goes into both Block and Offset; the checked index saved alongside
        ' them decides which one is read below and on later calls.
        GoTorequest.BlockvsOffset = UosBlockVsOffset.CheckedIndex
        GoTorequest.Block = NudStartOffset.Value
        GoTorequest.Offset = NudStartOffset.Value


        ' SelectedOffset is always a byte position; in Block mode the spinner value is scaled, so
        ' block 3 becomes byte 1536.
        Dim SelectedOffset As ULong
        Select Case UosBlockVsOffset.CheckedIndex
            Case 0
                SelectedOffset = GoTorequest.Offset
                Me.NudStartOffset.Maximum = PhysicalDrive.Capacity
            Case 1
                SelectedOffset = GoTorequest.Block * 512
        End Select

        'if the offset that was requested to go to is not in the current 
        'displyed section of the drive then 
        If SelectedOffset < ViewInfo.Offset OrElse _
        SelectedOffset >= ViewInfo.Offset + ViewInfo.DataSizeToView Then
            ' The "\" is integer division, so an offset inside a block names that block.
            ' 1000 gives block 1, 768 gives 1, and 1280 gives 2.
            ViewInfo.Block = CULng(SelectedOffset \ 512)
            ViewInfo.Offset = SelectedOffset
            ' Offset holds the exact target byte, while Block holds the truncated block number.
            ViewDeviceData(ViewInfo, PhysicalDrive)
        End If

        Dim Offset As String = ""

        ' These strings must match the first-column text of the grid exactly. In decimal mode 4096
        ' becomes "0000004096", and in hexadecimal mode it becomes "0x0000001000". A format that
        ' differs means no row is found and nothing gets highlighted.
        Select Case ViewInfo.OffsetDisplayMode
            Case DisplayType.Decimal
                Offset = Format(SelectedOffset, "000000000#")
            Case DisplayType.Hexadecimal
                Offset = String.Format("0x{0}", Format(SelectedOffset, "X10"))
        End Select

        HighLightSelectedOffset(Offset, ugrHexEditor)

    End Sub
    ''' <summary>
    ''' Runs two passes over the grid rows. The first resets the offset cell of every row to the
    ''' default colour and normal weight, so an earlier highlight does not linger. The second marks
    ''' only the first row whose offset text matches and makes that row active. If no row matches,
    ''' every row ends up unhighlighted and the active row does not change.
    ''' </summary>
    Public Sub HighLightSelectedOffset(ByVal offset As String, ByVal ugrHexEditor As UltraGrid)
        Dim Row As UltraGridRow
        Dim FoundRow As UltraGridRow
        Dim RowEnumurator As RowEnumerator = ugrHexEditor.Rows.GetEnumerator

        While RowEnumurator.MoveNext
            Row = RowEnumurator.Current
            Row.Cells(0).Appearance.ForeColor = ugrDefualtColor
            Row.Cells(0).Appearance.FontData.Bold = DefaultableBoolean.False
        End While

        Dim SecondRowEnumurator As RowEnumerator = ugrHexEditor.Rows.GetEnumerator

        While SecondRowEnumurator.MoveNext
            FoundRow = SecondRowEnumurator.Current
            If FoundRow.Cells(0).Text = offset Then
                FoundRow.Cells(0).Appearance.ForeColor = Color.Red
                FoundRow.Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                ugrHexEditor.ActiveRow = FoundRow
                Exit While
            End If
        End While
    End Sub


    Private Sub UBGoToAdrress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBGoToAdrress.Click
        ' Setting DialogResult on a modal form closes it, so ShowDialog returns OK. The same
        ' button serves the go-to and search modes, and each entry point sets its caption.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Returns the dialog result boxed as Object. The request is filled only on OK, so on cancel
    ''' the caller's SearchRequest keeps its old contents.
    ''' </summary>
    Public Function SerachValue(ByRef SearchRequest As SOLROTIA.DataType.DataTypes.SearchRequest) As Object
        ' These defaults are set on every call, so the sign choice, occurrence mode, report field
        ' and highlight colour do not carry over from the previous search.
        Me.UsoSigned.Value = "UnSinged"
        CBSearchReportName.Enabled = False
        Me.NudNumberOfOccurances.Enabled = False
        Me.UosOccurances.Value = "All Occurances"
        UltraColorPicker.Color = Color.SkyBlue

        Me.UBGoToAdrress.Text = "Find Now"

        Me.GBSerachValue.BringToFront()
        Dim DialogResult As DialogResult = Me.ShowDialog

        If DialogResult <> System.Windows.Forms.DialogResult.OK Then
            Return DialogResult
        End If

        ' Both casts take the position of the checked item as the enum value, so the item order in
        ' the option sets must match the order of the SerachValues and DataValues members.
        SearchRequest.SerachType = CType(Me.UoValueTypes.CheckedIndex, SerachValues)
        SearchRequest.DataType = CType(Me.UosHexVsDecimal.CheckedIndex, DataValues)
        SearchRequest.stringvalue = Me.TBStringValue.Text
        ' The single-character value comes from NudHexValue, which the ASCII text box handler
        ' keeps in step with the typed character.
        SearchRequest.asciivalue = CUInt(Me.NudHexValue.Value)
        SearchRequest.sequense = Me.TBSequenceValue.Text
        SearchRequest.ValueToFind = CULng(Me.NudValueToFind.Value)
        ' The size is read from whichever type selector UsoSigned_ValueChanged made visible, so
        ' both selectors are indexed against NumberTypes.
        Select Case Me.UsoSigned.Value
            Case "Singed"
                SearchRequest.DataSize = CType(Me.UosSignedNumberType.CheckedIndex, NumberTypes)
            Case "UnSinged"
                SearchRequest.DataSize = CType(Me.UosUnSignedNumberType.CheckedIndex, NumberTypes)
        End Select
        SearchRequest.Occurrances = CType(Me.UosOccurances.CheckedIndex, Occurrances)
        SearchRequest.NumberOfOccurances = CUInt(Me.NudNumberOfOccurances.Value)

        ' CheckedIndex 0 gives Singed = True, and any other index gives False.
        SearchRequest.Singed = Not CBool(Me.UsoSigned.CheckedIndex)
        SearchRequest.ValueToFind = CULng(Me.NudValueToFind.Value)

        SearchRequest.ReportPath = CBSearchReportName.Text
        ' The conversion maps Unchecked (0) to False, and both Checked (1) and Indeterminate (2)
        ' to True.
        SearchRequest.GenerateReport = CType(CBGenerareReport.CheckState, Boolean)
        ' Color.Name gives the known colour name, such as "SkyBlue" for the default. A colour that
        ' has no name comes back as its ARGB hex digits instead.
        SearchRequest.SearchColor = UltraColorPicker.Color.Name

        Return DialogResult
    End Function

    Private Sub UosHexVsDecimal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UosHexVsDecimal.ValueChanged

        ' Hex and Decimal share the GBFindHexValue panel and only change the radix NudValueToFind
        ' displays; its stored value stays the same. Ascii switches to the single-character panel.
        Select Case Me.UosHexVsDecimal.Value
            Case "Hex"
                Me.NudValueToFind.Hexadecimal = True
                Me.GBFindHexValue.BringToFront()
            Case "Decimal"
                Me.NudValueToFind.Hexadecimal = False
                Me.GBFindHexValue.BringToFront()
            Case "Ascii"
                Me.GBFindAsciiValue.BringToFront()
        End Select

        ' Refreshes the sequence description text, since its wording includes the chosen radix.
        Me.UpdateSerachRequest()

    End Sub

    Private Sub GetOffsetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub UoValueTypes_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UoValueTypes.ValueChanged
        ' AutoSize is turned off for every choice except "Sequense", which needs the form to grow
        ' as group boxes are added.
        Me.AutoSize = False
        Select Case Me.UoValueTypes.Value
            Case "Value"
                Me.UosHexVsDecimal.Enabled = True
                Me.UosHexVsDecimal.Value = "Hex"
                Me.GBFindHexValue.BringToFront()
            Case "String"
                Me.UosHexVsDecimal.Enabled = False
                Me.GBFindStringValue.BringToFront()
            Case "Sequense"
                Me.AutoSize = True
                ' Setting the index raises CBSelectSequnce_SelectedValueChanged with the original
                ' combo box as sender. That combo box's Tag was set in the Load handler, so the
                ' handler can find its container panel.
                Me.CBSelectSequnce.SelectedIndex = 0
        End Select
    End Sub


    Private Sub TBAsciiValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBAsciiValue.TextChanged
        ' Clearing the box below raises this event again with empty text; this exit ends that
        ' second call.
        If Me.TBAsciiValue.Text.Length = 0 Then
            Exit Sub
        End If
        ' Writing Text here raises this handler again with one character, and that call does the
        ' conversion.
        If Me.TBAsciiValue.Text.Length > 1 Then
            Me.TBAsciiValue.Text = Me.TBAsciiValue.Text.Substring(0, 1)
        End If
        Dim AsciiChar As Char = Convert.ToChar(Me.TBAsciiValue.Text.Substring(0, 1))
        ' Only codes 32 to 127 are accepted. A control character or anything beyond 127, such as
        ' "é" (233), clears the box instead of being converted.
        If AscW(AsciiChar) < 32 OrElse AscW(AsciiChar) > 127 Then
            Me.TBAsciiValue.Text = ""
            Exit Sub
        End If
        Dim Number As Byte = Convert.ToByte(AsciiChar)
        ' Typing "a" stores 97, which NudHexValue shows as 61 in hexadecimal. Setting this value
        ' also raises NudHexValue_ValueChanged, which mirrors the value into the ASCII and decimal
        ' boxes.
        Me.NudHexValue.Value = CInt(Number)
        Me.NudDecimalValue.Value = Me.NudHexValue.Value
        Me.UpdateSerachRequest()
    End Sub

    Private Sub HexEditor_Functions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Any close other than the OK button, such as the window's close box, ends as Cancel, so
        ' callers only have to test for OK.
        If Me.DialogResult = System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub HexEditor_Functions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.UoValueTypes.Value = "Value"
        Me.Size = New Point(702, 550)
        Me.TBAsciiValue.Text = "a"
        Me.UosHexVsDecimal.Enabled = True
        ' Gives the original sequence controls the same Tag convention the generated clones use.
        ' The shared handlers reach the container panel through sender.Tag, and they would fail on
        ' Nothing.
        Me.CBSelectSequnce.Tag = Me.grpSequence.Controls(0)
        Me.CBSequenceType.Tag = Me.grpSequence.Controls(0)
        Me.TBSequenceToFind.Tag = Me.grpSequence.Controls(0)
    End Sub

    Private Sub NudHexValue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NudHexValue.ValueChanged
        ' Keeps the character box and the decimal box in step whenever the numeric value changes,
        ' including changes made by the ASCII text handler.
        Dim Number As Byte = CByte(Me.NudHexValue.Value)
        Dim AsciiChar As Char = Convert.ToChar(Number)
        Me.TBAsciiValue.Text = CStr(AsciiChar)
        Me.NudDecimalValue.Value = Me.NudHexValue.Value

    End Sub

   
    ''' <summary>
    ''' Does nothing until GoToAddress has stored ViewInfo in GBGoToOffset.Tag. The limits match
    ''' GoToAddress: Capacity \ 512 for blocks and Capacity for bytes. Lowering Maximum below the
    ''' current value pulls the value down to it; byte offset 1536 becomes 1000 after switching to
    ''' Block with Capacity 512000.
    ''' </summary>
    Private Sub UosBlockVsOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UosBlockVsOffset.ValueChanged
        If Me.GBGoToOffset.Tag Is Nothing Then
            Exit Sub
        End If
        Dim ViewInfo As VolumeInformation = CType(GBGoToOffset.Tag, VolumeInformation)
        Dim PhysicalDrive As SOLROTIA.DataType.DiskDrive = ViewInfo.drive
        Me.GBGoToOffset.BringToFront()
        Me.GBGoToOffset.Tag = ViewInfo
        Select Case Me.UosBlockVsOffset.Value
            Case "Block"

                ' This ratio is overwritten at once by the next line, so Capacity \ 512 is the
                ' limit that takes effect.
                Me.NudStartOffset.Maximum = CDbl(ViewInfo.MaxCapacity / ViewInfo.DataSize)
                Me.NudStartOffset.Maximum = PhysicalDrive.Capacity \ 512
            Case "Offset"

                ' This value is also replaced immediately, so the whole Capacity in bytes becomes
                ' the limit.
                Me.NudStartOffset.Maximum = ViewInfo.MaxCapacity - (ViewInfo.DataSizeToView)
                Me.NudStartOffset.Maximum = PhysicalDrive.Capacity
        End Select

        Dim GoTorequest As GoTorequest = CType(UosBlockVsOffset.Tag, GoTorequest)

        ' Stores the chosen mode back on the Tag. GoToAddress reads CheckedIndex directly after
        ' the dialog closes, so both agree on the mode.
        GoTorequest.BlockvsOffset = UosBlockVsOffset.CheckedIndex
        UosBlockVsOffset.Tag = GoTorequest
    End Sub

   
    Private Sub CBGenerareReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBGenerareReport.Click
        ' Checked and Indeterminate both enable the report path field; Unchecked disables it.
        Me.CBSearchReportName.Enabled = CType(CBGenerareReport.CheckState, Boolean)
    End Sub

    Private Sub CBSearchReportName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBSearchReportName.Click
        ' Clicking the path field opens the save dialog. A cancel keeps the path that was there
        ' before.
        Dim SdResult As DialogResult = Me.SaveFileDialog1.ShowDialog
        If SdResult = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        Me.CBSearchReportName.Text = Me.SaveFileDialog1.FileName
    End Sub

    Private Sub UosOccurances_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UosOccurances.ValueChanged
        Select Case Me.UosOccurances.Value
            ' Only this choice uses a count, so every other option disables the spinner and leaves
            ' its last value in place.
            Case "Number of Occurances"
                Me.NudNumberOfOccurances.Enabled = True
            Case Else
                Me.NudNumberOfOccurances.Enabled = False
        End Select

    End Sub

    Private Sub UsoSigned_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsoSigned.ValueChanged

        ' Shows exactly one of the two type selectors. SerachValue reads the one that matches
        ' UsoSigned.
        Select Case Me.UsoSigned.Value
            Case "Singed"
                Me.UosSignedNumberType.Visible = True
                Me.UosUnSignedNumberType.Visible = False
            Case "UnSinged"
                Me.UosSignedNumberType.Visible = False
                Me.UosUnSignedNumberType.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' Serves the original combo box through Handles and every cloned one through AddHandler. The
    ''' combo box is found by a name that contains "CBSelectSequnce", and that also matches the
    ''' clone names, which carry an index suffix, such as "CBSelectSequnce0". A sender whose Tag is
    ''' Nothing leaves Container empty, so the Tag must be set before this runs.
    ''' </summary>
    Private Sub CBSelectSequnce_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBSelectSequnce.SelectedValueChanged
        Dim SenderType As System.Type = sender.GetType
        Dim DiskGroup As New DiskGroupBox
        If sender.tag IsNot Nothing Then
            DiskGroup.Container = CType(sender.tag, UltraExpandableGroupBoxPanel)
        End If
        Dim CBSelectSequnce As ComboBox = Nothing
        Dim CBSequenceType As ComboBox = Nothing

        For Each groupBoxControl As Control In DiskGroup.Container.Controls
            If groupBoxControl.Name.Contains("CBSelectSequnce") Then
                CBSelectSequnce = CType(groupBoxControl, ComboBox)
                Exit For
            End If
        Next

        Select Case CBSelectSequnce.Text
            ' "Find" brings the data-type panel forward and resets its type combo box to the first
            ' item. That reset raises CBSequenceType_SelectedValueChanged, which points the
            ' description at this group.
            Case "Find"

                For Each Sequensetype As Control In DiskGroup.Container.Controls
                    If Sequensetype.Name.Contains("SequenseDataType") Then
                        For Each SeequnceDataType As Control In Sequensetype.Controls
                            If SeequnceDataType.Name.Contains("SequenceType") Then
                                Sequensetype.BringToFront()
                                CBSequenceType = CType(SeequnceDataType, ComboBox)
                                Exit For
                            End If
                        Next
                        If CBSequenceType IsNot Nothing Then Exit For
                    End If
                Next
                CBSequenceType.SelectedIndex = 0
                Application.DoEvents()
            ' "Skip" only brings the skip panel, which holds the count and data size, to the
            ' front; "Start" changes nothing.
            Case "Skip"
                For Each Sequensetype As Control In DiskGroup.Container.Controls
                    If Sequensetype.Name.Contains("SequenceSkip") Then
                        Sequensetype.BringToFront()
                        Exit For
                    End If
                Next
            Case "Start"

        End Select
    End Sub

    ''' <summary>
    ''' Uses the same Tag-and-name lookup as CBSelectSequnce_SelectedValueChanged, so it serves the
    ''' original data-type combo box and every clone.
    ''' </summary>
    Private Sub CBSequenceType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBSequenceType.SelectedValueChanged
        Dim SenderType As System.Type = sender.GetType
        Dim DiskGroup As New DiskGroupBox
        If sender.tag IsNot Nothing Then
            DiskGroup.Container = CType(sender.tag, UltraExpandableGroupBoxPanel)
        End If
        Dim CBSequenceType As Object = Nothing
        Dim SeequnceDataType As Control
        For Each Sequensetype As Control In DiskGroup.Container.Controls
            If Sequensetype.Name.Contains("SequenseDataType") Then
                For Each SeequnceDataType In Sequensetype.Controls
                    If SeequnceDataType.Name.Contains("SequenceType") Then
                        CBSequenceType = SeequnceDataType
                        Exit For
                    End If
                Next
                If CBSequenceType IsNot Nothing Then Exit For
            End If
        Next
        ' Remembers this group as the current one. UpdateSerachRequest always rewrites the
        ' description of the group whose type was changed most recently.
        Me.pnlSequenceContainer.Tag = DiskGroup
        Select Case CBSequenceType.Text
            Case "Value"
                Me.UosHexVsDecimal.Enabled = True
                Me.UosHexVsDecimal.Value = "Hex"
                Me.GBFindHexValue.BringToFront()
            Case "String"
                Me.UosHexVsDecimal.Enabled = False
                Me.GBFindStringValue.BringToFront()
                Me.GBFindStringValue.Visible = True

        End Select
        Me.UpdateSerachRequest()
    End Sub

    Private Sub UpdateSerachRequest()
        ' Outside sequence mode no group description exists, so the value and string handlers that
        ' call this have nothing to update.
        If Me.UoValueTypes.Value <> "Sequense" Then
            Exit Sub
        End If
        ' Relies on CBSequenceType_SelectedValueChanged having stored a group here first. In
        ' sequence mode, selecting the first action leads to that handler through the "Find" case.
        Dim DiskGroup As DiskGroupBox = CType(Me.pnlSequenceContainer.Tag, DiskGroupBox)
        Dim TBSequenceToFind As TextBox = Nothing
        Dim CBSequenceType As Object = Nothing
        Dim SeequnceDataType As Control
        For Each groupBoxControl As Control In DiskGroup.Container.Controls
            If groupBoxControl.Name.Contains("SequenceToFind") Then
                TBSequenceToFind = CType(groupBoxControl, TextBox)
                Exit For
            End If
        Next

        For Each Sequensetype As Control In DiskGroup.Container.Controls
            If Sequensetype.Name.Contains("SequenseDataType") Then
                For Each SeequnceDataType In Sequensetype.Controls
                    If SeequnceDataType.Name.Contains("SequenceType") Then
                        CBSequenceType = SeequnceDataType
                        Exit For
                    End If
                Next
                If CBSequenceType IsNot Nothing Then Exit For
            End If
        Next
        ' The text is cleared first, so the description is rebuilt from scratch rather than
        ' appended to. As a result, the {0} placeholders below always insert empty text.
        TBSequenceToFind.Text = ""
        Select Case CBSequenceType.Text
            Case "Value"
                Select Case Me.UosHexVsDecimal.Value
                    Case "Ascii"
                        TBSequenceToFind.Text = String.Format("{0} {1} value of ({2}) ", TBSequenceToFind.Text, Me.UosHexVsDecimal.Value.ToString, Me.TBAsciiValue.Text)
                    Case Else
                        ' Uses the stored decimal value even when the spinner shows hexadecimal. A
                        ' value of 255 gives " Hex value of (255) ".
                        TBSequenceToFind.Text = String.Format("{0} {1} value of ({2}) ", TBSequenceToFind.Text, Me.UosHexVsDecimal.Value.ToString, Me.NudValueToFind.Value)
                End Select

            Case "String"
                TBSequenceToFind.Text = String.Format("{0} string type ({1}) with value {2} {3} ", TBSequenceToFind.Text, Me.UosStringType.Value.ToString, TBSequenceToFind.Text, Me.TBStringValue.Text)

        End Select
    End Sub

    Private Sub TBStringValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBStringValue.TextChanged
        Me.UpdateSerachRequest()
    End Sub

    Private Sub NudValueToFind_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NudValueToFind.ValueChanged
        Me.UpdateSerachRequest()
    End Sub

    Private Sub UBNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBNext.Click
        ' Serves the original Next button and every cloned one. Each cloned button's Tag holds the
        ' index its group was created with plus one, so clicking it adds the following group.
        Dim SenderType As System.Type = sender.GetType

        Dim ButtonControl As UltraButton = CType(sender, UltraButton)
        ' The clicked button is disabled and relabelled "Then", so each group can start at most
        ' one further group.
        ButtonControl.Enabled = False
        ButtonControl.Text = "Then"

        ButtonControl.Appearance.ForeColor = Color.Blue
        Me.AddSequence(CInt(ButtonControl.Tag))
    End Sub

    Private Sub AddSequence(ByVal Index As Integer)

        ' Index must equal the current list count; the lookup by Index below assumes the new group
        ' landed at that position.
        Me.SequenceBoxArray.Add(GenerateSequenceGroupBox(Index))
        Me.SequenceGroupBoxes = New DiskGroupBox(SequenceBoxArray.Count - 1) {}
        Me.SequenceBoxArray.CopyTo(Me.SequenceGroupBoxes, 0)

        ' The first addition freezes the designer group, and each later one freezes only the
        ' previous generated group's panel. Only the newest group stays editable.
        If Me.SequenceBoxArray.Count = 1 Then
            Me.grpSequence.Enabled = False
        Else
            Me.SequenceGroupBoxes(Index - 1).Container.Enabled = False
        End If

        Me.AddSequenceGroupBoxToScreen(Me.SequenceBoxArray(Index), Index)

    End Sub

    ''' <summary>
    ''' Builds a new group box styled like grpSequence. It copies the designer controls one by one
    ''' into a new container and gives each copy the Index as a name suffix, so the name-based
    ''' lookups in the shared handlers still match. As a side effect it also gives grpSequence an
    ''' empty context menu, sets its title to "Sequence # 1", and expands it.
    ''' </summary>
    Private Function GenerateSequenceGroupBox(ByVal Index As Integer) As DiskGroupBox

        Dim DiskGroup As New DiskGroupBox

        Me.grpSequence.ContextMenuStrip = New ContextMenuStrip
        Me.grpSequence.ContextMenuStrip.Items.Clear()
        DiskGroup.GroupBox = Me.grpSequence
        DiskGroup.GroupBox.Text = "Sequence # 1"
        DiskGroup.GroupBox.Expanded = True

        DiskGroup.Container = DirectCast(Me.grpSequence.Controls(0), UltraExpandableGroupBoxPanel)
        DiskGroup.OriginalLocation = Me.grpSequence.Location

        Dim CBselectedSequnceClone As New ComboBox
        Dim CBSequenceTypeClone As New ComboBox
        Dim LblSkpCounterClone As New Label
        Dim LblDataSizeClone As New Label
        Dim LblSerachforClone As New Label
        Dim LblThenClone As New Label
        Dim LblFunctionClone As New Label
        Dim LblDataTypeClone As New Label
        Dim UBNextClone As New UltraButton
        Dim SequenseDataTypeClone As New Panel
        Dim SequenceSkipClone As New Panel
        Dim CBSequenceDataSizeClone As New ComboBox

        Dim CBselectedSequnce As ComboBox
        Dim CBDataType As ComboBox
        Dim CBSequenceDataSize As New ComboBox

        Dim Container As UltraExpandableGroupBoxPanel
        Dim LblDataSize As Label
        Dim LblDataType As Label
        Dim LblFunction As Label
        Dim LblSerachfor As Label
        Dim LblSkipNumber As Label
        Dim LblThen As Label
        Dim UBNext As UltraButton
        Dim SkipCounter As NumericUpDown
        Dim SequenseDataType As Panel
        Dim SequenceSkip As Panel
        Dim TBSequenceToFind As TextBox
        Dim TBSequenceToFindClone As New TextBox
        Dim SkipCounterClone As New NumericUpDown

        ' The GroupBox and Container assigned above are replaced here and below, so the returned
        ' structure holds only newly created controls.
        DiskGroup.GroupBox = New UltraExpandableGroupBox
        DiskGroup.GroupBox.ContextMenuStrip = New ContextMenuStrip
        DiskGroup.GroupBox.ContextMenuStrip.Items.Clear()

        ' Every original control is looked up by its exact designer name. Renaming one in the
        ' designer makes the cast fail here at run time.
        Container = DirectCast(Me.grpSequence.Controls(0), UltraExpandableGroupBoxPanel)
        CBselectedSequnce = DirectCast(Container.Controls("CBSelectSequnce"), ComboBox)
        CBDataType = DirectCast(Container.Controls("PnlSequenseDataType").Controls("CBSequenceType"), ComboBox)
        LblDataType = DirectCast(Container.Controls("PnlSequenseDataType").Controls("LblDataType"), Label)
        TBSequenceToFind = DirectCast(Container.Controls("TBSequenceToFind"), TextBox)
        UBNext = DirectCast(Container.Controls("UBNext"), UltraButton)
        SkipCounter = DirectCast(Container.Controls("PnlSequenceSkip").Controls("NudSkipCounter"), NumericUpDown)
        CBSequenceDataSize = DirectCast(Container.Controls("PnlSequenceSkip").Controls("CBSequencsedataSize"), ComboBox)
        LblSkipNumber = DirectCast(Container.Controls("PnlSequenceSkip").Controls("LblSkipNumber"), Label)
        LblDataSize = DirectCast(Container.Controls("PnlSequenceSkip").Controls("LblDataSize"), Label)
        SequenceSkip = DirectCast(Container.Controls("PnlSequenceSkip"), Panel)
        SequenseDataType = DirectCast(Container.Controls("PnlSequenseDataType"), Panel)
        LblFunction = DirectCast(Container.Controls("LblFunction"), Label)
        LblSerachfor = DirectCast(Container.Controls("LblSerachfor"), Label)
        LblThen = DirectCast(Container.Controls("LblThen"), Label)

        ' The designer group is number 1, so Index 0 gives "Sequence # 2".
        DiskGroup.GroupBox.Text = String.Format("Sequence # {0}", Index + 2)
        DiskGroup.GroupBox.Appearance.FontData.Name = "Verdana"
        DiskGroup.GroupBox.BorderStyle = Me.grpSequence.BorderStyle
        DiskGroup.GroupBox.ExpandedSize = Me.grpSequence.ExpandedSize
        DiskGroup.GroupBox.ExpansionIndicator = Me.grpSequence.ExpansionIndicator
        ' The header appearance is cloned rather than shared, so restyling one group's header does
        ' not affect the others.
        DiskGroup.GroupBox.HeaderAppearance = CType(Me.grpSequence.HeaderAppearance.Clone(), Infragistics.Win.Appearance)
        DiskGroup.GroupBox.Location = Me.grpSequence.Location
        DiskGroup.GroupBox.Size = Me.grpSequence.Size

        DiskGroup.GroupBox.ViewStyle = Me.grpSequence.ViewStyle


        DiskGroup.Container = New UltraExpandableGroupBoxPanel
        DiskGroup.Container.BackColor = Color.White
        DiskGroup.Container.Dock = System.Windows.Forms.DockStyle.Fill
        DiskGroup.Container.Location = Container.Location
        DiskGroup.Container.Size = Container.Size

        'add the list items of the required components to the text box 
        For Each item In CBselectedSequnce.Items
            CBselectedSequnceClone.Items.Add(item)
        Next

        CBselectedSequnceClone.Size = CBselectedSequnce.Size
        CBselectedSequnceClone.Location = CBselectedSequnce.Location
        CBselectedSequnceClone.DropDownStyle = CBselectedSequnce.DropDownStyle
        CBselectedSequnceClone.Name = String.Format("CBSelectSequnce{0}", Index)

        ' The clones are wired through SelectedIndexChanged, while the designer controls use
        ' SelectedValueChanged. Both reach the same handlers.
        AddHandler CBselectedSequnceClone.SelectedIndexChanged, AddressOf Me.CBSelectSequnce_SelectedValueChanged

        'add the list items of the required components to the text box 
        For Each item In CBDataType.Items
            CBSequenceTypeClone.Items.Add(item)
        Next
        CBSequenceTypeClone.Size = CBDataType.Size
        CBSequenceTypeClone.Location = CBDataType.Location
        CBSequenceTypeClone.DropDownStyle = CBDataType.DropDownStyle
        CBSequenceTypeClone.Name = String.Format("CBSequenceType{0}", Index)

        AddHandler CBSequenceTypeClone.SelectedIndexChanged, AddressOf Me.CBSequenceType_SelectedValueChanged

        SkipCounterClone.Size = SkipCounter.Size
        SkipCounterClone.Location = SkipCounter.Location
        SkipCounterClone.Name = String.Format("SkipCounter{0}", Index)

        TBSequenceToFindClone.Size = TBSequenceToFind.Size
        TBSequenceToFindClone.Location = TBSequenceToFind.Location
        TBSequenceToFindClone.Multiline = TBSequenceToFind.Multiline
        TBSequenceToFindClone.ScrollBars = TBSequenceToFind.ScrollBars
        TBSequenceToFindClone.Name = String.Format("TBSequenceToFind{0}", Index)

        UBNextClone.Appearance = DirectCast(UBNext.Appearance.Clone, Infragistics.Win.Appearance)
        ' The cloned appearance would carry over the blue text UBNext_Click applies, so the colour
        ' is reset to the default.
        UBNextClone.Appearance.ForeColor = Color.Empty
        UBNextClone.Size = UBNext.Size
        UBNextClone.Location = UBNext.Location
        UBNextClone.Text = "Next"
        ' This value is the Index the next AddSequence call receives.
        UBNextClone.Tag = Index + 1
        AddHandler UBNextClone.Click, AddressOf Me.UBNext_Click

        For Each item In CBSequenceDataSize.Items
            CBSequenceDataSizeClone.Items.Add(item)
        Next
        CBSequenceDataSizeClone.Size = CBSequenceDataSize.Size
        CBSequenceDataSizeClone.Location = CBSequenceDataSize.Location
        CBSequenceDataSizeClone.DropDownStyle = CBSequenceDataSize.DropDownStyle
        CBSequenceDataSizeClone.Name = String.Format("CBSequencsedataSize{0}", Index)


        CopyLableProperies(LblFunction, LblFunctionClone)
        CopyLableProperies(LblSerachfor, LblSerachforClone)
        CopyLableProperies(LblThen, LblThenClone)


        CopyLableProperies(LblSkipNumber, LblSkpCounterClone)
        CopyLableProperies(LblDataSize, LblDataSizeClone)
        CopyLableProperies(LblDataType, LblDataTypeClone)

        SequenceSkipClone.BackColor = SequenceSkip.BackColor
        SequenceSkipClone.Size = SequenceSkip.Size
        SequenceSkipClone.Location = SequenceSkip.Location
        SequenceSkipClone.Name = String.Format("PnlSequenceSkip{0}", Index)
        SequenceSkipClone.Controls.Add(SkipCounterClone)
        SequenceSkipClone.Controls.Add(CBSequenceDataSizeClone)
        SequenceSkipClone.Controls.Add(LblDataSizeClone)
        SequenceSkipClone.Controls.Add(LblSkpCounterClone)


        SequenseDataTypeClone.BackColor = SequenseDataType.BackColor
        SequenseDataTypeClone.Size = SequenseDataType.Size
        SequenseDataTypeClone.Location = SequenseDataType.Location
        SequenseDataTypeClone.Name = String.Format("PnlSequenseDataType{0}", Index)
        SequenseDataTypeClone.Controls.Add(CBSequenceTypeClone)
        SequenseDataTypeClone.Controls.Add(LblDataTypeClone)

        DiskGroup.GroupBox.Controls.Add(DiskGroup.Container)
        ' Each clone points its Tag at its own container panel, which lets the shared handlers
        ' search only this group's controls.
        CBSequenceTypeClone.Tag = DiskGroup.Container
        CBselectedSequnceClone.Tag = DiskGroup.Container
        TBSequenceToFindClone.Tag = DiskGroup.Container

        DiskGroup.Container.Controls.Add(CBselectedSequnceClone)
        DiskGroup.Container.Controls.Add(TBSequenceToFindClone)
        DiskGroup.Container.Controls.Add(UBNextClone)
        DiskGroup.Container.Controls.Add(SequenceSkipClone)
        DiskGroup.Container.Controls.Add(SequenseDataTypeClone)
        DiskGroup.Container.Controls.Add(LblFunctionClone)
        DiskGroup.Container.Controls.Add(LblSerachforClone)
        DiskGroup.Container.Controls.Add(LblThenClone)


        ' This has to run last. It raises CBSelectSequnce_SelectedValueChanged, which needs the
        ' Tags set and the controls already inside the container.
        CBselectedSequnceClone.SelectedIndex = 0
        Return DiskGroup
    End Function

    ''' <summary>
    ''' Copies only size, position, text, font and colour, which is enough for a static caption; any
    ''' other label settings keep their defaults.
    ''' </summary>
    Private Sub CopyLableProperies(ByVal source As Label, ByRef target As Label)
        target.Size = source.Size
        target.Location = source.Location
        target.Text = source.Text
        target.Font = source.Font
        target.ForeColor = source.ForeColor
    End Sub


    ''' <summary>
    ''' Builds a group with the same styling as grpSequence but numbers it Index + 1, and then walks
    ''' the designer panel creating controls by type name, with an index suffix on each name.
    ''' </summary>
    Private Function DuplicateSequenceGroupBox(ByVal Index As Integer) As DiskGroupBox
        Dim DiskGroup As New DiskGroupBox

        DiskGroup.GroupBox = New UltraExpandableGroupBox
        DiskGroup.GroupBox.ContextMenuStrip = New ContextMenuStrip
        DiskGroup.GroupBox.ContextMenuStrip.Items.Clear()
        DiskGroup.GroupBox.Text = String.Format("Sequence # {0}", Index + 1)
        DiskGroup.GroupBox.Appearance.FontData.Name = "Verdana"
        DiskGroup.GroupBox.BorderStyle = Me.grpSequence.BorderStyle
        DiskGroup.GroupBox.ExpandedSize = Me.grpSequence.ExpandedSize
        DiskGroup.GroupBox.ExpansionIndicator = Me.grpSequence.ExpansionIndicator
        DiskGroup.GroupBox.HeaderAppearance = CType(Me.grpSequence.HeaderAppearance.Clone(), Infragistics.Win.Appearance)
        DiskGroup.GroupBox.Location = Me.grpSequence.Location
        DiskGroup.GroupBox.Size = Me.grpSequence.Size

        DiskGroup.GroupBox.ViewStyle = Me.grpSequence.ViewStyle


        DiskGroup.Container = New UltraExpandableGroupBoxPanel
        DiskGroup.Container.BackColor = Color.White
        DiskGroup.Container.Dock = System.Windows.Forms.DockStyle.Fill
        DiskGroup.Container.Location = Me.grpSequence.Controls(0).Location
        DiskGroup.Container.Size = Me.grpSequence.Controls(0).Size
        DiskGroup.GroupBox.Controls.Add(DiskGroup.Container)

        For Each con As Control In Me.grpSequence.Controls(0).Controls
            Dim typ As System.Type = con.GetType

            Dim val As Object = New Object
            Select Case typ.Name.ToLower
                Case "panel"
                    val = New Panel
                Case "combobox"
                    val = New ComboBox
                Case "label"
                    val = New Label
                Case "NumericUpDown"
                    val = New NumericUpDown
                Case "textbox"
                    val = New TextBox
                Case Else
                    val = New Button
            End Select
            val.Name = String.Format("{0}{1}", con.Name, Index)
            val.text = con.Text
            val.Size = con.Size
            val.Location = con.Location
            DiskGroup.Container.Controls.Add(val)

            For Each child As Control In con.Controls
                Dim CHILDtyp As System.Type = con.GetType

                Dim CHILDval As Object = New Object
                Select Case typ.Name.ToLower
                    Case "panel"
                        val = New Panel
                    Case "combobox"
                        val = New ComboBox
                    Case "label"
                        val = New Label
                    Case "NumericUpDown"
                        val = New NumericUpDown
                    Case "textbox"
                        val = New TextBox
                    Case Else
                        val = New Button
                End Select


                CHILDval.Name = String.Format("{0}{1}", child.Name, Index)
                CHILDval.Size = child.Size
                CHILDval.text = child.Text
                CHILDval.Location = child.Location
                con.Controls.Add(CHILDval)
            Next

        Next

        Return DiskGroup

    End Function

    Private Sub ClearDiskGroupBoxControls(ByRef groupBoxes() As DiskGroupBox)
        ' A Nothing or empty array is accepted and does nothing.
        If groupBoxes Is Nothing OrElse groupBoxes.Length = 0 Then
            Exit Sub
        End If
        ' The loop starts at 1, so the group box at position 0 stays on the panel. The array
        ' itself is not changed; only the panel's control list is.
        For x As Integer = 1 To groupBoxes.Length - 1
            Me.pnlSequenceContainer.Controls.Remove(groupBoxes(x).GroupBox)
        Next
    End Sub
    Public Shadows Function Clone() As Object Implements System.ICloneable.Clone
        ' MemberwiseClone is shallow, so the copy shares the same controls, lists and arrays as
        ' the original form.
        Return Me.MemberwiseClone()
    End Function

    Private Sub UosHex_vs_decimal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UosHex_vs_decimal.Click
        ' Changes only the radix NudStartOffset displays; the number it holds stays the same.
        Select Case Me.UosHex_vs_decimal.Value
            Case "Hex"
                NudStartOffset.Hexadecimal = True
            Case "Decimal"
                NudStartOffset.Hexadecimal = False
        End Select
    End Sub


    ''' <summary>Puts a generated sequence group under the previous ones on the sequence panel.</summary>
    Private Sub AddSequenceGroupBoxToScreen(ByVal SequenceBox As DiskGroupBox, ByVal Index As Integer)
        ' Each group moves down by one group height plus the spacing for each step of Index. With
        ' a height of 100, Index 2 puts the group's top 240 pixels below grpSequence's top.
        SequenceBox.GroupBox.Location = New Point(Me.grpSequence.Left, Me.grpSequence.Top + Index * (Me.grpSequence.Height + Sequence_GROUPBOX_SPACING))
        Me.pnlSequenceContainer.Controls.Add(SequenceBox.GroupBox)
    End Sub

End Class
