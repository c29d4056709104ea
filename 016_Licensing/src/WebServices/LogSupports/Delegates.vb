' The *CompletedEventHandler delegates of the LogSupport proxy's events, which no file holds.
Namespace WebServices.LogSupports

    Public Delegate Sub SendLogSupportEmailCompletedEventHandler(ByVal sender As Object, ByVal e As SendLogSupportEmailCompletedEventArgs)
    Public Delegate Sub SendUpgardeRequestEmailCompletedEventHandler(ByVal sender As Object, ByVal e As SendUpgardeRequestEmailCompletedEventArgs)
    Public Delegate Sub SendLogSupportPackageCompletedEventHandler(ByVal sender As Object, ByVal e As SendLogSupportPackageCompletedEventArgs)
    Public Delegate Sub SendExceptionReportEmailCompletedEventHandler(ByVal sender As Object, ByVal e As SendExceptionReportEmailCompletedEventArgs)
    Public Delegate Sub SendEmailNotificationCompletedEventHandler(ByVal sender As Object, ByVal e As SendEmailNotificationCompletedEventArgs)

End Namespace
