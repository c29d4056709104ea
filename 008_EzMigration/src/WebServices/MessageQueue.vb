Namespace WebServices

    ''' <summary>
    ''' Asks the message service for today's EzMigration messages at start-up and then every time
    ''' the main window's message timer ticks, and shows each message it has not shown yet as a
    ''' corner toast.
    ''' </summary>
    Public Class MessageQueue
        Private Const PRODUCT_NAME As String = "EzMigration"
        Private Shared ReadOnly _Shown As New List(Of Integer)
        Private Shared WithEvents _Service As EzMessageQueue.EzMessageQueue
        Private Shared _Busy As Boolean

        Public Shared Sub StartCheckingForMessages()
            CheckForMessages()
        End Sub

        ''' <summary>Sends one request at a time; the answer arrives on the calling (UI) thread.</summary>
        Public Shared Sub CheckForMessages()
            If _Busy Then Return
            If _Service Is Nothing Then _Service = New EzMessageQueue.EzMessageQueue
            _Busy = True
            _Service.GetProductMessagesForDateAsync(PRODUCT_NAME, Date.Today.ToString("yyyy-MM-dd"))
        End Sub

        Private Shared Sub Service_GetProductMessagesForDateCompleted(ByVal sender As Object, ByVal e As EzMessageQueue.GetProductMessagesForDateCompletedEventArgs) Handles _Service.GetProductMessagesForDateCompleted
            _Busy = False
            If e.Error IsNot Nothing OrElse e.Cancelled Then
                If e.Error IsNot Nothing Then WriteToLog("MessageQueue -> " & e.Error.Message)
                Return
            End If
            If e.Result Is Nothing Then Return
            For Each message As EzMessageQueue.Message In e.Result
                If _Shown.Contains(message.ID) Then Continue For
                _Shown.Add(message.ID)
                Dim toast As New EzMessageQueueForm
                toast.DisplayMessage(message.Title, message.Body, If(message.URL, String.Empty))
            Next
        End Sub
    End Class

End Namespace
