' Stand-in server for the suite's SOAP 1.1 web services, which cannot be had here. One URL path
' per service (http://127.0.0.1:PORT/<Service>.asmx); it answers only the operations the suite
' calls, in the element shapes the client proxies expect, from data kept under the data folder:
'   received/  every e-mail, log package, exception, survey, registration and licence request sent
'   users/     EzBackupUsers user records (<UserID>.xml)
'   Coupons.xml, Messages.xml  coupons and messages the services hand out (written by a test)
'   ftp/Updates/<version>/...  update files the update service offers (also served over FTP)
Imports System.Net
Imports System.Xml

Friend Class SoapServer
    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    ' Proxies and their data types use different namespaces for one service; fields written
    ' anew are written in each of them (a reader skips elements of a namespace it does not know).
    Private Shared ReadOnly TypeNamespaces As New Dictionary(Of String, XNamespace()) From {
        {"ezbackupusers", {"http://calrevel.com/webservices/EzBackupUsers", "http://vendor.example/webservices/EzBackupUsers"}},
        {"couponsmanager", {"http://coupons.example/webservices/Coupons", "http://calrevel.com/webservices/Coupons"}}}
    ' Result code with which the licence server refuses every request (SOLO "not registered").
    Private Const Refused As Integer = 300

    Private ReadOnly Data As String
    Private ReadOnly Listener As New HttpListener
    Private ReadOnly Ops As Dictionary(Of String, Action(Of XElement, XElement))
    Private Counter As Integer

    Sub New(data As String, port As Integer)
        Me.Data = data
        If Directory.Exists(Path.Combine(data, "received")) Then Counter = Directory.GetFiles(Path.Combine(data, "received")).Length
        Listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", port))
        Ops = New Dictionary(Of String, Action(Of XElement, XElement))(StringComparer.OrdinalIgnoreCase) From {
            {"EzBackupUsers/Notification", AddressOf Notification},
            {"EzBackupUsers/QueryInfo", AddressOf QueryInfo},
            {"EzBackupUsers/SetActivation", AddressOf SetActivation},
            {"EzBackupUsers/UpdateInsertUserInfo", AddressOf UpdateInsertUserInfo},
            {"EzBackupUsers/QueryCoupon", AddressOf QueryCoupon},
            {"EzBackupUsers/LogException", AddressOf Record},
            {"EzBackupUsers/SendEmailNotification", AddressOf Record},
            {"CouponsManager/QueryCoupon", AddressOf QueryCoupon},
            {"Support/SendNotifyEmailToSOLROTIA", AddressOf SendNotifyEmail},
            {"LogSupport/SendLogSupportEmail", AddressOf RecordTrue},
            {"LogSupport/SendLogSupportPackage", AddressOf RecordTrue},
            {"LogSupport/SendExceptionReportEmail", AddressOf RecordTrue},
            {"EzSurvey/EmailSurveyResults", AddressOf Record},
            {"EzRegistration/RegisterCustomer", AddressOf Record},
            {"EzMessageQueue/GetProductMessagesForDate", AddressOf GetProductMessagesForDate},
            {"EzUpdate/GetLatestUpdate", AddressOf GetLatestUpdate},
            {"EzUpdate/GetNextUpdateFileName", AddressOf GetNextUpdateFileName},
            {"EzUpdate/IsUpdateAvailable", AddressOf IsUpdateAvailable},
            {"EzUpdate/IsUpdateAvailableForComponent", AddressOf IsUpdateAvailableForComponent},
            {"EzUpdate/IsUpgradeAvailable", AddressOf IsUpgradeAvailable},
            {"XmlLicenseService/InfoCheck", AddressOf LicenceRefusal},
            {"XmlLicenseService/UpdateCheck", AddressOf LicenceRefusal},
            {"XmlLicenseService/ValidateRegistration", AddressOf LicenceRefusal},
            {"XmlLicenseService/Register", AddressOf LicenceRefusal},
            {"XmlLicenseService/UpdateRegistration", AddressOf LicenceRefusal},
            {"ActivationServer/ActivateLicense", AddressOf ActivateLicense}}
    End Sub

    Sub Start()
        Listener.Start()
        Dim t As New Threading.Thread(
            Sub()
                Do
                    Dim ctx As HttpListenerContext = Listener.GetContext()
                    Try
                        Handle(ctx)
                    Catch ex As Exception
                        Console.Error.WriteLine(ex.ToString())
                    End Try
                Loop
            End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Service As String

    Private Sub Handle(ctx As HttpListenerContext)
        Dim status As Integer = 200
        Dim body As XElement
        Try
            Service = Path.GetFileNameWithoutExtension(ctx.Request.Url.AbsolutePath)
            Dim op As XElement = XDocument.Load(ctx.Request.InputStream).Root.Element(Soap + "Body").Elements().First()
            Dim handler As Action(Of XElement, XElement) = Nothing
            If Not Ops.TryGetValue(Service & "/" & op.Name.LocalName, handler) Then
                Throw New InvalidOperationException("No operation " & op.Name.LocalName & " on service " & Service)
            End If
            body = New XElement(op.Name.Namespace + (op.Name.LocalName & "Response"))
            handler(op, body)
        Catch ex As Exception
            status = 500
            body = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Server"), New XElement("faultstring", ex.Message))
        End Try
        Dim env As New XDocument(New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName), New XElement(Soap + "Body", body)))
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = "text/xml; charset=utf-8"
        Using w As XmlWriter = XmlWriter.Create(ctx.Response.OutputStream, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
            env.Save(w)
        End Using
        ctx.Response.Close()
    End Sub

#Region "Helpers"
    Private Shared Function C(el As XElement, name As String) As XElement
        If el Is Nothing Then Return Nothing
        Return el.Elements().FirstOrDefault(Function(x) x.Name.LocalName = name)
    End Function

    Private Shared Function V(el As XElement, name As String) As String
        Dim x As XElement = C(el, name)
        Return If(x Is Nothing, Nothing, x.Value)
    End Function

    ' Namespaces of a data type: those of the fields the client sent, else the service's list.
    Private Function TypeNs(el As XElement, reply As XElement) As XNamespace()
        Dim sent As XNamespace() = If(el Is Nothing, New XNamespace() {}, el.Elements().Select(Function(x) x.Name.Namespace).Distinct().ToArray())
        If sent.Length > 0 Then Return sent
        Dim list As XNamespace() = Nothing
        Return If(TypeNamespaces.TryGetValue(Service.ToLowerInvariant(), list), list, New XNamespace() {reply.Name.Namespace})
    End Function

    ' Replaces field name of el by value (text or child elements), once in each namespace.
    Private Shared Sub SetF(el As XElement, nss As XNamespace(), name As String, value As Object)
        el.Elements().Where(Function(x) x.Name.LocalName = name).Remove()
        For Each ns As XNamespace In nss
            el.Add(New XElement(ns + name, value))
        Next
    End Sub

    ' Fields in each namespace of nss, for a data type nested in another.
    Private Shared Function Fields(nss As XNamespace(), ParamArray pairs As Object()) As List(Of XElement)
        Dim list As New List(Of XElement)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            If pairs(i + 1) Is Nothing Then Continue For
            For Each ns As XNamespace In nss
                list.Add(New XElement(ns + CStr(pairs(i)), pairs(i + 1)))
            Next
        Next
        Return list
    End Function

    Private Shared Sub Result(reply As XElement, value As Object)
        reply.Add(New XElement(reply.Name.Namespace + (reply.Name.LocalName.Replace("Response", "") & "Result"), value))
    End Sub

    ' Sends a ByRef parameter back under the reply, keeping the namespaces of its fields.
    Private Shared Sub Echo(reply As XElement, param As XElement)
        If param IsNot Nothing Then reply.Add(New XElement(reply.Name.Namespace + param.Name.LocalName, param.Nodes()))
    End Sub

    ' Keeps a request in received/ where a test can read it.
    Private Sub Record(op As XElement, reply As XElement)
        Dim folder As String = Path.Combine(Data, "received")
        Directory.CreateDirectory(folder)
        Dim n As Integer = Threading.Interlocked.Increment(Counter)
        op.Save(Path.Combine(folder, String.Format("{0:yyyyMMdd-HHmmss}-{1:D4}-{2}-{3}.xml", Now, n, Service, op.Name.LocalName)))
    End Sub

    Private Sub RecordTrue(op As XElement, reply As XElement)
        Record(op, reply)
        Result(reply, True)
    End Sub
#End Region

#Region "EzBackupUsers: user records"
    ' Fields of a user record that are not RegistrationInfo fields.
    Private Shared ReadOnly ServerFields As String() = {"UserID", "Notification", "LicenseType", "MaintenanceDate", "MaintenanceStatus", "ActivationDate"}

    Private Function UserFile(id As String) As String
        Dim folder As String = Path.Combine(Data, "users")
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, String.Join("_", id.Split(Path.GetInvalidFileNameChars())) & ".xml")
    End Function

    ' The user with this UserID, else the one holding this licence code, else Nothing.
    Private Function FindUser(id As String, licence As String) As XElement
        If Not String.IsNullOrEmpty(id) AndAlso File.Exists(UserFile(id)) Then Return XElement.Load(UserFile(id))
        If String.IsNullOrEmpty(licence) Then Return Nothing
        Return Directory.GetFiles(Path.Combine(Data, "users"), "*.xml").Select(Function(f) XElement.Load(f)).FirstOrDefault(Function(u) V(u, "LicenseCode") = licence)
    End Function

    Private Function LoadUser(id As String) As XElement
        Dim u As XElement = FindUser(id, Nothing)
        Return If(u, New XElement("User", New XElement("UserID", id)))
    End Function

    Private Sub SaveUser(u As XElement, ParamArray pairs As String())
        For i As Integer = 0 To pairs.Length - 1 Step 2
            If pairs(i + 1) IsNot Nothing Then u.SetElementValue(pairs(i), pairs(i + 1))
        Next
        u.Save(UserFile(V(u, "UserID")))
    End Sub

    ' Notification(ByRef Notify As WebNotification): stores the user's registration data and
    ' the notification; a user without a UserID gets a new one. Answers status True and the UserID.
    Private Sub Notification(op As XElement, reply As XElement)
        Dim n As XElement = C(op, "Notify")
        If n Is Nothing Then Throw New ArgumentException("Notify is missing")
        Dim id As String = V(n, "UserID")
        If String.IsNullOrEmpty(id) Then id = Guid.NewGuid().ToString()
        Dim u As XElement = LoadUser(id)
        Dim reg As XElement = C(n, "UserInfo")
        If reg IsNot Nothing Then
            For Each f As XElement In reg.Elements().Where(Function(x) Not x.HasElements)
                u.SetElementValue(f.Name.LocalName, f.Value)
            Next
        End If
        u.Add(New XElement("Notification", New XAttribute("Type", If(V(n, "Type"), "")), New XAttribute("Time", XmlConvert.ToString(Now, XmlDateTimeSerializationMode.Local))))
        SaveUser(u, "MaintenanceDate", If(V(n, "Type") = "UpdateMaintenanceDate", V(C(n, "MaintenenceInfo"), "ExperaionDate"), Nothing))
        Dim nss As XNamespace() = TypeNs(n, reply)
        SetF(n, nss, "UserID", id)
        SetF(n, nss, "status", True)
        Echo(reply, n)
    End Sub

    ' QueryInfo(ByRef Query As WebQueryUserInfo): finds the user by UserID or LicenseID and
    ' answers its UserID, registration data and maintenance date. status is True when the user
    ' is known (for maintenance queries: and has a maintenance date).
    Private Sub QueryInfo(op As XElement, reply As XElement)
        Dim q As XElement = C(op, "Query")
        If q Is Nothing Then Throw New ArgumentException("Query is missing")
        Dim nss As XNamespace() = TypeNs(q, reply)
        Dim all As XNamespace() = TypeNamespaces("ezbackupusers")
        Dim u As XElement = FindUser(V(q, "UserID"), V(q, "LicenseID"))
        Dim found As Boolean = u IsNot Nothing
        If found Then
            SetF(q, nss, "UserID", V(u, "UserID"))
            SetF(q, nss, "UserInfo", u.Elements().Where(Function(x) Not ServerFields.Contains(x.Name.LocalName)).SelectMany(Function(x) Fields(all, x.Name.LocalName, x.Value)))
            Dim md As String = V(u, "MaintenanceDate")
            If md IsNot Nothing Then
                SetF(q, nss, "MaintenenceInfo", Fields(all, "Valid", XmlConvert.ToDateTime(md, XmlDateTimeSerializationMode.Local) > Now, "ExperaionDate", md))
            ElseIf If(V(q, "Type"), "").StartsWith("Mainten") Then
                found = False
            End If
        End If
        SetF(q, nss, "status", found)
        Echo(reply, q)
    End Sub

    ' SetActivation(UserID, LicenseCode, UserPassword, LicenseType, UserName, MachineName,
    ' maintenanceDate, MaintenancStatus): records the activation and maintenance date of the user.
    Private Sub SetActivation(op As XElement, reply As XElement)
        SaveUser(LoadUser(V(op, "UserID")), "LicenseCode", V(op, "LicenseCode"), "LicensePassword", V(op, "UserPassword"),
                 "LicenseType", V(op, "LicenseType"), "UserName", V(op, "UserName"), "MachineName", V(op, "MachineName"),
                 "MaintenanceDate", V(op, "maintenanceDate"), "MaintenanceStatus", V(op, "MaintenancStatus"),
                 "ActivationDate", XmlConvert.ToString(Now, XmlDateTimeSerializationMode.Local))
    End Sub

    ' UpdateInsertUserInfo(UserID, LicenseType, License, Password, UserName, MachineName, company,
    ' firstName, ... email): inserts or updates the user, under the names of RegistrationInfo.
    Private Sub UpdateInsertUserInfo(op As XElement, reply As XElement)
        SaveUser(LoadUser(V(op, "UserID")), "LicenseType", V(op, "LicenseType"), "LicenseCode", V(op, "License"),
                 "LicensePassword", V(op, "Password"), "UserName", V(op, "UserName"), "MachineName", V(op, "MachineName"),
                 "Company", V(op, "company"), "firstName", V(op, "firstName"), "lastName", V(op, "lastName"),
                 "Address1", V(op, "address1"), "Address2", V(op, "address2"), "City", V(op, "city"), "State", V(op, "state"),
                 "ZipCode", V(op, "zip"), "Country", V(op, "country"), "PhoneNumber", V(op, "phoneNumber"), "email", V(op, "email"))
    End Sub
#End Region

#Region "Coupons, messages, support e-mail"
    ' QueryCoupon(ByRef RequestCoupon): the first coupon of Coupons.xml
    ' (<Coupons><Coupon><EzBackupBuild/><Catagory/><LicenseType/><DiscountCode/>...</Coupon></Coupons>,
    ' fields named as in RequestCoupon) whose build and category match the request, whose
    ' LicenseType matches if given and which has not expired. Its fields are copied into the request.
    Private Sub QueryCoupon(op As XElement, reply As XElement)
        Dim rq As XElement = C(op, "RequestCoupon")
        Dim file As String = Path.Combine(Data, "Coupons.xml")
        Dim match As XElement = Nothing
        If rq IsNot Nothing AndAlso IO.File.Exists(file) Then
            match = XElement.Load(file).Elements().FirstOrDefault(
                Function(cp) String.Equals(V(cp, "EzBackupBuild"), V(rq, "EzBackupBuild"), StringComparison.OrdinalIgnoreCase) AndAlso
                             String.Equals(V(cp, "Catagory"), V(rq, "Catagory"), StringComparison.OrdinalIgnoreCase) AndAlso
                             (String.IsNullOrEmpty(V(cp, "LicenseType")) OrElse V(cp, "LicenseType") = V(rq, "LicenseType")) AndAlso
                             (String.IsNullOrEmpty(V(cp, "ExperationDate")) OrElse XmlConvert.ToDateTime(V(cp, "ExperationDate"), XmlDateTimeSerializationMode.Local) >= Today))
        End If
        If match IsNot Nothing Then
            Dim nss As XNamespace() = TypeNs(rq, reply)
            For Each f As XElement In match.Elements()
                SetF(rq, nss, f.Name.LocalName, f.Value)
            Next
        End If
        Result(reply, match IsNot Nothing)
        Echo(reply, rq)
    End Sub

    ' GetProductMessagesForDate(productName, date) As Message(): the messages of Messages.xml
    ' (<Messages><Message Product="..." Date="yyyy-MM-dd"><ID/><Title/><Body/><URL/></Message></Messages>)
    ' for that product and day.
    Private Sub GetProductMessagesForDate(op As XElement, reply As XElement)
        Dim file As String = Path.Combine(Data, "Messages.xml")
        Dim ns As XNamespace = reply.Name.Namespace
        Dim day As Date
        Dim wanted As String = V(op, "date")
        If Date.TryParse(wanted, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, day) Then wanted = day.ToString("yyyy-MM-dd")
        Dim list As IEnumerable(Of XElement) = If(IO.File.Exists(file), XElement.Load(file).Elements(), Enumerable.Empty(Of XElement)())
        Result(reply, list.Where(Function(m) String.Equals(CStr(m.Attribute("Product")), V(op, "productName"), StringComparison.OrdinalIgnoreCase) AndAlso
                                             CStr(m.Attribute("Date")) = wanted).
                           Select(Function(m) New XElement(ns + "Message", m.Elements().Select(Function(f) New XElement(ns + f.Name.LocalName, f.Value)))))
    End Sub

    ' SendNotifyEmailToSOLROTIA(UserInfo): keeps the e-mail; True unless it names an attachment
    ' ("webservices/<path>") that has not been uploaded to the FTP folder.
    Private Sub SendNotifyEmail(op As XElement, reply As XElement)
        Record(op, reply)
        Dim attachment As String = V(C(op, "UserInfo"), "Attachement")
        Dim ok As Boolean = C(op, "UserInfo") IsNot Nothing
        If ok AndAlso Not String.IsNullOrEmpty(attachment) Then
            Dim rel As String = attachment.Replace("\"c, "/"c)
            If rel.StartsWith("webservices/", StringComparison.OrdinalIgnoreCase) Then rel = rel.Substring("webservices/".Length)
            Dim full As String = Path.Combine(Data, "ftp")
            For Each s As String In rel.Split("/"c).Where(Function(x) x <> "")
                Dim cur As String = full
                full = If(Directory.Exists(cur), Directory.GetFileSystemEntries(cur).FirstOrDefault(Function(e) String.Equals(Path.GetFileName(e), s, StringComparison.OrdinalIgnoreCase)), Nothing)
                If full Is Nothing Then Exit For
            Next
            ok = full IsNot Nothing AndAlso IO.File.Exists(full)
        End If
        Result(reply, ok)
    End Sub
#End Region

#Region "EzUpdate (007 EzUpdates proxy)"
    ' The newest folder ftp/Updates/<version> above the client's CurrentVer.Build, or Nothing.
    Private Function NewestUpdate(info As XElement) As DirectoryInfo
        Dim root As New DirectoryInfo(Path.Combine(Data, "ftp", "Updates"))
        If Not root.Exists Then Return Nothing
        Dim current As Version = Nothing
        If Not Version.TryParse(If(V(C(info, "CurrentVer"), "Build"), ""), current) Then current = New Version(0, 0)
        Dim found As Version = Nothing
        Return root.GetDirectories().Where(Function(d) Version.TryParse(d.Name, found) AndAlso found > current).OrderByDescending(Function(d) Version.Parse(d.Name)).FirstOrDefault()
    End Function

    ' One update file as EzFilesVersions. RelativeInstallPath is "C:\" plus its folder inside the
    ' version folder; PhysicalPath is where the client's download maps it to the FTP path.
    Private Shared Function FileEntry(nss As XNamespace(), folder As DirectoryInfo, f As FileInfo) As List(Of XElement)
        Dim rel As String = f.DirectoryName.Substring(folder.FullName.Length).Replace("/"c, "\"c).Trim("\"c)
        Dim ver As String = FileVersionInfo.GetVersionInfo(f.FullName).FileVersion
        Return Fields(nss, "Name", f.Name, "Version", If(ver, ""), "Size", f.Length.ToString(), "LastWriteTimeUtc", f.LastWriteTimeUtc,
                      "LastWriteTime", f.LastWriteTime, "RelativeInstallPath", "C:\" & rel, "CurrentFilePath", ("C:\" & rel).TrimEnd("\"c) & "\" & f.Name,
                      "PhysicalPath", "d:\inetpub\updateserver\webservices\Updates\" & folder.Name & "\" & If(rel = "", "", rel & "\") & f.Name)
    End Function

    Private Shared Function UpdateFiles(folder As DirectoryInfo) As FileInfo()
        Return folder.GetFiles("*", SearchOption.AllDirectories).OrderBy(Function(f) f.FullName, StringComparer.Ordinal).ToArray()
    End Function

    ' GetLatestUpdate(ByRef VerInfo As EzUpdatesInfo) As Boolean: the files of the newest update
    ' above CurrentVer.Build (TotalFiles 0 when there is none); Major when the major version grows.
    Private Sub GetLatestUpdate(op As XElement, reply As XElement)
        Dim info As XElement = C(op, "VerInfo")
        If info Is Nothing Then Throw New ArgumentException("VerInfo is missing")
        Dim nss As XNamespace() = TypeNs(info, reply)
        Dim folder As DirectoryInfo = NewestUpdate(info)
        Dim files As FileInfo() = If(folder Is Nothing, New FileInfo() {}, UpdateFiles(folder))
        SetF(info, nss, "TotalFiles", files.Length)
        If files.Length > 0 Then
            Dim current As Version = Nothing
            Dim major As Boolean = Version.TryParse(V(C(info, "CurrentVer"), "Build"), current) AndAlso Version.Parse(folder.Name).Major > current.Major
            SetF(info, nss, "UpdateType", If(major, "Major", "Minor"))
            SetF(info, nss, "LastVer", Fields(nss, "Assembly", V(C(info, "CurrentVer"), "Assembly"), "Build", folder.Name, "ReleasedDate", folder.LastWriteTime))
            SetF(info, nss, "ModifiedFile", FileEntry(nss, folder, files(0)))
            SetF(info, nss, "ModifiedFileIndex", 0)
            If major Then SetF(info, nss, "UpgardeFile", files(0).Name)
            SetF(info, nss, "ModifiedFilesList", files.SelectMany(Function(f) nss.Select(Function(ns) New XElement(ns + "EzFilesVersions", FileEntry({ns}, folder, f)))))
        End If
        Result(reply, True)
        Echo(reply, info)
    End Sub

    ' GetNextUpdateFileName(ByRef VerInfo): ModifiedFile becomes file number ModifiedFileIndex of
    ' the newest update (left out when there is no such file).
    Private Sub GetNextUpdateFileName(op As XElement, reply As XElement)
        Dim info As XElement = C(op, "VerInfo")
        If info Is Nothing Then Throw New ArgumentException("VerInfo is missing")
        Dim nss As XNamespace() = TypeNs(info, reply)
        Dim folder As DirectoryInfo = NewestUpdate(info)
        Dim files As FileInfo() = If(folder Is Nothing, New FileInfo() {}, UpdateFiles(folder))
        Dim index As Integer = CInt(If(V(info, "ModifiedFileIndex"), "0"))
        C(info, "ModifiedFile")?.Remove()
        If index >= 0 AndAlso index < files.Length Then SetF(info, nss, "ModifiedFile", FileEntry(nss, folder, files(index)))
        Echo(reply, info)
    End Sub
#End Region

#Region "Licence server: always refuses"
    ' XmlLicenseService InfoCheck/UpdateCheck/ValidateRegistration/Register/UpdateRegistration:
    ' keeps the request and answers ResultCode 300 (not registered) for every licence.
    Private Sub LicenceRefusal(op As XElement, reply As XElement)
        Record(op, reply)
        Dim request As XElement = C(op, "xml")?.Elements().FirstOrDefault()
        Result(reply, New XElement(If(request Is Nothing, op.Name.LocalName, request.Name.LocalName),
                                   New XElement("ResultCode", Refused), New XElement("LicenseID", V(request, "LicenseID")),
                                   New XElement("EnteredDate", "0001-01-01"), New XElement("DownloadExpiration", "0001-01-01")))
    End Sub

    ' ActivationServer ActivateLicense(...) As Activation: keeps the request; activation is
    ' always refused (ErrorCode 300, no registration codes).
    Private Sub ActivateLicense(op As XElement, reply As XElement)
        Record(op, reply)
        Dim ns As XNamespace = reply.Name.Namespace
        Result(reply, {New XElement(ns + "ErrorCode", Refused), New XElement(ns + "LicenseID", If(V(op, "LicenseID"), "0")),
                       New XElement(ns + "Quantity", 0), New XElement(ns + "RegCode1", 0), New XElement(ns + "RegCode2", 0), New XElement(ns + "UnlocksLeft", 0)})
    End Sub
#End Region
End Class
