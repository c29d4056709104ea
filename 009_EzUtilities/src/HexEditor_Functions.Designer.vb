<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HexEditor_Functions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem25 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem26 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem17 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem18 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem23 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem24 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem29 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem30 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem19 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem21 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.GBSerachValue = New System.Windows.Forms.GroupBox
        Me.CBSearchReportName = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBGenerareReport = New System.Windows.Forms.CheckBox
        Me.UltraColorPicker = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.UoValueTypes = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GBParameters = New System.Windows.Forms.GroupBox
        Me.NudNumberOfOccurances = New System.Windows.Forms.NumericUpDown
        Me.UosOccurances = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UosHexVsDecimal = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.GBFindHexValue = New System.Windows.Forms.GroupBox
        Me.UosSignedNumberType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.NudValueToFind = New System.Windows.Forms.NumericUpDown
        Me.LblNupDown = New System.Windows.Forms.Label
        Me.UsoSigned = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UosUnSignedNumberType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.GBFindSequense = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TBSequenceValue = New System.Windows.Forms.TextBox
        Me.GBFindStringValue = New System.Windows.Forms.GroupBox
        Me.CBCaseSensetive = New System.Windows.Forms.CheckBox
        Me.UosStringType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.Label6 = New System.Windows.Forms.Label
        Me.TBStringValue = New System.Windows.Forms.TextBox
        Me.GBFindAsciiValue = New System.Windows.Forms.GroupBox
        Me.NudDecimalValue = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TBAsciiValue = New System.Windows.Forms.TextBox
        Me.NudHexValue = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.UBGoToAdrress = New Infragistics.Win.Misc.UltraButton
        Me.NudStartOffset = New System.Windows.Forms.NumericUpDown
        Me.GBGoToOffset = New System.Windows.Forms.GroupBox
        Me.UosHex_vs_decimal = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.UosBlockVsOffset = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.pnlSequenceContainer = New System.Windows.Forms.Panel
        Me.tbPartitionExpander = New System.Windows.Forms.TrackBar
        Me.grpSequence = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.grpContainerDisk0 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.LblSerachfor = New System.Windows.Forms.Label
        Me.LblFunction = New System.Windows.Forms.Label
        Me.UBNext = New Infragistics.Win.Misc.UltraButton
        Me.TBSequenceToFind = New System.Windows.Forms.TextBox
        Me.LblThen = New System.Windows.Forms.Label
        Me.CBSelectSequnce = New System.Windows.Forms.ComboBox
        Me.PnlSequenseDataType = New System.Windows.Forms.Panel
        Me.LblDataType = New System.Windows.Forms.Label
        Me.CBSequenceType = New System.Windows.Forms.ComboBox
        Me.PnlSequenceSkip = New System.Windows.Forms.Panel
        Me.LblDataSize = New System.Windows.Forms.Label
        Me.LblSkipNumber = New System.Windows.Forms.Label
        Me.CBSequencsedataSize = New System.Windows.Forms.ComboBox
        Me.NudSkipCounter = New System.Windows.Forms.NumericUpDown
        Me.GBSerachValue.SuspendLayout()
        CType(Me.UltraColorPicker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UoValueTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GBParameters.SuspendLayout()
        CType(Me.NudNumberOfOccurances, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UosOccurances, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UosHexVsDecimal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBFindHexValue.SuspendLayout()
        CType(Me.UosSignedNumberType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudValueToFind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsoSigned, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UosUnSignedNumberType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBFindSequense.SuspendLayout()
        Me.GBFindStringValue.SuspendLayout()
        CType(Me.UosStringType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBFindAsciiValue.SuspendLayout()
        CType(Me.NudDecimalValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudHexValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudStartOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBGoToOffset.SuspendLayout()
        CType(Me.UosHex_vs_decimal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.UosBlockVsOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSequenceContainer.SuspendLayout()
        CType(Me.tbPartitionExpander, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpSequence, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSequence.SuspendLayout()
        Me.grpContainerDisk0.SuspendLayout()
        Me.PnlSequenseDataType.SuspendLayout()
        Me.PnlSequenceSkip.SuspendLayout()
        CType(Me.NudSkipCounter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GBSerachValue
        '
        Me.GBSerachValue.Controls.Add(Me.CBSearchReportName)
        Me.GBSerachValue.Controls.Add(Me.Label1)
        Me.GBSerachValue.Controls.Add(Me.CBGenerareReport)
        Me.GBSerachValue.Controls.Add(Me.UltraColorPicker)
        Me.GBSerachValue.Controls.Add(Me.UoValueTypes)
        Me.GBSerachValue.Controls.Add(Me.GroupBox2)
        Me.GBSerachValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBSerachValue.ForeColor = System.Drawing.Color.Green
        Me.GBSerachValue.Location = New System.Drawing.Point(6, 49)
        Me.GBSerachValue.Name = "GBSerachValue"
        Me.GBSerachValue.Size = New System.Drawing.Size(681, 461)
        Me.GBSerachValue.TabIndex = 61
        Me.GBSerachValue.TabStop = False
        Me.GBSerachValue.Text = "Find"
        '
        'CBSearchReportName
        '
        Me.CBSearchReportName.FormattingEnabled = True
        Me.CBSearchReportName.Location = New System.Drawing.Point(186, 399)
        Me.CBSearchReportName.Name = "CBSearchReportName"
        Me.CBSearchReportName.Size = New System.Drawing.Size(481, 21)
        Me.CBSearchReportName.TabIndex = 70
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(392, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Mark Result as:"
        '
        'CBGenerareReport
        '
        Me.CBGenerareReport.AutoSize = True
        Me.CBGenerareReport.Location = New System.Drawing.Point(28, 402)
        Me.CBGenerareReport.Name = "CBGenerareReport"
        Me.CBGenerareReport.Size = New System.Drawing.Size(120, 17)
        Me.CBGenerareReport.TabIndex = 69
        Me.CBGenerareReport.Text = "Generate Report"
        Me.CBGenerareReport.UseVisualStyleBackColor = True
        '
        'UltraColorPicker
        '
        Me.UltraColorPicker.Color = System.Drawing.Color.Lime
        Me.UltraColorPicker.Location = New System.Drawing.Point(519, 31)
        Me.UltraColorPicker.Name = "UltraColorPicker"
        Me.UltraColorPicker.Size = New System.Drawing.Size(152, 21)
        Me.UltraColorPicker.TabIndex = 71
        Me.UltraColorPicker.Text = "Lime"
        '
        'UoValueTypes
        '
        Appearance2.FontData.BoldAsString = "False"
        Appearance2.FontData.Name = "Arial"
        Appearance2.FontData.SizeInPoints = 8.25!
        Appearance2.ForeColor = System.Drawing.Color.Green
        Me.UoValueTypes.Appearance = Appearance2
        Me.UoValueTypes.BackColor = System.Drawing.Color.Transparent
        Me.UoValueTypes.BackColorInternal = System.Drawing.Color.Transparent
        Me.UoValueTypes.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UoValueTypes.CheckedIndex = 0
        Me.UoValueTypes.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem1.DataValue = "Value"
        ValueListItem1.DisplayText = "Value"
        ValueListItem2.DataValue = "String"
        ValueListItem2.DisplayText = "String"
        ValueListItem3.DataValue = "Sequense"
        ValueListItem3.DisplayText = "Sequense"
        Me.UoValueTypes.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3})
        Me.UoValueTypes.ItemSpacingVertical = 5
        Me.UoValueTypes.Location = New System.Drawing.Point(19, 31)
        Me.UoValueTypes.Name = "UoValueTypes"
        Me.UoValueTypes.Size = New System.Drawing.Size(212, 30)
        Me.UoValueTypes.TabIndex = 69
        Me.UoValueTypes.Text = "Value"
        Me.UoValueTypes.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GBParameters)
        Me.GroupBox2.Controls.Add(Me.UosHexVsDecimal)
        Me.GroupBox2.Controls.Add(Me.GBFindHexValue)
        Me.GroupBox2.Controls.Add(Me.GBFindSequense)
        Me.GroupBox2.Controls.Add(Me.GBFindStringValue)
        Me.GroupBox2.Controls.Add(Me.GBFindAsciiValue)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 67)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(652, 326)
        Me.GroupBox2.TabIndex = 70
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Find Value"
        '
        'GBParameters
        '
        Me.GBParameters.Controls.Add(Me.NudNumberOfOccurances)
        Me.GBParameters.Controls.Add(Me.UosOccurances)
        Me.GBParameters.Location = New System.Drawing.Point(101, 222)
        Me.GBParameters.Name = "GBParameters"
        Me.GBParameters.Size = New System.Drawing.Size(542, 98)
        Me.GBParameters.TabIndex = 78
        Me.GBParameters.TabStop = False
        Me.GBParameters.Text = "Occurances"
        '
        'NudNumberOfOccurances
        '
        Me.NudNumberOfOccurances.BackColor = System.Drawing.Color.White
        Me.NudNumberOfOccurances.Location = New System.Drawing.Point(420, 72)
        Me.NudNumberOfOccurances.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NudNumberOfOccurances.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudNumberOfOccurances.Name = "NudNumberOfOccurances"
        Me.NudNumberOfOccurances.Size = New System.Drawing.Size(112, 19)
        Me.NudNumberOfOccurances.TabIndex = 71
        Me.NudNumberOfOccurances.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'UosOccurances
        '
        Appearance4.FontData.BoldAsString = "False"
        Appearance4.FontData.Name = "Arial"
        Appearance4.FontData.SizeInPoints = 8.25!
        Appearance4.ForeColor = System.Drawing.Color.Green
        Me.UosOccurances.Appearance = Appearance4
        Me.UosOccurances.BackColor = System.Drawing.Color.Transparent
        Me.UosOccurances.BackColorInternal = System.Drawing.Color.Transparent
        Me.UosOccurances.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UosOccurances.CheckedIndex = 0
        Me.UosOccurances.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem7.DataValue = "First Occurance"
        ValueListItem7.DisplayText = "First Occurance"
        ValueListItem8.DataValue = "Last Occurance"
        ValueListItem8.DisplayText = "Last Occurance"
        ValueListItem9.DataValue = "All Occurances"
        ValueListItem9.DisplayText = "All Occurances"
        ValueListItem10.DataValue = "Number of Occurances"
        ValueListItem10.DisplayText = "# of Occurances"
        Me.UosOccurances.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem7, ValueListItem8, ValueListItem9, ValueListItem10})
        Me.UosOccurances.ItemSpacingVertical = 5
        Me.UosOccurances.Location = New System.Drawing.Point(23, 31)
        Me.UosOccurances.Name = "UosOccurances"
        Me.UosOccurances.Size = New System.Drawing.Size(509, 35)
        Me.UosOccurances.TabIndex = 68
        Me.UosOccurances.Text = "First Occurance"
        Me.UosOccurances.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UosHexVsDecimal
        '
        Appearance6.FontData.BoldAsString = "False"
        Appearance6.FontData.Name = "Arial"
        Appearance6.FontData.SizeInPoints = 8.25!
        Appearance6.ForeColor = System.Drawing.Color.Green
        Me.UosHexVsDecimal.Appearance = Appearance6
        Me.UosHexVsDecimal.BackColor = System.Drawing.Color.Transparent
        Me.UosHexVsDecimal.BackColorInternal = System.Drawing.Color.Transparent
        Me.UosHexVsDecimal.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UosHexVsDecimal.CheckedIndex = 0
        Me.UosHexVsDecimal.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem11.DataValue = "Hex"
        ValueListItem11.DisplayText = "Hex"
        ValueListItem12.DataValue = "Decimal"
        ValueListItem12.DisplayText = "Decimal"
        ValueListItem13.DataValue = "Ascii"
        ValueListItem13.DisplayText = "Ascii"
        Me.UosHexVsDecimal.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem11, ValueListItem12, ValueListItem13})
        Me.UosHexVsDecimal.ItemSpacingVertical = 5
        Me.UosHexVsDecimal.Location = New System.Drawing.Point(9, 21)
        Me.UosHexVsDecimal.Name = "UosHexVsDecimal"
        Me.UosHexVsDecimal.Size = New System.Drawing.Size(86, 72)
        Me.UosHexVsDecimal.TabIndex = 67
        Me.UosHexVsDecimal.Text = "Hex"
        Me.UosHexVsDecimal.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'GBFindHexValue
        '
        Me.GBFindHexValue.Controls.Add(Me.UosSignedNumberType)
        Me.GBFindHexValue.Controls.Add(Me.NudValueToFind)
        Me.GBFindHexValue.Controls.Add(Me.LblNupDown)
        Me.GBFindHexValue.Controls.Add(Me.UsoSigned)
        Me.GBFindHexValue.Controls.Add(Me.UosUnSignedNumberType)
        Me.GBFindHexValue.Location = New System.Drawing.Point(101, 21)
        Me.GBFindHexValue.Name = "GBFindHexValue"
        Me.GBFindHexValue.Size = New System.Drawing.Size(542, 195)
        Me.GBFindHexValue.TabIndex = 71
        Me.GBFindHexValue.TabStop = False
        Me.GBFindHexValue.Text = "Hex"
        '
        'UosSignedNumberType
        '
        Appearance16.FontData.BoldAsString = "False"
        Appearance16.FontData.Name = "Arial"
        Appearance16.FontData.SizeInPoints = 8.25!
        Appearance16.ForeColor = System.Drawing.Color.Green
        Me.UosSignedNumberType.Appearance = Appearance16
        Me.UosSignedNumberType.BackColor = System.Drawing.Color.Transparent
        Me.UosSignedNumberType.BackColorInternal = System.Drawing.Color.Transparent
        Me.UosSignedNumberType.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UosSignedNumberType.CheckedIndex = 0
        Me.UosSignedNumberType.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem15.DataValue = "Char"
        ValueListItem15.DisplayText = "Char (8 Bits)"
        ValueListItem16.DataValue = "Word"
        ValueListItem16.DisplayText = "Int16 (Word)"
        ValueListItem25.DataValue = "Int32"
        ValueListItem25.DisplayText = "Int32(Long)"
        ValueListItem26.DataValue = "Ulong"
        ValueListItem26.DisplayText = "Int64 (Ulomg)"
        Me.UosSignedNumberType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem15, ValueListItem16, ValueListItem25, ValueListItem26})
        Me.UosSignedNumberType.ItemSpacingVertical = 5
        Me.UosSignedNumberType.Location = New System.Drawing.Point(102, 31)
        Me.UosSignedNumberType.Name = "UosSignedNumberType"
        Me.UosSignedNumberType.Size = New System.Drawing.Size(135, 105)
        Me.UosSignedNumberType.TabIndex = 69
        Me.UosSignedNumberType.Text = "Char (8 Bits)"
        Me.UosSignedNumberType.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'NudValueToFind
        '
        Me.NudValueToFind.Hexadecimal = True
        Me.NudValueToFind.Location = New System.Drawing.Point(243, 114)
        Me.NudValueToFind.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.NudValueToFind.Name = "NudValueToFind"
        Me.NudValueToFind.Size = New System.Drawing.Size(135, 19)
        Me.NudValueToFind.TabIndex = 62
        Me.NudValueToFind.Value = New Decimal(New Integer() {-1, 0, 0, 0})
        '
        'LblNupDown
        '
        Me.LblNupDown.AutoSize = True
        Me.LblNupDown.Location = New System.Drawing.Point(243, 94)
        Me.LblNupDown.Name = "LblNupDown"
        Me.LblNupDown.Size = New System.Drawing.Size(39, 13)
        Me.LblNupDown.TabIndex = 66
        Me.LblNupDown.Text = "Value"
        '
        'UsoSigned
        '
        Appearance18.FontData.BoldAsString = "False"
        Appearance18.FontData.Name = "Arial"
        Appearance18.FontData.SizeInPoints = 8.25!
        Appearance18.ForeColor = System.Drawing.Color.Green
        Me.UsoSigned.Appearance = Appearance18
        Me.UsoSigned.BackColor = System.Drawing.Color.Transparent
        Me.UsoSigned.BackColorInternal = System.Drawing.Color.Transparent
        Me.UsoSigned.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UsoSigned.CheckedIndex = 0
        Me.UsoSigned.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem17.DataValue = "Singed"
        ValueListItem17.DisplayText = "Singed"
        ValueListItem18.DataValue = "UnSinged"
        ValueListItem18.DisplayText = "UnSinged"
        Me.UsoSigned.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem17, ValueListItem18})
        Me.UsoSigned.ItemSpacingVertical = 5
        Me.UsoSigned.Location = New System.Drawing.Point(11, 31)
        Me.UsoSigned.Name = "UsoSigned"
        Me.UsoSigned.Size = New System.Drawing.Size(85, 55)
        Me.UsoSigned.TabIndex = 68
        Me.UsoSigned.Text = "Singed"
        Me.UsoSigned.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UosUnSignedNumberType
        '
        Appearance20.FontData.BoldAsString = "False"
        Appearance20.FontData.Name = "Arial"
        Appearance20.FontData.SizeInPoints = 8.25!
        Appearance20.ForeColor = System.Drawing.Color.Green
        Me.UosUnSignedNumberType.Appearance = Appearance20
        Me.UosUnSignedNumberType.BackColor = System.Drawing.Color.Transparent
        Me.UosUnSignedNumberType.BackColorInternal = System.Drawing.Color.Transparent
        Me.UosUnSignedNumberType.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UosUnSignedNumberType.CheckedIndex = 0
        Me.UosUnSignedNumberType.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem23.DataValue = "Uchar"
        ValueListItem23.DisplayText = "Uchar (8 Bits)"
        ValueListItem24.DataValue = "Word"
        ValueListItem24.DisplayText = "UInt16 (Word)"
        ValueListItem29.DataValue = "Int32"
        ValueListItem29.DisplayText = "UInt32(Long)"
        ValueListItem30.DataValue = "Ulong"
        ValueListItem30.DisplayText = "UInt64 (Ulong)"
        Me.UosUnSignedNumberType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem23, ValueListItem24, ValueListItem29, ValueListItem30})
        Me.UosUnSignedNumberType.ItemSpacingVertical = 5
        Me.UosUnSignedNumberType.Location = New System.Drawing.Point(102, 31)
        Me.UosUnSignedNumberType.Name = "UosUnSignedNumberType"
        Me.UosUnSignedNumberType.Size = New System.Drawing.Size(135, 105)
        Me.UosUnSignedNumberType.TabIndex = 70
        Me.UosUnSignedNumberType.Text = "Uchar (8 Bits)"
        Me.UosUnSignedNumberType.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'GBFindSequense
        '
        Me.GBFindSequense.Controls.Add(Me.Label5)
        Me.GBFindSequense.Controls.Add(Me.TBSequenceValue)
        Me.GBFindSequense.Location = New System.Drawing.Point(101, 21)
        Me.GBFindSequense.Name = "GBFindSequense"
        Me.GBFindSequense.Size = New System.Drawing.Size(542, 195)
        Me.GBFindSequense.TabIndex = 77
        Me.GBFindSequense.TabStop = False
        Me.GBFindSequense.Text = "Sequense"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 13)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "Sequense Value"
        '
        'TBSequenceValue
        '
        Me.TBSequenceValue.Location = New System.Drawing.Point(17, 51)
        Me.TBSequenceValue.Multiline = True
        Me.TBSequenceValue.Name = "TBSequenceValue"
        Me.TBSequenceValue.Size = New System.Drawing.Size(507, 122)
        Me.TBSequenceValue.TabIndex = 67
        '
        'GBFindStringValue
        '
        Me.GBFindStringValue.Controls.Add(Me.CBCaseSensetive)
        Me.GBFindStringValue.Controls.Add(Me.UosStringType)
        Me.GBFindStringValue.Controls.Add(Me.Label6)
        Me.GBFindStringValue.Controls.Add(Me.TBStringValue)
        Me.GBFindStringValue.Location = New System.Drawing.Point(101, 21)
        Me.GBFindStringValue.Name = "GBFindStringValue"
        Me.GBFindStringValue.Size = New System.Drawing.Size(542, 195)
        Me.GBFindStringValue.TabIndex = 79
        Me.GBFindStringValue.TabStop = False
        Me.GBFindStringValue.Text = "String"
        '
        'CBCaseSensetive
        '
        Me.CBCaseSensetive.AutoSize = True
        Me.CBCaseSensetive.Location = New System.Drawing.Point(382, 24)
        Me.CBCaseSensetive.Name = "CBCaseSensetive"
        Me.CBCaseSensetive.Size = New System.Drawing.Size(114, 17)
        Me.CBCaseSensetive.TabIndex = 71
        Me.CBCaseSensetive.Text = "Case Sensetive"
        Me.CBCaseSensetive.UseVisualStyleBackColor = True
        '
        'UosStringType
        '
        Appearance8.FontData.BoldAsString = "False"
        Appearance8.FontData.Name = "Arial"
        Appearance8.FontData.SizeInPoints = 8.25!
        Appearance8.ForeColor = System.Drawing.Color.Green
        Me.UosStringType.Appearance = Appearance8
        Me.UosStringType.BackColor = System.Drawing.Color.Transparent
        Me.UosStringType.BackColorInternal = System.Drawing.Color.Transparent
        Me.UosStringType.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UosStringType.CheckedIndex = 0
        Me.UosStringType.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem4.DataValue = "Text"
        ValueListItem4.DisplayText = "Text"
        ValueListItem19.DataValue = "Unicode"
        ValueListItem19.DisplayText = "Unicode"
        Me.UosStringType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem4, ValueListItem19})
        Me.UosStringType.ItemSpacingVertical = 5
        Me.UosStringType.Location = New System.Drawing.Point(17, 21)
        Me.UosStringType.Name = "UosStringType"
        Me.UosStringType.Size = New System.Drawing.Size(131, 30)
        Me.UosStringType.TabIndex = 70
        Me.UosStringType.Text = "Text"
        Me.UosStringType.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "String Value"
        '
        'TBStringValue
        '
        Me.TBStringValue.Location = New System.Drawing.Point(17, 79)
        Me.TBStringValue.Multiline = True
        Me.TBStringValue.Name = "TBStringValue"
        Me.TBStringValue.Size = New System.Drawing.Size(507, 94)
        Me.TBStringValue.TabIndex = 67
        '
        'GBFindAsciiValue
        '
        Me.GBFindAsciiValue.Controls.Add(Me.NudDecimalValue)
        Me.GBFindAsciiValue.Controls.Add(Me.Label8)
        Me.GBFindAsciiValue.Controls.Add(Me.Label9)
        Me.GBFindAsciiValue.Controls.Add(Me.TBAsciiValue)
        Me.GBFindAsciiValue.Controls.Add(Me.NudHexValue)
        Me.GBFindAsciiValue.Controls.Add(Me.Label10)
        Me.GBFindAsciiValue.Location = New System.Drawing.Point(101, 21)
        Me.GBFindAsciiValue.Name = "GBFindAsciiValue"
        Me.GBFindAsciiValue.Size = New System.Drawing.Size(542, 195)
        Me.GBFindAsciiValue.TabIndex = 73
        Me.GBFindAsciiValue.TabStop = False
        Me.GBFindAsciiValue.Text = "Ascii"
        '
        'NudDecimalValue
        '
        Me.NudDecimalValue.Location = New System.Drawing.Point(17, 144)
        Me.NudDecimalValue.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.NudDecimalValue.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.NudDecimalValue.Name = "NudDecimalValue"
        Me.NudDecimalValue.Size = New System.Drawing.Size(74, 19)
        Me.NudDecimalValue.TabIndex = 70
        Me.NudDecimalValue.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 124)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "Decimal Value"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 13)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "Ascii Value"
        '
        'TBAsciiValue
        '
        Me.TBAsciiValue.Location = New System.Drawing.Point(17, 51)
        Me.TBAsciiValue.Name = "TBAsciiValue"
        Me.TBAsciiValue.Size = New System.Drawing.Size(74, 19)
        Me.TBAsciiValue.TabIndex = 67
        '
        'NudHexValue
        '
        Me.NudHexValue.Hexadecimal = True
        Me.NudHexValue.Location = New System.Drawing.Point(17, 96)
        Me.NudHexValue.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.NudHexValue.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.NudHexValue.Name = "NudHexValue"
        Me.NudHexValue.Size = New System.Drawing.Size(74, 19)
        Me.NudHexValue.TabIndex = 62
        Me.NudHexValue.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 13)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "Hex Value"
        '
        'UBGoToAdrress
        '
        Me.UBGoToAdrress.Location = New System.Drawing.Point(602, 20)
        Me.UBGoToAdrress.Name = "UBGoToAdrress"
        Me.UBGoToAdrress.Size = New System.Drawing.Size(75, 23)
        Me.UBGoToAdrress.TabIndex = 65
        Me.UBGoToAdrress.Text = "Find Now"
        '
        'NudStartOffset
        '
        Me.NudStartOffset.Hexadecimal = True
        Me.NudStartOffset.Location = New System.Drawing.Point(18, 45)
        Me.NudStartOffset.Name = "NudStartOffset"
        Me.NudStartOffset.Size = New System.Drawing.Size(155, 19)
        Me.NudStartOffset.TabIndex = 72
        '
        'GBGoToOffset
        '
        Me.GBGoToOffset.Controls.Add(Me.UosHex_vs_decimal)
        Me.GBGoToOffset.Controls.Add(Me.GroupBox4)
        Me.GBGoToOffset.Controls.Add(Me.UosBlockVsOffset)
        Me.GBGoToOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBGoToOffset.ForeColor = System.Drawing.Color.Green
        Me.GBGoToOffset.Location = New System.Drawing.Point(6, 49)
        Me.GBGoToOffset.Name = "GBGoToOffset"
        Me.GBGoToOffset.Size = New System.Drawing.Size(681, 466)
        Me.GBGoToOffset.TabIndex = 68
        Me.GBGoToOffset.TabStop = False
        Me.GBGoToOffset.Text = "Go To.."
        '
        'UosHex_vs_decimal
        '
        Appearance10.FontData.BoldAsString = "False"
        Appearance10.FontData.Name = "Arial"
        Appearance10.FontData.SizeInPoints = 8.25!
        Appearance10.ForeColor = System.Drawing.Color.Green
        Me.UosHex_vs_decimal.Appearance = Appearance10
        Me.UosHex_vs_decimal.BackColor = System.Drawing.Color.Transparent
        Me.UosHex_vs_decimal.BackColorInternal = System.Drawing.Color.Transparent
        Me.UosHex_vs_decimal.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UosHex_vs_decimal.CheckedIndex = 0
        Me.UosHex_vs_decimal.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem5.DataValue = "Hex"
        ValueListItem5.DisplayText = "Hex"
        ValueListItem6.DataValue = "Decimal"
        ValueListItem6.DisplayText = "Decimal"
        Me.UosHex_vs_decimal.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem5, ValueListItem6})
        Me.UosHex_vs_decimal.ItemSpacingVertical = 5
        Me.UosHex_vs_decimal.Location = New System.Drawing.Point(165, 31)
        Me.UosHex_vs_decimal.Name = "UosHex_vs_decimal"
        Me.UosHex_vs_decimal.Size = New System.Drawing.Size(127, 30)
        Me.UosHex_vs_decimal.TabIndex = 71
        Me.UosHex_vs_decimal.Text = "Hex"
        Me.UosHex_vs_decimal.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.NudStartOffset)
        Me.GroupBox4.Location = New System.Drawing.Point(19, 67)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(652, 231)
        Me.GroupBox4.TabIndex = 70
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Go to Offset "
        '
        'UosBlockVsOffset
        '
        Appearance12.FontData.BoldAsString = "False"
        Appearance12.FontData.Name = "Arial"
        Appearance12.FontData.SizeInPoints = 8.25!
        Appearance12.ForeColor = System.Drawing.Color.Green
        Me.UosBlockVsOffset.Appearance = Appearance12
        Me.UosBlockVsOffset.BackColor = System.Drawing.Color.Transparent
        Me.UosBlockVsOffset.BackColorInternal = System.Drawing.Color.Transparent
        Me.UosBlockVsOffset.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UosBlockVsOffset.CheckedIndex = 0
        Me.UosBlockVsOffset.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem14.DataValue = "Offset"
        ValueListItem14.DisplayText = "Offset"
        ValueListItem21.DataValue = "Block"
        ValueListItem21.DisplayText = "Block"
        Me.UosBlockVsOffset.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem14, ValueListItem21})
        Me.UosBlockVsOffset.ItemSpacingVertical = 5
        Me.UosBlockVsOffset.Location = New System.Drawing.Point(19, 31)
        Me.UosBlockVsOffset.Name = "UosBlockVsOffset"
        Me.UosBlockVsOffset.Size = New System.Drawing.Size(127, 30)
        Me.UosBlockVsOffset.TabIndex = 69
        Me.UosBlockVsOffset.Text = "Offset"
        Me.UosBlockVsOffset.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'pnlSequenceContainer
        '
        Me.pnlSequenceContainer.AutoScroll = True
        Me.pnlSequenceContainer.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlSequenceContainer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlSequenceContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSequenceContainer.Controls.Add(Me.tbPartitionExpander)
        Me.pnlSequenceContainer.Controls.Add(Me.grpSequence)
        Me.pnlSequenceContainer.Location = New System.Drawing.Point(6, 516)
        Me.pnlSequenceContainer.Name = "pnlSequenceContainer"
        Me.pnlSequenceContainer.Size = New System.Drawing.Size(681, 196)
        Me.pnlSequenceContainer.TabIndex = 73
        '
        'tbPartitionExpander
        '
        Me.tbPartitionExpander.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.tbPartitionExpander.LargeChange = 1
        Me.tbPartitionExpander.Location = New System.Drawing.Point(101, 362)
        Me.tbPartitionExpander.Maximum = 100
        Me.tbPartitionExpander.MaximumSize = New System.Drawing.Size(0, 30)
        Me.tbPartitionExpander.MinimumSize = New System.Drawing.Size(0, 25)
        Me.tbPartitionExpander.Name = "tbPartitionExpander"
        Me.tbPartitionExpander.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbPartitionExpander.Size = New System.Drawing.Size(0, 30)
        Me.tbPartitionExpander.TabIndex = 8
        Me.tbPartitionExpander.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbPartitionExpander.Visible = False
        '
        'grpSequence
        '
        Me.grpSequence.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.HeaderLine
        Me.grpSequence.Controls.Add(Me.grpContainerDisk0)
        Me.grpSequence.ExpandedSize = New System.Drawing.Size(649, 94)
        Me.grpSequence.ExpansionIndicator = Infragistics.Win.Misc.GroupBoxExpansionIndicator.OutlookBar
        Me.grpSequence.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance14.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(216, Byte), Integer))
        Appearance14.BackColorDisabled = System.Drawing.Color.WhiteSmoke
        Appearance14.BackColorDisabled2 = System.Drawing.Color.WhiteSmoke
        Me.grpSequence.HeaderAppearance = Appearance14
        Me.grpSequence.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.BottomLeft
        Me.grpSequence.Location = New System.Drawing.Point(4, 3)
        Me.grpSequence.Name = "grpSequence"
        Me.grpSequence.Size = New System.Drawing.Size(649, 94)
        Me.grpSequence.TabIndex = 7
        Me.grpSequence.Text = " Sequence # 1"
        Me.grpSequence.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'grpContainerDisk0
        '
        Me.grpContainerDisk0.Controls.Add(Me.LblSerachfor)
        Me.grpContainerDisk0.Controls.Add(Me.LblFunction)
        Me.grpContainerDisk0.Controls.Add(Me.UBNext)
        Me.grpContainerDisk0.Controls.Add(Me.TBSequenceToFind)
        Me.grpContainerDisk0.Controls.Add(Me.LblThen)
        Me.grpContainerDisk0.Controls.Add(Me.CBSelectSequnce)
        Me.grpContainerDisk0.Controls.Add(Me.PnlSequenseDataType)
        Me.grpContainerDisk0.Controls.Add(Me.PnlSequenceSkip)
        Me.grpContainerDisk0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpContainerDisk0.Location = New System.Drawing.Point(3, 19)
        Me.grpContainerDisk0.Name = "grpContainerDisk0"
        Me.grpContainerDisk0.Size = New System.Drawing.Size(643, 72)
        Me.grpContainerDisk0.TabIndex = 0
        '
        'LblSerachfor
        '
        Me.LblSerachfor.AutoSize = True
        Me.LblSerachfor.BackColor = System.Drawing.Color.Transparent
        Me.LblSerachfor.Font = New System.Drawing.Font("Verdana", 7.5!, System.Drawing.FontStyle.Bold)
        Me.LblSerachfor.ForeColor = System.Drawing.Color.Green
        Me.LblSerachfor.Location = New System.Drawing.Point(262, 15)
        Me.LblSerachfor.Name = "LblSerachfor"
        Me.LblSerachfor.Size = New System.Drawing.Size(68, 12)
        Me.LblSerachfor.TabIndex = 76
        Me.LblSerachfor.Text = "Search for:"
        '
        'LblFunction
        '
        Me.LblFunction.AutoSize = True
        Me.LblFunction.BackColor = System.Drawing.Color.Transparent
        Me.LblFunction.Font = New System.Drawing.Font("Verdana", 7.5!, System.Drawing.FontStyle.Bold)
        Me.LblFunction.ForeColor = System.Drawing.Color.Green
        Me.LblFunction.Location = New System.Drawing.Point(5, 16)
        Me.LblFunction.Name = "LblFunction"
        Me.LblFunction.Size = New System.Drawing.Size(54, 12)
        Me.LblFunction.TabIndex = 71
        Me.LblFunction.Text = "Function"
        '
        'UBNext
        '
        Appearance22.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Appearance22.BorderColor = System.Drawing.Color.Green
        Me.UBNext.Appearance = Appearance22
        Me.UBNext.Location = New System.Drawing.Point(560, 35)
        Me.UBNext.Name = "UBNext"
        Me.UBNext.Size = New System.Drawing.Size(75, 23)
        Me.UBNext.TabIndex = 69
        Me.UBNext.Tag = "0"
        Me.UBNext.Text = "Next"
        '
        'TBSequenceToFind
        '
        Me.TBSequenceToFind.Location = New System.Drawing.Point(260, 35)
        Me.TBSequenceToFind.Name = "TBSequenceToFind"
        Me.TBSequenceToFind.ReadOnly = True
        Me.TBSequenceToFind.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.TBSequenceToFind.Size = New System.Drawing.Size(294, 21)
        Me.TBSequenceToFind.TabIndex = 68
        Me.TBSequenceToFind.Tag = "0"
        Me.TBSequenceToFind.WordWrap = False
        '
        'LblThen
        '
        Me.LblThen.AutoSize = True
        Me.LblThen.BackColor = System.Drawing.Color.Transparent
        Me.LblThen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblThen.Location = New System.Drawing.Point(560, 15)
        Me.LblThen.Name = "LblThen"
        Me.LblThen.Size = New System.Drawing.Size(35, 13)
        Me.LblThen.TabIndex = 3
        Me.LblThen.Text = "Then"
        '
        'CBSelectSequnce
        '
        Me.CBSelectSequnce.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBSelectSequnce.FormattingEnabled = True
        Me.CBSelectSequnce.Items.AddRange(New Object() {"Find", "Skip", "Start"})
        Me.CBSelectSequnce.Location = New System.Drawing.Point(3, 37)
        Me.CBSelectSequnce.Name = "CBSelectSequnce"
        Me.CBSelectSequnce.Size = New System.Drawing.Size(101, 21)
        Me.CBSelectSequnce.TabIndex = 2
        Me.CBSelectSequnce.Tag = "0"
        '
        'PnlSequenseDataType
        '
        Me.PnlSequenseDataType.BackColor = System.Drawing.Color.White
        Me.PnlSequenseDataType.Controls.Add(Me.LblDataType)
        Me.PnlSequenseDataType.Controls.Add(Me.CBSequenceType)
        Me.PnlSequenseDataType.Location = New System.Drawing.Point(111, 7)
        Me.PnlSequenseDataType.Name = "PnlSequenseDataType"
        Me.PnlSequenseDataType.Size = New System.Drawing.Size(143, 55)
        Me.PnlSequenseDataType.TabIndex = 75
        '
        'LblDataType
        '
        Me.LblDataType.AutoSize = True
        Me.LblDataType.BackColor = System.Drawing.Color.Transparent
        Me.LblDataType.Font = New System.Drawing.Font("Verdana", 7.5!, System.Drawing.FontStyle.Bold)
        Me.LblDataType.ForeColor = System.Drawing.Color.Green
        Me.LblDataType.Location = New System.Drawing.Point(6, 9)
        Me.LblDataType.Name = "LblDataType"
        Me.LblDataType.Size = New System.Drawing.Size(63, 12)
        Me.LblDataType.TabIndex = 73
        Me.LblDataType.Text = "Data Type"
        '
        'CBSequenceType
        '
        Me.CBSequenceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBSequenceType.FormattingEnabled = True
        Me.CBSequenceType.Items.AddRange(New Object() {"Value", "String"})
        Me.CBSequenceType.Location = New System.Drawing.Point(3, 28)
        Me.CBSequenceType.Name = "CBSequenceType"
        Me.CBSequenceType.Size = New System.Drawing.Size(102, 21)
        Me.CBSequenceType.TabIndex = 4
        Me.CBSequenceType.Tag = "0"
        '
        'PnlSequenceSkip
        '
        Me.PnlSequenceSkip.BackColor = System.Drawing.Color.White
        Me.PnlSequenceSkip.Controls.Add(Me.LblDataSize)
        Me.PnlSequenceSkip.Controls.Add(Me.LblSkipNumber)
        Me.PnlSequenceSkip.Controls.Add(Me.CBSequencsedataSize)
        Me.PnlSequenceSkip.Controls.Add(Me.NudSkipCounter)
        Me.PnlSequenceSkip.Location = New System.Drawing.Point(111, 7)
        Me.PnlSequenceSkip.Name = "PnlSequenceSkip"
        Me.PnlSequenceSkip.Size = New System.Drawing.Size(143, 55)
        Me.PnlSequenceSkip.TabIndex = 73
        '
        'LblDataSize
        '
        Me.LblDataSize.AutoSize = True
        Me.LblDataSize.BackColor = System.Drawing.Color.Transparent
        Me.LblDataSize.Font = New System.Drawing.Font("Verdana", 7.5!, System.Drawing.FontStyle.Bold)
        Me.LblDataSize.ForeColor = System.Drawing.Color.Green
        Me.LblDataSize.Location = New System.Drawing.Point(3, 9)
        Me.LblDataSize.Name = "LblDataSize"
        Me.LblDataSize.Size = New System.Drawing.Size(59, 12)
        Me.LblDataSize.TabIndex = 73
        Me.LblDataSize.Text = "Data Size"
        '
        'LblSkipNumber
        '
        Me.LblSkipNumber.AutoSize = True
        Me.LblSkipNumber.BackColor = System.Drawing.Color.Transparent
        Me.LblSkipNumber.Font = New System.Drawing.Font("Verdana", 7.5!, System.Drawing.FontStyle.Bold)
        Me.LblSkipNumber.ForeColor = System.Drawing.Color.Green
        Me.LblSkipNumber.Location = New System.Drawing.Point(92, 10)
        Me.LblSkipNumber.Name = "LblSkipNumber"
        Me.LblSkipNumber.Size = New System.Drawing.Size(14, 12)
        Me.LblSkipNumber.TabIndex = 72
        Me.LblSkipNumber.Text = "#"
        '
        'CBSequencsedataSize
        '
        Me.CBSequencsedataSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBSequencsedataSize.FormattingEnabled = True
        Me.CBSequencsedataSize.Items.AddRange(New Object() {"Byte", "Word", "Dword", "Quad"})
        Me.CBSequencsedataSize.Location = New System.Drawing.Point(3, 28)
        Me.CBSequencsedataSize.Name = "CBSequencsedataSize"
        Me.CBSequencsedataSize.Size = New System.Drawing.Size(74, 21)
        Me.CBSequencsedataSize.TabIndex = 71
        Me.CBSequencsedataSize.Tag = "0"
        '
        'NudSkipCounter
        '
        Me.NudSkipCounter.Location = New System.Drawing.Point(92, 29)
        Me.NudSkipCounter.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NudSkipCounter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudSkipCounter.Name = "NudSkipCounter"
        Me.NudSkipCounter.Size = New System.Drawing.Size(48, 21)
        Me.NudSkipCounter.TabIndex = 70
        Me.NudSkipCounter.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'HexEditor_Functions
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(692, 714)
        Me.Controls.Add(Me.pnlSequenceContainer)
        Me.Controls.Add(Me.UBGoToAdrress)
        Me.Controls.Add(Me.GBSerachValue)
        Me.Controls.Add(Me.GBGoToOffset)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "HexEditor_Functions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form1"
        Me.GBSerachValue.ResumeLayout(False)
        Me.GBSerachValue.PerformLayout()
        CType(Me.UltraColorPicker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UoValueTypes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GBParameters.ResumeLayout(False)
        CType(Me.NudNumberOfOccurances, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UosOccurances, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UosHexVsDecimal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBFindHexValue.ResumeLayout(False)
        Me.GBFindHexValue.PerformLayout()
        CType(Me.UosSignedNumberType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudValueToFind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UsoSigned, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UosUnSignedNumberType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBFindSequense.ResumeLayout(False)
        Me.GBFindSequense.PerformLayout()
        Me.GBFindStringValue.ResumeLayout(False)
        Me.GBFindStringValue.PerformLayout()
        CType(Me.UosStringType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBFindAsciiValue.ResumeLayout(False)
        Me.GBFindAsciiValue.PerformLayout()
        CType(Me.NudDecimalValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudHexValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudStartOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBGoToOffset.ResumeLayout(False)
        CType(Me.UosHex_vs_decimal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.UosBlockVsOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSequenceContainer.ResumeLayout(False)
        Me.pnlSequenceContainer.PerformLayout()
        CType(Me.tbPartitionExpander, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpSequence, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSequence.ResumeLayout(False)
        Me.grpContainerDisk0.ResumeLayout(False)
        Me.grpContainerDisk0.PerformLayout()
        Me.PnlSequenseDataType.ResumeLayout(False)
        Me.PnlSequenseDataType.PerformLayout()
        Me.PnlSequenceSkip.ResumeLayout(False)
        Me.PnlSequenceSkip.PerformLayout()
        CType(Me.NudSkipCounter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBSerachValue As System.Windows.Forms.GroupBox
    Friend WithEvents UosHexVsDecimal As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents LblNupDown As System.Windows.Forms.Label
    Friend WithEvents UBGoToAdrress As Infragistics.Win.Misc.UltraButton
    Friend WithEvents NudValueToFind As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudStartOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents UosSignedNumberType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UsoSigned As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UoValueTypes As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents GBFindSequense As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TBSequenceValue As System.Windows.Forms.TextBox
    Friend WithEvents GBFindAsciiValue As System.Windows.Forms.GroupBox
    Friend WithEvents NudDecimalValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TBAsciiValue As System.Windows.Forms.TextBox
    Friend WithEvents NudHexValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GBFindHexValue As System.Windows.Forms.GroupBox
    Friend WithEvents GBParameters As System.Windows.Forms.GroupBox
    Friend WithEvents NudNumberOfOccurances As System.Windows.Forms.NumericUpDown
    Friend WithEvents UosOccurances As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents GBGoToOffset As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents UosBlockVsOffset As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents CBGenerareReport As System.Windows.Forms.CheckBox
    Friend WithEvents CBSearchReportName As System.Windows.Forms.ComboBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents UltraColorPicker As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UosUnSignedNumberType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents GBFindStringValue As System.Windows.Forms.GroupBox
    Friend WithEvents CBCaseSensetive As System.Windows.Forms.CheckBox
    Friend WithEvents UosStringType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TBStringValue As System.Windows.Forms.TextBox
    Friend WithEvents pnlSequenceContainer As System.Windows.Forms.Panel
    Friend WithEvents tbPartitionExpander As System.Windows.Forms.TrackBar
    Friend WithEvents grpSequence As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents grpContainerDisk0 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents LblThen As System.Windows.Forms.Label
    Friend WithEvents CBSelectSequnce As System.Windows.Forms.ComboBox
    Friend WithEvents TBSequenceToFind As System.Windows.Forms.TextBox
    Friend WithEvents UBNext As Infragistics.Win.Misc.UltraButton
    Friend WithEvents NudSkipCounter As System.Windows.Forms.NumericUpDown
    Friend WithEvents PnlSequenceSkip As System.Windows.Forms.Panel
    Friend WithEvents LblSkipNumber As System.Windows.Forms.Label
    Friend WithEvents CBSequencsedataSize As System.Windows.Forms.ComboBox
    Friend WithEvents LblFunction As System.Windows.Forms.Label
    Friend WithEvents PnlSequenseDataType As System.Windows.Forms.Panel
    Friend WithEvents LblDataType As System.Windows.Forms.Label
    Friend WithEvents CBSequenceType As System.Windows.Forms.ComboBox
    Friend WithEvents LblSerachfor As System.Windows.Forms.Label
    Friend WithEvents LblDataSize As System.Windows.Forms.Label
    Friend WithEvents UosHex_vs_decimal As Infragistics.Win.UltraWinEditors.UltraOptionSet

End Class
