' Stand-in for the EzUpdate web service that 006 (SOLROTIA.Update.Manager) asks, which cannot be had
' here. It answers from the FTP root, laid out as 006's downloader fetches the files:
'   ftp/<Product>/<Version>/<Component>/[<SpecialVersion>/]<file>
' Each component of a version folder has that folder's version. An update is the newest folder of
' the client's major version above its version number; an upgrade, the newest folder of a higher
' major version. Components the client already holds at that version are left out; a component
' holding an .exe or .dll needs the installer (the running program holds those files open).
Imports System.Xml

Partial Friend Class SoapServer
    Private Sub IsUpdateAvailable(op As XElement, reply As XElement)
        UpdatesFor(op, reply, Nothing, False)
    End Sub

    Private Sub IsUpdateAvailableForComponent(op As XElement, reply As XElement)
        UpdatesFor(op, reply, If(V(op, "componentName"), ""), False)
    End Sub

    Private Sub IsUpgradeAvailable(op As XElement, reply As XElement)
        UpdatesFor(op, reply, Nothing, True)
    End Sub

    ' Answers (Result, updatesRequired): the components of the chosen version folder the client
    ' needs (only componentName's when given), with their files and sizes.
    Private Sub UpdatesFor(op As XElement, reply As XElement, componentName As String, upgrade As Boolean)
        Dim ns As XNamespace = reply.Name.Namespace
        Dim product As XElement = C(C(op, "currentInfo"), "Product")
        If product Is Nothing Then Throw New ArgumentException("currentInfo has no Product")
        Dim name As String = CStr(product.Attribute("Name"))
        Dim sent As XElement = C(C(product, "Versions"), "Version")
        Dim current As Version = Nothing
        If Not Version.TryParse(CStr(sent?.Attribute("Number")), current) Then Throw New ArgumentException("currentInfo has no version number")
        Dim held As Dictionary(Of String, XElement) = If(C(sent, "Components")?.Elements(), Enumerable.Empty(Of XElement)()).
            GroupBy(Function(x) CStr(x.Attribute("Name"))).ToDictionary(Function(g) g.Key, Function(g) g.First())

        Dim root As New DirectoryInfo(Path.Combine(Data, "ftp", name))
        Dim found As Version = Nothing
        Dim folder As DirectoryInfo = If(name = Path.GetFileName(name) AndAlso root.Exists, root.GetDirectories(), New DirectoryInfo() {}).
            Where(Function(d) Version.TryParse(d.Name, found) AndAlso found > current AndAlso If(upgrade, found.Major > current.Major, found.Major = current.Major)).
            OrderByDescending(Function(d) Version.Parse(d.Name)).FirstOrDefault()

        Dim components As New List(Of XElement)
        If folder IsNot Nothing Then
            Dim number As Version = Version.Parse(folder.Name)
            For Each comp As DirectoryInfo In folder.GetDirectories().OrderBy(Function(d) d.Name, StringComparer.Ordinal)
                If componentName IsNot Nothing AndAlso comp.Name <> componentName Then Continue For
                Dim mine As XElement = Nothing
                Dim had As Version = Nothing
                If held.TryGetValue(comp.Name, mine) AndAlso Version.TryParse(CStr(mine.Attribute("Version")), had) AndAlso had >= number Then Continue For
                Dim special As String = If(CStr(mine?.Attribute("SpecialVersion")), "")
                Dim source As DirectoryInfo = If(special <> "" AndAlso special = Path.GetFileName(special) AndAlso Directory.Exists(Path.Combine(comp.FullName, special)),
                                                 New DirectoryInfo(Path.Combine(comp.FullName, special)), comp)
                If source Is comp Then special = ""
                Dim files As FileInfo() = source.GetFiles().OrderBy(Function(f) f.Name, StringComparer.Ordinal).ToArray()
                If files.Length = 0 Then Continue For
                components.Add(New XElement(ns + "Component", New XAttribute("Name", comp.Name), New XAttribute("Version", folder.Name),
                    New XAttribute("SpecialVersion", special),
                    New XAttribute("InstallerRequired", XmlConvert.ToString(files.Any(Function(f) {".exe", ".dll"}.Contains(f.Extension.ToLowerInvariant())))),
                    New XElement(ns + "Files", files.Select(Function(f) New XElement(ns + "File", New XAttribute("Name", f.Name),
                        New XAttribute("Size", f.Length), New XAttribute("RelativeInstallPath", ""))))))
            Next
        End If

        Result(reply, components.Count > 0)
        reply.Add(New XElement(ns + "updatesRequired", If(components.Count = 0, Nothing,
            New XElement(ns + "Product", New XAttribute("Name", name), New XAttribute("LatestVersion", folder.Name),
                New XElement(ns + "Versions", New XElement(ns + "Version", New XAttribute("Number", folder.Name), New XElement(ns + "Components", components)))))))
    End Sub
End Class
