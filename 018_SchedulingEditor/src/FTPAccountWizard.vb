Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Infragistics.Win.UltraWinTree
Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.DataTypes

Namespace Global.EzUtilities

    ''' <summary>
    ''' Edits one backup location (an FTP site or a local device) of FTPAcounts.dat. Written here,
    ''' in 018, because 009 references 018 and both call it.
    ''' </summary>
    Public Class FTPAccountWizard
        Inherits Form

        Friend WithEvents TBSiteName As New TextBox
        Friend WithEvents TBSiteIP As New TextBox
        Friend WithEvents TBPort As New TextBox
        Friend WithEvents TBUserName As New TextBox
        Friend WithEvents TBPassword As New TextBox With {.UseSystemPasswordChar = True}
        Friend WithEvents CBanonyoums As New CheckBox With {.Text = "Anonymous login", .AutoSize = True}
        Friend WithEvents CBVolume As New ComboBox
        Friend WithEvents TBSharedVolumePath As New TextBox
        Friend WithEvents TBNotes As New TextBox
        Friend WithEvents BtnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        Friend WithEvents BtnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Text = "Backup Location"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(380, 300)
            MaximizeBox = False
            MinimizeBox = False
            AcceptButton = BtnOK
            CancelButton = BtnCancel
            For Each d As DriveInfo In DriveInfo.GetDrives()
                CBVolume.Items.Add(d.Name)
            Next
            Dim grid As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(8)}
            Dim rows As Object(,) = {{"Site name", TBSiteName}, {"Site address", TBSiteIP}, {"Port", TBPort},
                                     {"User name", TBUserName}, {"Password", TBPassword}, {"", CBanonyoums}, {"Volume", CBVolume},
                                     {"Shared path", TBSharedVolumePath}, {"Notes", TBNotes}}
            For i As Integer = 0 To rows.GetUpperBound(0)
                Dim c As Control = CType(rows(i, 1), Control)
                c.Name = c.GetType.Name & i
                If Not TypeOf c Is CheckBox Then c.Width = 240
                grid.Controls.Add(New Label With {.Text = CStr(rows(i, 0)), .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, i)
                grid.Controls.Add(c, 1, i)
            Next
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
            buttons.Controls.AddRange(New Control() {BtnCancel, BtnOK})
            Controls.Add(grid)
            Controls.Add(buttons)
        End Sub

        ''' <summary>
        ''' Shows the location of activeNode (its Tag is the SiteID), or a new one when editedInfo is
        ''' "New Location" or no account node is given, and saves it to FTPAcounts.dat on OK.
        ''' Returns the node under "Sites" or "Local Devices" that names the saved location, or
        ''' activeNode when the dialog is cancelled.
        ''' </summary>
        Public Function ManageAccount(ByVal accounts As List(Of CCAccount), ByVal config As ConfigurationSetting.CurrentConfigurationInfo,
                                      ByVal activeNode As UltraTreeNode, ByVal location As Enums.BackupLocations,
                                      ByVal editedInfo As String, ByVal mode As String) As UltraTreeNode
            Dim path As String = CCAcountManager.FTPAccountsPath
            If File.Exists(path) Then
                Using fs As New FileStream(path, FileMode.Open, FileAccess.Read)
                    accounts.Clear()
                    accounts.AddRange(CType(New BinaryFormatter().Deserialize(fs), List(Of CCAccount)))
                End Using
            End If

            Dim isLocal As Boolean
            If activeNode IsNot Nothing Then
                isLocal = activeNode.FullPath.ToLower.Contains("local devices")
            Else
                isLocal = (location = Enums.BackupLocations.Virtual OrElse location = Enums.BackupLocations.AlternatePath)
            End If
            Dim index As Integer = -1
            If editedInfo <> "New Location" AndAlso activeNode IsNot Nothing AndAlso activeNode.Tag IsNot Nothing Then
                index = accounts.FindIndex(Function(a) a.SiteID = CStr(activeNode.Tag))
            End If

            Dim account As CCAccount
            If index >= 0 Then
                account = accounts(index)
            Else
                account.SiteID = Now.Ticks.ToString
                account.Port = 21
                account.AccoutType = If(isLocal, Enums.BackupLocations.AlternatePath, Enums.BackupLocations.FTPNetwork)
            End If

            TBSiteName.Text = account.SiteName
            TBSiteIP.Text = account.SiteIP
            TBPort.Text = account.Port.ToString
            TBUserName.Text = account.UserName
            TBPassword.Text = account.Password
            CBanonyoums.Checked = account.anonyoums
            CBVolume.Text = account.Volume
            TBSharedVolumePath.Text = account.SharedVolumePath
            TBNotes.Text = account.Notes
            For Each c As Control In New Control() {TBSiteIP, TBPort, CBanonyoums}
                c.Enabled = Not isLocal
            Next
            CBVolume.Enabled = isLocal
            TBSharedVolumePath.Enabled = isLocal

            If ShowDialog() <> DialogResult.OK OrElse TBSiteName.Text.Trim = "" Then Return activeNode

            account.SiteName = TBSiteName.Text.Trim
            account.SiteIP = TBSiteIP.Text.Trim
            Integer.TryParse(TBPort.Text, account.Port)
            account.UserName = TBUserName.Text
            account.Password = TBPassword.Text
            account.anonyoums = CBanonyoums.Checked
            account.Volume = CBVolume.Text
            account.SharedVolumePath = TBSharedVolumePath.Text
            account.Notes = TBNotes.Text
            account.Valid = True
            If index >= 0 Then accounts(index) = account Else accounts.Add(account)
            Using fs As New FileStream(path, FileMode.Create, FileAccess.Write)
                Call New BinaryFormatter().Serialize(fs, accounts)
            End Using

            Dim root As New UltraTreeNode("", If(isLocal, "Local Devices", "Sites"))
            Dim node As UltraTreeNode = root.Nodes.Add(account.SiteName)
            node.Tag = account.SiteID
            Return node
        End Function

    End Class

End Namespace
