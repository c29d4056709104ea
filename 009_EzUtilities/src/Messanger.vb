Imports SOLROTIA.DataType
Imports SOLROTIA.DataType.GlobalModeul
''' <summary>
''' Windows form for writing web messages and keeping them in one binary file at MessagePath; each
''' combo box entry in CBMessageID sits at the same index as its message in MessagesList.
''' </summary>
Public Class Messanger
    ''' <summary>
    ''' In-memory copy of every stored message. The position of each item must match its position in
    ''' CBMessageID.Items, because the selection handler reads the list by the combo box's
    ''' SelectedIndex.
    ''' </summary>
    Dim MessagesList As New List(Of SOLROTIA.DataType.DataTypes.WebMessages)
    Private Sub Messanger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TBMessageBoddy.ContextMenuStrip = New ContextMenuStrip
        ' Gives the strip one item before it is first opened. The Opening handler then replaces it
        ' with the real "Load Data" entry.
        TBMessageBoddy.ContextMenuStrip.Items.Add("Dammy")
        AddHandler TBMessageBoddy.ContextMenuStrip.Opening, AddressOf TBMessageBoddy_Openning
        CBMessageType.SelectedIndex = 0
        ' Loads messages only after the message-type combo box has a selection, so the type picker
        ' starts on its first entry.
        LoadMessages()
        PanelMessagesEditor.BringToFront()
    End Sub
    Private Sub LoadMessages()
        ' Clears the IDs first so reloading does not duplicate entries. The loop below rebuilds
        ' them in list order, keeping combo index and list index equal.
        CBMessageID.Items.Clear()
        If System.IO.File.Exists(MessagePath) Then
            ReadMesagesList(MessagePath)
        End If
        For Each Message As SOLROTIA.DataType.DataTypes.WebMessages In MessagesList
            CBMessageID.Items.Add(Message.MessageID)
        Next
        ' The integer count is converted to text by Visual Basic's implicit conversion; with no
        ' file or an empty list this shows 0.
        TBTotalMessages.Text = CBMessageID.Items.Count
        If CBMessageID.Items.Count > 0 Then
            ' Setting the index raises SelectedIndexChanged, which fills the editor with the first
            ' message.
            CBMessageID.SelectedIndex = 0
        End If
    End Sub
    Private Sub ReadMesagesList(ByVal Path As String)
        Dim BF As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim FS As IO.FileStream = Nothing
        If IO.File.Exists(Path) Then
            Try
                FS = New IO.FileStream(Path, IO.FileMode.Open, IO.FileAccess.Read)
                ' Deserialize returns Object, which is converted to the list type on assignment.
                ' If reading or conversion fails, the list keeps its earlier contents (empty at
                ' startup) and Next is disabled.
                MessagesList = BF.Deserialize(FS)
                FS.Close()
            Catch ex As Exception
                If FS IsNot Nothing Then FS.Close()
                MsgBox(ex.Message)
                btnNext.Enabled = False
            End Try
        End If
    End Sub
    Private Sub SaveMesagesList(ByVal Path As String)
        Dim BF As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim FS As IO.FileStream = Nothing
        Dim COL As New Collection
        Try
            ' FileMode.Create truncates any existing file, so each save rewrites the whole list
            ' rather than appending to it.
            FS = New IO.FileStream(Path, IO.FileMode.Create, IO.FileAccess.ReadWrite)
            BF.Serialize(FS, MessagesList)
            FS.Close()
        Catch ex As Exception
            If FS IsNot Nothing Then FS.Close()
            ' Rethrows after closing the stream so the caller can undo its in-memory change and
            ' report the error.
            Throw
        End Try
    End Sub
    Private Sub CBMessageID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBMessageID.SelectedIndexChanged
        TBMessageBoddy.Text = MessagesList.Item(CBMessageID.SelectedIndex).Boddy
        ' Assigning Rtf replaces the plain text set on the line above, so the formatted content is
        ' what the box ends up showing.
        TBMessageBoddy.Rtf = MessagesList.Item(CBMessageID.SelectedIndex).Rtf
        TBLinkText.Text = MessagesList.Item(CBMessageID.SelectedIndex).Link.text
        TBLinkURL.Text = MessagesList.Item(CBMessageID.SelectedIndex).Link.Url
        If MessagesList.Item(CBMessageID.SelectedIndex).Link.Visble Then
            osVisibilty.Value = "Yes"
        Else
            osVisibilty.Value = "No"
        End If
        Select Case MessagesList.Item(CBMessageID.SelectedIndex).Style
            Case DataTypes.StyleModes.Active
                osMessageStyle.Value = "Active"
            Case DataTypes.StyleModes.Silent
                osMessageStyle.Value = "Silent"
        End Select
        Select Case MessagesList.Item(CBMessageID.SelectedIndex).MessageType
            Case DataTypes.MessagesTypes.Advisory
                CBMessageType.Text = DataTypes.MessagesTypes.Advisory.ToString
            Case DataTypes.MessagesTypes.Comercial
                CBMessageType.Text = DataTypes.MessagesTypes.Comercial.ToString
            Case DataTypes.MessagesTypes.Fraud
                CBMessageType.Text = DataTypes.MessagesTypes.Fraud.ToString
        End Select
        ' The enum names lack spaces, so the two application-event values get spaced literal
        ' labels. For example, ApplicationStartup shows as "Application Startup", while Scheduled
        ' shows its own name "Scheduled".
        Select Case MessagesList.Item(CBMessageID.SelectedIndex).EcxectionTime
            Case DataTypes.EcxecutionSchedules.Immediately
                OsMessageExceutionTime.Value = DataTypes.EcxecutionSchedules.Immediately.ToString
            Case DataTypes.EcxecutionSchedules.Scheduled
                OsMessageExceutionTime.Value = DataTypes.EcxecutionSchedules.Scheduled.ToString
            Case DataTypes.EcxecutionSchedules.ApplicationClosing
                OsMessageExceutionTime.Value = "Application Closing"
            Case DataTypes.EcxecutionSchedules.ApplicationStartup
                OsMessageExceutionTime.Value = "Application Startup"
        End Select

    End Sub

    Private Sub NewMessageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewMessageToolStripMenuItem.Click
        CBMessageID.Items.Clear()
        CBMessageID.Enabled = False
        ' The current tick count becomes the ID of the new message, so IDs made at different
        ' moments differ. The combo box is disabled so this ID cannot be edited.
        CBMessageID.Text = Now.Ticks.ToString
        MessageTimePicker.Enabled = False
        OsMessageExceutionTime.CheckedIndex = 0
        osMessageStyle.CheckedIndex = 0
        TBMessageBoddy.Text = ""
        TBLinkText.Text = ""
        TBLinkURL.Text = ""
        osVisibilty.CheckedIndex = 0
        btnNext.Text = "Save"
        btnBack.Text = "Cancel"
        ' Sets the error labels directly because assigning "" to a box that is already empty
        ' raises no TextChanged event. Without this, the labels could stay hidden for empty
        ' fields.
        LblBoddyError.Visible = True
        LblLinkTextError.Visible = True
        LblLinkURLError.Visible = True
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Select Case btnNext.Text
            ' Only the "Save" branch below does any work; "Save" is the caption that
            ' NewMessageToolStripMenuItem_Click puts on this button.
            Case "Next >>"
            Case "Save"
                Dim WM As New SOLROTIA.DataType.DataTypes.WebMessages
                WM.MessageID = CBMessageID.Text
                WM.Time = MessageTimePicker.Value
                WM.Boddy = TBMessageBoddy.Text
                WM.Rtf = TBMessageBoddy.Rtf
                WM.Link = Nothing
                WM.Link.text = TBLinkText.Text
                WM.Link.Url = TBLinkURL.Text
                ' The link is visible exactly when the link group box is enabled;
                ' osVisibilty_ValueChanged keeps that box in step with the Yes/No option.
                WM.Link.Visble = GBLinkLableInfo.Enabled
                If osMessageStyle.Value = "Silent" Then
                    WM.Style = DataTypes.StyleModes.Silent
                Else
                    WM.Style = DataTypes.StyleModes.Active
                End If
                ' These strings must match the labels written in CBMessageID_SelectedIndexChanged.
                ' If the value matches no case, EcxectionTime keeps the default it had when WM was
                ' created.
                Select Case OsMessageExceutionTime.Value
                    Case "Immediately"
                        WM.EcxectionTime = DataTypes.EcxecutionSchedules.Immediately
                    Case "Scheduled"
                        WM.EcxectionTime = DataTypes.EcxecutionSchedules.Scheduled
                    Case "Application Startup"
                        WM.EcxectionTime = DataTypes.EcxecutionSchedules.ApplicationStartup
                    Case "Application Closing"
                        WM.EcxectionTime = DataTypes.EcxecutionSchedules.ApplicationClosing
                End Select
                ' Compares against each enum's ToString, so the combo text "Fraud" maps to
                ' MessagesTypes.Fraud. Text matching no case leaves MessageType at the default it
                ' had when WM was created.
                Select Case CBMessageType.Text
                    Case DataTypes.MessagesTypes.Advisory.ToString
                        WM.MessageType = DataTypes.MessagesTypes.Advisory
                    Case DataTypes.MessagesTypes.Comercial.ToString
                        WM.MessageType = DataTypes.MessagesTypes.Comercial
                    Case DataTypes.MessagesTypes.Fraud.ToString
                        WM.MessageType = DataTypes.MessagesTypes.Fraud
                End Select
                If IsNewMessageQualigied() Then
                    MessagesList.Add(WM)
                    Try
                        SaveMesagesList(SOLROTIA.DataType.GlobalModeul.MessagePath)
                    Catch ex As Exception
                        ' Add appended WM at the end, so removing the last item puts the list back
                        ' to what the file still holds.
                        MessagesList.RemoveAt(MessagesList.Count - 1)
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try
                    CBMessageID.Items.Clear()
                    For Each Message As SOLROTIA.DataType.DataTypes.WebMessages In MessagesList
                        CBMessageID.Items.Add(Message.MessageID)
                    Next
                    ' Selecting the last entry shows the message just saved, because the list was
                    ' appended to and then re-listed in order.
                    CBMessageID.SelectedIndex = CBMessageID.Items.Count - 1
                Else
                    MsgBox("All fileds must be intialized")
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Reads validity from the error labels, which the three TextChanged handlers keep current.
    ''' Link text and URL are required only when the link is set to visible; the body is always
    ''' required.
    ''' </summary>
    Private Function IsNewMessageQualigied() As Boolean
        If osVisibilty.Value = "Yes" Then
            If LblLinkTextError.Visible Then
                Return False
            ElseIf LblLinkURLError.Visible Then
                Return False
            End If
        End If
        If LblBoddyError.Visible Then
            Return False
        End If

        Return True
    End Function
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Select Case btnBack.Text
            Case "<< Back"
            Case "Cancel"
        End Select
    End Sub

    Private Sub osVisibilty_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles osVisibilty.ValueChanged
        If osVisibilty.Value = "Yes" Then
            GBLinkLableInfo.Enabled = True
        Else
            GBLinkLableInfo.Enabled = False
        End If
    End Sub

    Private Sub OsMessageExceutionTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OsMessageExceutionTime.ValueChanged
        If OsMessageExceutionTime.Value = "Scheduled" Then
            MessageTimePicker.Enabled = True
        Else
            MessageTimePicker.Enabled = False
        End If
    End Sub

    Private Sub TBMessageBoddy_Openning(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Clears the items before adding so repeated openings do not stack up duplicate "Load
        ' Data" entries. This also removes the placeholder added at load.
        TBMessageBoddy.ContextMenuStrip.Items.Clear()
        TBMessageBoddy.ContextMenuStrip.Items.Add("Load Data", Nothing, AddressOf LoadMessageBoddyData_Click)
    End Sub
    Public Sub LoadMessageBoddyData_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.Filter = "rtf files (*.rtf)|*.rtf"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Replaces the body with the chosen file's formatted content. The resulting
            ' TextChanged event updates the body error label.
            TBMessageBoddy.LoadFile(OpenFileDialog1.FileName)
        End If

    End Sub

    Private Sub TBLinkText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBLinkText.TextChanged
        ' An empty link text shows its error label, and IsNewMessageQualigied then rejects the
        ' save while the link is visible.
        If TBLinkText.Text = "" Then
            LblLinkTextError.Visible = True
        Else
            LblLinkTextError.Visible = False
        End If
    End Sub

    Private Sub TBLinkURL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBLinkURL.TextChanged
        If TBLinkURL.Text = "" Then
            LblLinkURLError.Visible = True
        Else
            LblLinkURLError.Visible = False
        End If
    End Sub

    Private Sub TBMessageBoddy_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBMessageBoddy.TextChanged
        If TBMessageBoddy.Text = "" Then
            LblBoddyError.Visible = True
        Else
            LblBoddyError.Visible = False
        End If
    End Sub
End Class
