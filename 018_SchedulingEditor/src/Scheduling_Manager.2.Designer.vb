Partial Class Scheduling_Manager
    Inherits System.Windows.Forms.Form

End Class
