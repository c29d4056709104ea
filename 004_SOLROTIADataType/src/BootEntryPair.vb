''' <summary>
''' One entry of a boot entry's section list (BootEntry.Location); no caller reads its parts.
''' </summary>
Public Class BootEntryPair
End Class
