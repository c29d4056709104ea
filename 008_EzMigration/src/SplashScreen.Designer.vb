<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen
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
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashScreen))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.picEzMigrationLogo = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.pbProgress = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.TimerProgress = New System.Windows.Forms.Timer(Me.components)
        Me.lblBackBar = New Infragistics.Win.Misc.UltraLabel
        Me.lblBack = New Infragistics.Win.Misc.UltraLabel
        Me.SuspendLayout()
        '
        'picEzMigrationLogo
        '
        Appearance3.BorderColor = System.Drawing.Color.Black
        Me.picEzMigrationLogo.Appearance = Appearance3
        Me.picEzMigrationLogo.BackColor = System.Drawing.Color.Transparent
        Me.picEzMigrationLogo.BorderShadowColor = System.Drawing.Color.Empty
        Me.picEzMigrationLogo.Image = CType(resources.GetObject("picEzMigrationLogo.Image"), Object)
        Me.picEzMigrationLogo.Location = New System.Drawing.Point(187, 16)
        Me.picEzMigrationLogo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picEzMigrationLogo.Name = "picEzMigrationLogo"
        Me.picEzMigrationLogo.ScaleImage = Infragistics.Win.ScaleImage.UpOnly
        Me.picEzMigrationLogo.Size = New System.Drawing.Size(148, 127)
        Me.picEzMigrationLogo.TabIndex = 10
        '
        'pbProgress
        '
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Verdana"
        Me.pbProgress.Appearance = Appearance1
        Me.pbProgress.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dotted2
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(29, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(37, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Diagonal
        Me.pbProgress.FillAppearance = Appearance2
        Me.pbProgress.Location = New System.Drawing.Point(44, 177)
        Me.pbProgress.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(413, 28)
        Me.pbProgress.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.Continuous
        Me.pbProgress.TabIndex = 11
        Me.pbProgress.Text = "Loading.."
        Me.pbProgress.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'TimerProgress
        '
        '
        'lblBackBar
        '
        Appearance4.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(100, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalBottomLeftToTopRight
        Appearance4.BorderColor = System.Drawing.Color.Black
        Appearance4.BorderColor2 = System.Drawing.Color.Black
        Me.lblBackBar.Appearance = Appearance4
        Me.lblBackBar.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.lblBackBar.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblBackBar.Location = New System.Drawing.Point(0, 164)
        Me.lblBackBar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lblBackBar.Name = "lblBackBar"
        Me.lblBackBar.Size = New System.Drawing.Size(491, 57)
        Me.lblBackBar.TabIndex = 12
        Me.lblBackBar.UseAppStyling = False
        '
        'lblBack
        '
        Appearance5.BackColor = System.Drawing.Color.White
        Appearance5.BorderColor = System.Drawing.Color.Black
        Me.lblBack.Appearance = Appearance5
        Me.lblBack.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.lblBack.Location = New System.Drawing.Point(0, 0)
        Me.lblBack.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lblBack.Name = "lblBack"
        Me.lblBack.Size = New System.Drawing.Size(491, 206)
        Me.lblBack.TabIndex = 13
        '
        'SplashScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(491, 220)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbProgress)
        Me.Controls.Add(Me.picEzMigrationLogo)
        Me.Controls.Add(Me.lblBackBar)
        Me.Controls.Add(Me.lblBack)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.EzMigrationIcon
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "SplashScreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picEzMigrationLogo As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pbProgress As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents TimerProgress As System.Windows.Forms.Timer
    Friend WithEvents lblBackBar As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBack As Infragistics.Win.Misc.UltraLabel
End Class
