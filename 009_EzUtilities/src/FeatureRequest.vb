Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports SOLROTIA.DataType.DataTypes

''' <summary>
''' Feature requests. ListOptions lists the features a licence can allow (the fields of
''' AllowedFeatures); the user ticks some and saves a RequestFeature file. Create opens such a
''' file and, on Grant, saves the ticked features as a PlugInFeature file beside it.
''' </summary>
Public Class FeatureRequest
    Inherits System.Windows.Forms.Form

    Private ReadOnly CLBFeatures As New CheckedListBox With {.Location = New Point(12, 12), .Size = New Size(300, 260), .CheckOnClick = True}
    Private ReadOnly TBUser As New TextBox With {.Location = New Point(12, 280), .Width = 145}
    Private ReadOnly TBEmail As New TextBox With {.Location = New Point(167, 280), .Width = 145}
    Private ReadOnly BtnSave As New Button With {.Location = New Point(12, 310), .Width = 300}
    Private Request As RequestFeature
    Private RequestFile As String

    Public Sub New()
        ClientSize = New Size(324, 345)
        Controls.AddRange(New Control() {CLBFeatures, TBUser, TBEmail, BtnSave})
        AddHandler BtnSave.Click, AddressOf BtnSave_Click
    End Sub

    ''' <summary>Shows the feature options for a new request.</summary>
    Public Sub ListOptions()
        Text = "Request Feature"
        BtnSave.Text = "Save Request..."
        TBUser.Text = Environment.UserName
        For Each f As Reflection.FieldInfo In GetType(AllowedFeatures).GetFields()
            If f.FieldType Is GetType(Boolean) Then CLBFeatures.Items.Add(f.Name)
        Next
        ShowDialog()
    End Sub

    ''' <summary>Opens a saved request and grants the ticked features.</summary>
    Public Sub Create()
        Using dlg As New OpenFileDialog With {.InitialDirectory = AppPath, .Filter = "Feature requests (*.dat)|*.dat|All files (*.*)|*.*"}
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            RequestFile = dlg.FileName
        End Using
        Using fs As New FileStream(RequestFile, FileMode.Open, FileAccess.Read)
            Request = CType(New BinaryFormatter().Deserialize(fs), RequestFeature)
        End Using
        Text = "Grant Features"
        BtnSave.Text = "Grant"
        TBUser.Text = Request.UserName
        TBEmail.Text = Request.UserEmail
        If Request.Features IsNot Nothing Then
            For Each f As Feature In Request.Features
                CLBFeatures.Items.Add(f.Name, f.status)
            Next
        End If
        ShowDialog()
    End Sub

    Private Function CheckedFeatures() As List(Of Feature)
        Dim list As New List(Of Feature)
        For i As Integer = 0 To CLBFeatures.Items.Count - 1
            Dim f As New Feature
            f.Name = CStr(CLBFeatures.Items(i))
            f.status = CLBFeatures.GetItemChecked(i)
            list.Add(f)
        Next
        Return list
    End Function

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As String
        Dim data As Object
        If RequestFile Is Nothing Then
            Using dlg As New SaveFileDialog With {.InitialDirectory = AppPath, .FileName = "FeatureRequest.dat"}
                If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
                target = dlg.FileName
            End Using
            Dim req As New RequestFeature
            req.UserName = TBUser.Text
            req.UserEmail = TBEmail.Text
            req.ComputerID = Environment.MachineName
            req.Features = CheckedFeatures()
            data = req
        Else
            target = Path.Combine(Path.GetDirectoryName(RequestFile), Path.GetFileNameWithoutExtension(RequestFile) & ".granted.dat")
            Dim grant As New PlugInFeature
            grant.UserName = Request.UserName
            grant.ComputerID = Request.ComputerID
            grant.ComputerFootPrint = Request.ComputerFootPrint
            grant.Features = CheckedFeatures()
            data = grant
        End If
        Using fs As New FileStream(target, FileMode.Create, FileAccess.Write)
            Dim bf As New BinaryFormatter
            bf.Serialize(fs, data)
        End Using
        Close()
    End Sub

End Class
