<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManualViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ManualViewer))
        Me.wbPDFViewer = New System.Windows.Forms.WebBrowser
        Me.SuspendLayout()
        '
        'wbPDFViewer
        '
        Me.wbPDFViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbPDFViewer.Location = New System.Drawing.Point(0, 0)
        Me.wbPDFViewer.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbPDFViewer.Name = "wbPDFViewer"
        Me.wbPDFViewer.Size = New System.Drawing.Size(624, 444)
        Me.wbPDFViewer.TabIndex = 0
        Me.wbPDFViewer.Url = New System.Uri("http://www.manuals.example/Links/Manuals/EzMigration_v3.0_manual/", System.UriKind.Absolute)
        '
        'ManualViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 444)
        Me.Controls.Add(Me.wbPDFViewer)
        Me.Icon = My.Resources.Resources.EzMigrationIcon
        Me.Name = "ManualViewer"
        Me.ShowInTaskbar = False
        Me.Text = "EzMigration Manual"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wbPDFViewer As System.Windows.Forms.WebBrowser
End Class
