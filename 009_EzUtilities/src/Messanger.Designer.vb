<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Messanger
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.PanelMessagesEditor = New System.Windows.Forms.Panel
        Me.LblBoddyError = New System.Windows.Forms.Label
        Me.TBMessageBoddy = New System.Windows.Forms.RichTextBox
        Me.CBMessageID = New System.Windows.Forms.ComboBox
        Me.btnBack = New Infragistics.Win.Misc.UltraButton
        Me.btnNext = New Infragistics.Win.Misc.UltraButton
        Me.Label36 = New System.Windows.Forms.Label
        Me.TBTotalMessages = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.GBLinkLableInfo = New System.Windows.Forms.GroupBox
        Me.LblLinkURLError = New System.Windows.Forms.Label
        Me.LblLinkTextError = New System.Windows.Forms.Label
        Me.TBLinkURL = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.TBLinkText = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.osVisibilty = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.Label34 = New System.Windows.Forms.Label
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.MessageTimePicker = New System.Windows.Forms.DateTimePicker
        Me.OsMessageExceutionTime = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.osMessageStyle = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UBRestoreTypes = New Infragistics.Win.Misc.UltraGroupBox
        Me.CBMessageType = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMessagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.PanelMessagesEditor.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        Me.GBLinkLableInfo.SuspendLayout()
        CType(Me.osVisibilty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.OsMessageExceutionTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.osMessageStyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UBRestoreTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UBRestoreTypes.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelMessagesEditor
        '
        Me.PanelMessagesEditor.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelMessagesEditor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelMessagesEditor.Controls.Add(Me.LblBoddyError)
        Me.PanelMessagesEditor.Controls.Add(Me.TBMessageBoddy)
        Me.PanelMessagesEditor.Controls.Add(Me.CBMessageID)
        Me.PanelMessagesEditor.Controls.Add(Me.btnBack)
        Me.PanelMessagesEditor.Controls.Add(Me.btnNext)
        Me.PanelMessagesEditor.Controls.Add(Me.Label36)
        Me.PanelMessagesEditor.Controls.Add(Me.TBTotalMessages)
        Me.PanelMessagesEditor.Controls.Add(Me.Label1)
        Me.PanelMessagesEditor.Controls.Add(Me.UltraGroupBox3)
        Me.PanelMessagesEditor.Controls.Add(Me.Label34)
        Me.PanelMessagesEditor.Controls.Add(Me.UltraGroupBox2)
        Me.PanelMessagesEditor.Controls.Add(Me.UltraGroupBox1)
        Me.PanelMessagesEditor.Controls.Add(Me.UBRestoreTypes)
        Me.PanelMessagesEditor.Controls.Add(Me.Label35)
        Me.PanelMessagesEditor.Controls.Add(Me.Label40)
        Me.PanelMessagesEditor.Controls.Add(Me.MenuStrip1)
        Me.PanelMessagesEditor.ForeColor = System.Drawing.Color.Blue
        Me.PanelMessagesEditor.Location = New System.Drawing.Point(0, 0)
        Me.PanelMessagesEditor.Name = "PanelMessagesEditor"
        Me.PanelMessagesEditor.Size = New System.Drawing.Size(729, 623)
        Me.PanelMessagesEditor.TabIndex = 157
        '
        'LblBoddyError
        '
        Me.LblBoddyError.AutoSize = True
        Me.LblBoddyError.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBoddyError.ForeColor = System.Drawing.Color.Red
        Me.LblBoddyError.Location = New System.Drawing.Point(368, 444)
        Me.LblBoddyError.Name = "LblBoddyError"
        Me.LblBoddyError.Size = New System.Drawing.Size(13, 15)
        Me.LblBoddyError.TabIndex = 198
        Me.LblBoddyError.Text = "*"
        '
        'TBMessageBoddy
        '
        Me.TBMessageBoddy.Location = New System.Drawing.Point(19, 443)
        Me.TBMessageBoddy.Name = "TBMessageBoddy"
        Me.TBMessageBoddy.Size = New System.Drawing.Size(343, 127)
        Me.TBMessageBoddy.TabIndex = 197
        '
        'CBMessageID
        '
        Me.CBMessageID.FormattingEnabled = True
        Me.CBMessageID.Location = New System.Drawing.Point(264, 51)
        Me.CBMessageID.Name = "CBMessageID"
        Me.CBMessageID.Size = New System.Drawing.Size(228, 21)
        Me.CBMessageID.TabIndex = 196
        '
        'btnBack
        '
        Me.btnBack.AcceptsFocus = False
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance1.BackColorDisabled = System.Drawing.Color.Silver
        Appearance1.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance1.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        Appearance1.BorderColor = System.Drawing.Color.Black
        Appearance1.ForeColor = System.Drawing.Color.White
        Appearance1.ForeColorDisabled = System.Drawing.Color.White
        Me.btnBack.Appearance = Appearance1
        Me.btnBack.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.btnBack.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnBack.HotTrackAppearance = Appearance4
        Me.btnBack.Location = New System.Drawing.Point(530, 42)
        Me.btnBack.Name = "btnBack"
        Appearance44.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnBack.PressedAppearance = Appearance44
        Me.btnBack.Size = New System.Drawing.Size(81, 35)
        Me.btnBack.TabIndex = 195
        Me.btnBack.Text = "<< Back"
        Me.btnBack.UseAppStyling = False
        Me.btnBack.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnBack.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnNext
        '
        Me.btnNext.AcceptsFocus = False
        Appearance45.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance45.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Appearance45.BackColorDisabled = System.Drawing.Color.Silver
        Appearance45.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance45.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        Appearance45.BorderColor = System.Drawing.Color.Black
        Appearance45.ForeColor = System.Drawing.Color.White
        Appearance45.ForeColorDisabled = System.Drawing.Color.White
        Me.btnNext.Appearance = Appearance45
        Me.btnNext.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.btnNext.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance46.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.btnNext.HotTrackAppearance = Appearance46
        Me.btnNext.Location = New System.Drawing.Point(634, 42)
        Me.btnNext.Name = "btnNext"
        Appearance47.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.btnNext.PressedAppearance = Appearance47
        Me.btnNext.Size = New System.Drawing.Size(80, 35)
        Me.btnNext.TabIndex = 194
        Me.btnNext.Text = "Next >>"
        Me.btnNext.UseAppStyling = False
        Me.btnNext.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.btnNext.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(262, 31)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(74, 13)
        Me.Label36.TabIndex = 77
        Me.Label36.Text = "Message ID"
        '
        'TBTotalMessages
        '
        Me.TBTotalMessages.BackColor = System.Drawing.Color.White
        Me.TBTotalMessages.Location = New System.Drawing.Point(23, 50)
        Me.TBTotalMessages.Name = "TBTotalMessages"
        Me.TBTotalMessages.ReadOnly = True
        Me.TBTotalMessages.Size = New System.Drawing.Size(93, 20)
        Me.TBTotalMessages.TabIndex = 76
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(20, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "Total Messages"
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.BorderStyle = CType(13, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Appearance48.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.UltraGroupBox3.ContentAreaAppearance = Appearance48
        Me.UltraGroupBox3.Controls.Add(Me.GBLinkLableInfo)
        Me.UltraGroupBox3.Controls.Add(Me.Label39)
        Me.UltraGroupBox3.Controls.Add(Me.osVisibilty)
        Me.UltraGroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance53.ForeColor = System.Drawing.Color.Navy
        Me.UltraGroupBox3.HeaderAppearance = Appearance53
        Me.UltraGroupBox3.Location = New System.Drawing.Point(262, 92)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(458, 202)
        Me.UltraGroupBox3.TabIndex = 73
        Me.UltraGroupBox3.Text = "Message Link Info"
        Me.UltraGroupBox3.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'GBLinkLableInfo
        '
        Me.GBLinkLableInfo.Controls.Add(Me.LblLinkURLError)
        Me.GBLinkLableInfo.Controls.Add(Me.LblLinkTextError)
        Me.GBLinkLableInfo.Controls.Add(Me.TBLinkURL)
        Me.GBLinkLableInfo.Controls.Add(Me.Label38)
        Me.GBLinkLableInfo.Controls.Add(Me.Label37)
        Me.GBLinkLableInfo.Controls.Add(Me.TBLinkText)
        Me.GBLinkLableInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBLinkLableInfo.ForeColor = System.Drawing.Color.Red
        Me.GBLinkLableInfo.Location = New System.Drawing.Point(9, 50)
        Me.GBLinkLableInfo.Name = "GBLinkLableInfo"
        Me.GBLinkLableInfo.Size = New System.Drawing.Size(443, 137)
        Me.GBLinkLableInfo.TabIndex = 197
        Me.GBLinkLableInfo.TabStop = False
        '
        'LblLinkURLError
        '
        Me.LblLinkURLError.AutoSize = True
        Me.LblLinkURLError.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLinkURLError.Location = New System.Drawing.Point(423, 75)
        Me.LblLinkURLError.Name = "LblLinkURLError"
        Me.LblLinkURLError.Size = New System.Drawing.Size(13, 15)
        Me.LblLinkURLError.TabIndex = 79
        Me.LblLinkURLError.Text = "*"
        '
        'LblLinkTextError
        '
        Me.LblLinkTextError.AutoSize = True
        Me.LblLinkTextError.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLinkTextError.Location = New System.Drawing.Point(423, 32)
        Me.LblLinkTextError.Name = "LblLinkTextError"
        Me.LblLinkTextError.Size = New System.Drawing.Size(13, 15)
        Me.LblLinkTextError.TabIndex = 78
        Me.LblLinkTextError.Text = "*"
        '
        'TBLinkURL
        '
        Me.TBLinkURL.BackColor = System.Drawing.Color.White
        Me.TBLinkURL.Location = New System.Drawing.Point(6, 72)
        Me.TBLinkURL.Multiline = True
        Me.TBLinkURL.Name = "TBLinkURL"
        Me.TBLinkURL.ReadOnly = True
        Me.TBLinkURL.Size = New System.Drawing.Size(413, 54)
        Me.TBLinkURL.TabIndex = 76
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(6, 54)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(32, 13)
        Me.Label38.TabIndex = 77
        Me.Label38.Text = "URL"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(6, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(32, 13)
        Me.Label37.TabIndex = 75
        Me.Label37.Text = "Text"
        '
        'TBLinkText
        '
        Me.TBLinkText.BackColor = System.Drawing.Color.White
        Me.TBLinkText.Location = New System.Drawing.Point(6, 32)
        Me.TBLinkText.Name = "TBLinkText"
        Me.TBLinkText.ReadOnly = True
        Me.TBLinkText.Size = New System.Drawing.Size(413, 22)
        Me.TBLinkText.TabIndex = 74
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(6, 26)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(50, 13)
        Me.Label39.TabIndex = 79
        Me.Label39.Text = "Visibilty"
        '
        'osVisibilty
        '
        Appearance50.FontData.BoldAsString = "False"
        Appearance50.FontData.Name = "Verdana"
        Appearance50.FontData.SizeInPoints = 8.25!
        Appearance50.ForeColor = System.Drawing.Color.MidnightBlue
        Me.osVisibilty.Appearance = Appearance50
        Me.osVisibilty.BackColor = System.Drawing.Color.Transparent
        Me.osVisibilty.BackColorInternal = System.Drawing.Color.Transparent
        Me.osVisibilty.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.osVisibilty.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem1.DataValue = "Yes"
        ValueListItem1.DisplayText = "Yes"
        ValueListItem2.DataValue = "No"
        ValueListItem2.DisplayText = "No"
        Me.osVisibilty.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.osVisibilty.ItemSpacingVertical = 5
        Me.osVisibilty.Location = New System.Drawing.Point(62, 24)
        Me.osVisibilty.Name = "osVisibilty"
        Me.osVisibilty.Size = New System.Drawing.Size(90, 20)
        Me.osVisibilty.TabIndex = 78
        Me.osVisibilty.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(20, 427)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(100, 13)
        Me.Label34.TabIndex = 72
        Me.Label34.Text = "Message Boddy:"
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.BorderStyle = CType(13, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Appearance51.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.UltraGroupBox2.ContentAreaAppearance = Appearance51
        Me.UltraGroupBox2.Controls.Add(Me.MessageTimePicker)
        Me.UltraGroupBox2.Controls.Add(Me.OsMessageExceutionTime)
        Me.UltraGroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance8.ForeColor = System.Drawing.Color.Navy
        Me.UltraGroupBox2.HeaderAppearance = Appearance8
        Me.UltraGroupBox2.Location = New System.Drawing.Point(19, 309)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(443, 113)
        Me.UltraGroupBox2.TabIndex = 60
        Me.UltraGroupBox2.Text = "Message Ecxcution Time"
        Me.UltraGroupBox2.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'MessageTimePicker
        '
        Me.MessageTimePicker.Location = New System.Drawing.Point(229, 43)
        Me.MessageTimePicker.Name = "MessageTimePicker"
        Me.MessageTimePicker.Size = New System.Drawing.Size(200, 20)
        Me.MessageTimePicker.TabIndex = 61
        '
        'OsMessageExceutionTime
        '
        Appearance52.FontData.BoldAsString = "False"
        Appearance52.FontData.Name = "Verdana"
        Appearance52.FontData.SizeInPoints = 8.25!
        Appearance52.ForeColor = System.Drawing.Color.MidnightBlue
        Me.OsMessageExceutionTime.Appearance = Appearance52
        Me.OsMessageExceutionTime.BackColor = System.Drawing.Color.Transparent
        Me.OsMessageExceutionTime.BackColorInternal = System.Drawing.Color.Transparent
        Me.OsMessageExceutionTime.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.OsMessageExceutionTime.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem3.DataValue = "Immediately"
        ValueListItem3.DisplayText = "Immediately"
        ValueListItem4.DataValue = "Scheduled"
        ValueListItem4.DisplayText = "Scheduled"
        ValueListItem5.DataValue = "Application Startup"
        ValueListItem5.DisplayText = "Application Startup"
        ValueListItem6.DataValue = "Application Closing"
        ValueListItem6.DisplayText = "Application Closing"
        Me.OsMessageExceutionTime.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem3, ValueListItem4, ValueListItem5, ValueListItem6})
        Me.OsMessageExceutionTime.ItemSpacingVertical = 5
        Me.OsMessageExceutionTime.Location = New System.Drawing.Point(9, 25)
        Me.OsMessageExceutionTime.Name = "OsMessageExceutionTime"
        Me.OsMessageExceutionTime.Size = New System.Drawing.Size(142, 82)
        Me.OsMessageExceutionTime.TabIndex = 51
        Me.OsMessageExceutionTime.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.BorderStyle = CType(13, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Appearance54.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance54
        Me.UltraGroupBox1.Controls.Add(Me.osMessageStyle)
        Me.UltraGroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance2.ForeColor = System.Drawing.Color.Navy
        Me.UltraGroupBox1.HeaderAppearance = Appearance2
        Me.UltraGroupBox1.Location = New System.Drawing.Point(19, 195)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(214, 96)
        Me.UltraGroupBox1.TabIndex = 59
        Me.UltraGroupBox1.Text = "Message Style"
        Me.UltraGroupBox1.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'osMessageStyle
        '
        Appearance3.FontData.BoldAsString = "False"
        Appearance3.FontData.Name = "Verdana"
        Appearance3.FontData.SizeInPoints = 8.25!
        Appearance3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.osMessageStyle.Appearance = Appearance3
        Me.osMessageStyle.BackColor = System.Drawing.Color.Transparent
        Me.osMessageStyle.BackColorInternal = System.Drawing.Color.Transparent
        Me.osMessageStyle.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.osMessageStyle.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007RadioButtonGlyphInfo
        ValueListItem7.DataValue = "Silent"
        ValueListItem7.DisplayText = "Silent"
        ValueListItem8.DataValue = "Interactive"
        ValueListItem8.DisplayText = "Interactive"
        Me.osMessageStyle.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem7, ValueListItem8})
        Me.osMessageStyle.ItemSpacingVertical = 5
        Me.osMessageStyle.Location = New System.Drawing.Point(9, 25)
        Me.osMessageStyle.Name = "osMessageStyle"
        Me.osMessageStyle.Size = New System.Drawing.Size(173, 61)
        Me.osMessageStyle.TabIndex = 51
        Me.osMessageStyle.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UBRestoreTypes
        '
        Me.UBRestoreTypes.BorderStyle = CType(13, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Appearance55.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.UBRestoreTypes.ContentAreaAppearance = Appearance55
        Me.UBRestoreTypes.Controls.Add(Me.CBMessageType)
        Me.UBRestoreTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBRestoreTypes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance56.ForeColor = System.Drawing.Color.Navy
        Me.UBRestoreTypes.HeaderAppearance = Appearance56
        Me.UBRestoreTypes.Location = New System.Drawing.Point(19, 109)
        Me.UBRestoreTypes.Name = "UBRestoreTypes"
        Me.UBRestoreTypes.Size = New System.Drawing.Size(214, 62)
        Me.UBRestoreTypes.TabIndex = 58
        Me.UBRestoreTypes.Text = "Message Type"
        Me.UBRestoreTypes.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'CBMessageType
        '
        Me.CBMessageType.FormattingEnabled = True
        Me.CBMessageType.Items.AddRange(New Object() {"Advisory", "Comercial", "Fraud"})
        Me.CBMessageType.Location = New System.Drawing.Point(9, 28)
        Me.CBMessageType.Name = "CBMessageType"
        Me.CBMessageType.Size = New System.Drawing.Size(145, 21)
        Me.CBMessageType.TabIndex = 197
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(355, 35)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(0, 13)
        Me.Label35.TabIndex = 46
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(355, 62)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(0, 13)
        Me.Label40.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(725, 24)
        Me.MenuStrip1.TabIndex = 74
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewMessageToolStripMenuItem, Me.ViewMessagesToolStripMenuItem, Me.DeleteMessageToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'NewMessageToolStripMenuItem
        '
        Me.NewMessageToolStripMenuItem.Name = "NewMessageToolStripMenuItem"
        Me.NewMessageToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NewMessageToolStripMenuItem.Text = "New Message"
        '
        'ViewMessagesToolStripMenuItem
        '
        Me.ViewMessagesToolStripMenuItem.Name = "ViewMessagesToolStripMenuItem"
        Me.ViewMessagesToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ViewMessagesToolStripMenuItem.Text = "View Messages"
        '
        'DeleteMessageToolStripMenuItem
        '
        Me.DeleteMessageToolStripMenuItem.Name = "DeleteMessageToolStripMenuItem"
        Me.DeleteMessageToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DeleteMessageToolStripMenuItem.Text = "Delete Message"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Messanger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(730, 622)
        Me.Controls.Add(Me.PanelMessagesEditor)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Messanger"
        Me.Text = "Messanger"
        Me.PanelMessagesEditor.ResumeLayout(False)
        Me.PanelMessagesEditor.PerformLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        Me.GBLinkLableInfo.ResumeLayout(False)
        Me.GBLinkLableInfo.PerformLayout()
        CType(Me.osVisibilty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.OsMessageExceutionTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.osMessageStyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UBRestoreTypes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UBRestoreTypes.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelMessagesEditor As System.Windows.Forms.Panel
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents osVisibilty As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TBLinkURL As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TBLinkText As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents MessageTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents OsMessageExceutionTime As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents osMessageStyle As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UBRestoreTypes As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TBTotalMessages As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewMessageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMessagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMessageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNext As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnBack As Infragistics.Win.Misc.UltraButton
    Friend WithEvents CBMessageID As System.Windows.Forms.ComboBox
    Friend WithEvents GBLinkLableInfo As System.Windows.Forms.GroupBox
    Friend WithEvents TBMessageBoddy As System.Windows.Forms.RichTextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LblBoddyError As System.Windows.Forms.Label
    Friend WithEvents LblLinkURLError As System.Windows.Forms.Label
    Friend WithEvents LblLinkTextError As System.Windows.Forms.Label
    Friend WithEvents CBMessageType As System.Windows.Forms.ComboBox
End Class
