Partial Class DiskManagerWizard
    Inherits System.Windows.Forms.Form

End Class
