Imports System.ServiceProcess

''' <summary>
''' EzWatch Wizard: shows whether the EzWatch service is installed and running, and reads or sets
''' the EzWatch extended attribute of a chosen file (through EzImage).
''' </summary>
Public Class Watch
    Inherits System.Windows.Forms.Form

    Private ReadOnly LBService As New Label With {.Location = New Point(12, 12), .AutoSize = True}
    Private ReadOnly TBFile As New TextBox With {.Location = New Point(12, 40), .Width = 300}
    Private ReadOnly BtnBrowse As New Button With {.Location = New Point(320, 38), .Text = "..."}
    Private ReadOnly BtnRead As New Button With {.Location = New Point(12, 70), .Width = 140, .Text = "Read Attribute"}
    Private ReadOnly BtnSet As New Button With {.Location = New Point(160, 70), .Width = 140, .Text = "Set Attribute"}
    Private ReadOnly LBResult As New Label With {.Location = New Point(12, 104), .AutoSize = True}

    Public Sub New()
        Text = "EzWatch Wizard"
        ClientSize = New Size(410, 135)
        Controls.AddRange(New Control() {LBService, TBFile, BtnBrowse, BtnRead, BtnSet, LBResult})
        AddHandler BtnBrowse.Click, AddressOf BtnBrowse_Click
        AddHandler BtnRead.Click, AddressOf BtnRead_Click
        AddHandler BtnSet.Click, AddressOf BtnSet_Click
        LBService.Text = "EzWatch service: " & ServiceState()
    End Sub

    Private Function ServiceState() As String
        Try
            Using sc As New ServiceController("ezwatch")
                Return sc.Status.ToString()
            End Using
        Catch ex As Exception
            Return "not installed"
        End Try
    End Function

    Private Sub BtnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs)
        Using dlg As New OpenFileDialog
            If dlg.ShowDialog(Me) = DialogResult.OK Then TBFile.Text = dlg.FileName
        End Using
    End Sub

    Private Sub BtnRead_Click(ByVal sender As Object, ByVal e As EventArgs)
        LBResult.Text = "Read attribute of " & TBFile.Text & ": " & General.ReadEzWatchExtentedAtribute(TBFile.Text)
    End Sub

    Private Sub BtnSet_Click(ByVal sender As Object, ByVal e As EventArgs)
        LBResult.Text = "Set attribute of " & TBFile.Text & ": " & General.SetEzWatchExtentedAtribute(TBFile.Text)
    End Sub

End Class
