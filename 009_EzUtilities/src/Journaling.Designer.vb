<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Journaling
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
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.PanelSelectRestoreTypeAndData = New System.Windows.Forms.Panel
        Me.UBMonthCalander = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraMonthViewMulti1 = New Infragistics.Win.UltraWinSchedule.UltraMonthViewMulti
        Me.UCalendarRestoerPointInfo = New Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(Me.components)
        Me.UltraCalendarRestorePointsLook = New Infragistics.Win.UltraWinSchedule.UltraCalendarLook(Me.components)
        Me.TBRestorePointDescription = New System.Windows.Forms.TextBox
        Me.LBSelectedDateRestorePointsList = New System.Windows.Forms.ListBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.CBFileName = New System.Windows.Forms.ComboBox
        Me.LblCalanderHedear = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.LblRestoreTime = New System.Windows.Forms.Label
        Me.CBRestorePointDate = New System.Windows.Forms.ComboBox
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar
        Me.Label30 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PanelSelectRestoreTypeAndData.SuspendLayout()
        CType(Me.UBMonthCalander, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UBMonthCalander.SuspendLayout()
        CType(Me.UltraMonthViewMulti1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelSelectRestoreTypeAndData
        '
        Me.PanelSelectRestoreTypeAndData.BackColor = System.Drawing.Color.White
        Me.PanelSelectRestoreTypeAndData.Controls.Add(Me.UBMonthCalander)
        Me.PanelSelectRestoreTypeAndData.Controls.Add(Me.Label30)
        Me.PanelSelectRestoreTypeAndData.Location = New System.Drawing.Point(1, 0)
        Me.PanelSelectRestoreTypeAndData.Name = "PanelSelectRestoreTypeAndData"
        Me.PanelSelectRestoreTypeAndData.Size = New System.Drawing.Size(644, 365)
        Me.PanelSelectRestoreTypeAndData.TabIndex = 159
        '
        'UBMonthCalander
        '
        Me.UBMonthCalander.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rounded6
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.UBMonthCalander.ContentAreaAppearance = Appearance1
        Me.UBMonthCalander.Controls.Add(Me.Label1)
        Me.UBMonthCalander.Controls.Add(Me.CBRestorePointDate)
        Me.UBMonthCalander.Controls.Add(Me.TextBox1)
        Me.UBMonthCalander.Controls.Add(Me.UltraMonthViewMulti1)
        Me.UBMonthCalander.Controls.Add(Me.TBRestorePointDescription)
        Me.UBMonthCalander.Controls.Add(Me.LBSelectedDateRestorePointsList)
        Me.UBMonthCalander.Controls.Add(Me.Label38)
        Me.UBMonthCalander.Controls.Add(Me.CBFileName)
        Me.UBMonthCalander.Controls.Add(Me.LblCalanderHedear)
        Me.UBMonthCalander.Controls.Add(Me.Label18)
        Me.UBMonthCalander.Controls.Add(Me.LblRestoreTime)
        Me.UBMonthCalander.Controls.Add(Me.MonthCalendar)
        Me.UBMonthCalander.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBMonthCalander.ForeColor = System.Drawing.Color.Blue
        Appearance2.ForeColor = System.Drawing.Color.Blue
        Me.UBMonthCalander.HeaderAppearance = Appearance2
        Me.UBMonthCalander.Location = New System.Drawing.Point(18, 43)
        Me.UBMonthCalander.Name = "UBMonthCalander"
        Me.UBMonthCalander.Size = New System.Drawing.Size(608, 316)
        Me.UBMonthCalander.TabIndex = 56
        Me.UBMonthCalander.Text = "Journaling Reconstrction Wizard"
        Me.UBMonthCalander.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'UltraMonthViewMulti1
        '
        Me.UltraMonthViewMulti1.AllowWeekSelection = False
        Me.UltraMonthViewMulti1.BackColor = System.Drawing.SystemColors.Window
        Me.UltraMonthViewMulti1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.UltraMonthViewMulti1.BorderStyleCalendar = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.UltraMonthViewMulti1.BorderStyleDay = Infragistics.Win.UIElementBorderStyle.Rounded3
        Me.UltraMonthViewMulti1.BorderStyleMonthHeader = Infragistics.Win.UIElementBorderStyle.Rounded3
        Me.UltraMonthViewMulti1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VistaButton
        Me.UltraMonthViewMulti1.CalendarInfo = Me.UCalendarRestoerPointInfo
        Me.UltraMonthViewMulti1.CalendarLook = Me.UltraCalendarRestorePointsLook
        Me.UltraMonthViewMulti1.Location = New System.Drawing.Point(24, 41)
        Me.UltraMonthViewMulti1.Name = "UltraMonthViewMulti1"
        Me.UltraMonthViewMulti1.Size = New System.Drawing.Size(181, 169)
        Me.UltraMonthViewMulti1.TabIndex = 71
        Me.UltraMonthViewMulti1.TrailingDaysVisible = False
        Me.UltraMonthViewMulti1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UCalendarRestoerPointInfo
        '
        Me.UCalendarRestoerPointInfo.MaxAlternateSelectedDays = 1
        Me.UCalendarRestoerPointInfo.MaxSelectedDays = 1
        '
        'UltraCalendarRestorePointsLook
        '
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.UltraCalendarRestorePointsLook.AlternateMonthDayAppearance = Appearance3
        Appearance4.BackColor = System.Drawing.Color.Yellow
        Me.UltraCalendarRestorePointsLook.DayWithActivityAppearance = Appearance4
        Me.UltraCalendarRestorePointsLook.ViewStyle = Infragistics.Win.UltraWinSchedule.ViewStyle.Office2007
        '
        'TBRestorePointDescription
        '
        Me.TBRestorePointDescription.BackColor = System.Drawing.Color.White
        Me.TBRestorePointDescription.Location = New System.Drawing.Point(24, 235)
        Me.TBRestorePointDescription.Multiline = True
        Me.TBRestorePointDescription.Name = "TBRestorePointDescription"
        Me.TBRestorePointDescription.ReadOnly = True
        Me.TBRestorePointDescription.Size = New System.Drawing.Size(567, 70)
        Me.TBRestorePointDescription.TabIndex = 57
        '
        'LBSelectedDateRestorePointsList
        '
        Me.LBSelectedDateRestorePointsList.FormattingEnabled = True
        Me.LBSelectedDateRestorePointsList.HorizontalScrollbar = True
        Me.LBSelectedDateRestorePointsList.ItemHeight = 15
        Me.LBSelectedDateRestorePointsList.Location = New System.Drawing.Point(237, 82)
        Me.LBSelectedDateRestorePointsList.Name = "LBSelectedDateRestorePointsList"
        Me.LBSelectedDateRestorePointsList.Size = New System.Drawing.Size(179, 124)
        Me.LBSelectedDateRestorePointsList.TabIndex = 70
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(236, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(64, 15)
        Me.Label38.TabIndex = 60
        Me.Label38.Text = "File Name"
        '
        'CBFileName
        '
        Me.CBFileName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBFileName.Location = New System.Drawing.Point(237, 41)
        Me.CBFileName.Name = "CBFileName"
        Me.CBFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBFileName.Size = New System.Drawing.Size(354, 23)
        Me.CBFileName.TabIndex = 57
        '
        'LblCalanderHedear
        '
        Me.LblCalanderHedear.AutoSize = True
        Me.LblCalanderHedear.BackColor = System.Drawing.Color.Transparent
        Me.LblCalanderHedear.Location = New System.Drawing.Point(19, 23)
        Me.LblCalanderHedear.Name = "LblCalanderHedear"
        Me.LblCalanderHedear.Size = New System.Drawing.Size(137, 15)
        Me.LblCalanderHedear.TabIndex = 59
        Me.LblCalanderHedear.Text = "Click a highlighted date "
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(21, 215)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 15)
        Me.Label18.TabIndex = 58
        Me.Label18.Text = "Notes"
        '
        'LblRestoreTime
        '
        Me.LblRestoreTime.AutoSize = True
        Me.LblRestoreTime.BackColor = System.Drawing.Color.Transparent
        Me.LblRestoreTime.Location = New System.Drawing.Point(236, 64)
        Me.LblRestoreTime.Name = "LblRestoreTime"
        Me.LblRestoreTime.Size = New System.Drawing.Size(125, 15)
        Me.LblRestoreTime.TabIndex = 56
        Me.LblRestoreTime.Text = "Select a restore point "
        '
        'CBRestorePointDate
        '
        Me.CBRestorePointDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBRestorePointDate.Enabled = False
        Me.CBRestorePointDate.Location = New System.Drawing.Point(316, 208)
        Me.CBRestorePointDate.Name = "CBRestorePointDate"
        Me.CBRestorePointDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBRestorePointDate.Size = New System.Drawing.Size(234, 23)
        Me.CBRestorePointDate.TabIndex = 16
        Me.CBRestorePointDate.Visible = False
        '
        'MonthCalendar
        '
        Me.MonthCalendar.BackColor = System.Drawing.Color.White
        Me.MonthCalendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthCalendar.Location = New System.Drawing.Point(24, 47)
        Me.MonthCalendar.MaxSelectionCount = 1
        Me.MonthCalendar.MinDate = New Date(2008, 1, 1, 0, 0, 0, 0)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.ShowTodayCircle = False
        Me.MonthCalendar.TabIndex = 55
        Me.MonthCalendar.TitleBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MonthCalendar.TitleForeColor = System.Drawing.Color.Navy
        Me.MonthCalendar.TrailingForeColor = System.Drawing.SystemColors.Desktop
        Me.MonthCalendar.Visible = False
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Green
        Me.Label30.Location = New System.Drawing.Point(19, 9)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(456, 32)
        Me.Label30.TabIndex = 11
        Me.Label30.Text = "Select a Restore Point and Click Next to continue."
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(422, 82)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(169, 124)
        Me.TextBox1.TabIndex = 72
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(426, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "Details"
        '
        'Journaling
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(643, 359)
        Me.Controls.Add(Me.PanelSelectRestoreTypeAndData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "Journaling"
        Me.Text = "Journaling Wizard"
        Me.PanelSelectRestoreTypeAndData.ResumeLayout(False)
        CType(Me.UBMonthCalander, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UBMonthCalander.ResumeLayout(False)
        Me.UBMonthCalander.PerformLayout()
        CType(Me.UltraMonthViewMulti1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelSelectRestoreTypeAndData As System.Windows.Forms.Panel
    Friend WithEvents UBMonthCalander As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraMonthViewMulti1 As Infragistics.Win.UltraWinSchedule.UltraMonthViewMulti
    Friend WithEvents TBRestorePointDescription As System.Windows.Forms.TextBox
    Friend WithEvents LBSelectedDateRestorePointsList As System.Windows.Forms.ListBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents CBFileName As System.Windows.Forms.ComboBox
    Friend WithEvents LblCalanderHedear As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LblRestoreTime As System.Windows.Forms.Label
    Friend WithEvents CBRestorePointDate As System.Windows.Forms.ComboBox
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents UCalendarRestoerPointInfo As Infragistics.Win.UltraWinSchedule.UltraCalendarInfo
    Friend WithEvents UltraCalendarRestorePointsLook As Infragistics.Win.UltraWinSchedule.UltraCalendarLook
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
