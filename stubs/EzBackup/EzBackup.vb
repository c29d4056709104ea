' Stand-in for EzBackup.exe, the EzBackup 5.0 program: the host these parts ship with, which is not
' in the repo. The programs only read its version (004's GetComponenetVersions, for the record
' that 017's Send Error Report sends), so it does nothing but exist with one.
<Assembly: System.Reflection.AssemblyVersion("5.0.0.0")>
<Assembly: System.Reflection.AssemblyFileVersion("5.0.0.0")>

Module EzBackupStandIn
    Sub Main()
    End Sub
End Module
