' Carries the outcome of an asynchronous SendUpgardeRequestEmail call to completion handlers,
' exposing its Boolean reply only when the call neither failed nor was cancelled.
Namespace WebServices.LogSupport

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code")> _
	Public Class SendUpgardeRequestEmailCompletedEventArgs
		Inherits System.ComponentModel.AsyncCompletedEventArgs

		''' <summary>
		''' Return values of the call; element 0 holds the Boolean reply.
		''' </summary>
		Private results() As Object

		Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
			MyBase.New(exception, cancelled, userState)
			Me.results = results
		End Sub

		Public ReadOnly Property Result() As Boolean
			Get
				' Throws when the call failed or was cancelled, so results(0) is read only after
				' success.
				Me.RaiseExceptionIfNecessary()
				Return CType(Me.results(0), Boolean)
			End Get
		End Property
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
	Public Delegate Sub SendUpgardeRequestEmailCompletedEventHandler(ByVal sender As Object, ByVal e As SendUpgardeRequestEmailCompletedEventArgs)
End Namespace
