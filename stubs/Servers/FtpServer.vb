' Stand-in server for the suite's FTP sites (update downloads, log and exception upload), which
' cannot be had here. Serves and receives the files under one root folder, passive mode only.
' Paths may use "\" and any letter case; STOR makes the folders the path names.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Friend Class FtpServer
    ' The user names and passwords that the suite's code holds, plus "anonymous".
    Private Shared ReadOnly Accounts As New Dictionary(Of String, String) From {
        {"<FTP_USER>", "<FTP_PASSWORD>"}, {"updatesvc", "<FTP_PASSWORD>"},
        {"webservices", "FTP_PASSWORD_PLACEHOLDER"}, {"<FTP_USER_MIVEZO>", "<FTP_PASSWORD_MIVEZO>"}}
    Private ReadOnly Root As String
    Private ReadOnly Listener As TcpListener

    Sub New(root As String, port As Integer)
        Me.Root = root
        Listener = New TcpListener(IPAddress.Loopback, port)
    End Sub

    Sub Start()
        Listener.Start()
        Dim t As New Threading.Thread(
            Sub()
                Do
                    Dim client As TcpClient = Listener.AcceptTcpClient()
                    Dim s As New Threading.Thread(Sub() Session(client)) With {.IsBackground = True}
                    s.Start()
                Loop
            End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Session(client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.UTF8)
            Dim writer As New StreamWriter(stream, New UTF8Encoding(False)) With {.AutoFlush = True, .NewLine = vbCrLf}
            Dim user As String = "", loggedIn As Boolean = False, cwd As String = "/"
            Dim pasv As TcpListener = Nothing
            writer.WriteLine("220 Stand-in FTP server ready")
            Do
                Dim line As String
                Try
                    line = reader.ReadLine()
                Catch ex As IOException
                    Exit Do
                End Try
                If line Is Nothing Then Exit Do
                Dim sp As Integer = line.IndexOf(" "c)
                Dim cmd As String = If(sp < 0, line, line.Substring(0, sp)).ToUpperInvariant()
                Dim arg As String = If(sp < 0, "", line.Substring(sp + 1))
                If cmd = "USER" Then
                    user = arg : loggedIn = False
                    writer.WriteLine("331 Password required")
                    Continue Do
                ElseIf cmd = "PASS" Then
                    loggedIn = user = "anonymous" OrElse (Accounts.ContainsKey(user) AndAlso Accounts(user) = arg)
                    writer.WriteLine(If(loggedIn, "230 Logged in", "530 Login incorrect"))
                    Continue Do
                ElseIf cmd = "QUIT" Then
                    writer.WriteLine("221 Bye")
                    Exit Do
                ElseIf Not loggedIn Then
                    writer.WriteLine("530 Not logged in")
                    Continue Do
                End If
                Dim virt As String = cwd
                Dim full As String = Resolve(cwd, arg, virt)
                Try
                    Select Case cmd
                        Case "SYST" : writer.WriteLine("215 UNIX Type: L8")
                        Case "FEAT" : writer.WriteLine("211-Features:" & vbCrLf & " SIZE" & vbCrLf & " MDTM" & vbCrLf & " EPSV" & vbCrLf & " PASV" & vbCrLf & " UTF8" & vbCrLf & "211 End")
                        Case "OPTS", "NOOP", "MODE", "STRU", "ALLO", "TYPE" : writer.WriteLine("200 OK")
                        Case "PWD", "XPWD" : writer.WriteLine("257 """ & cwd & """")
                        Case "CWD", "XCWD", "CDUP"
                            If cmd = "CDUP" Then full = Resolve(cwd, "..", virt)
                            If Directory.Exists(full) Then
                                cwd = virt
                                writer.WriteLine("250 OK")
                            Else
                                writer.WriteLine("550 No such folder")
                            End If
                        Case "MKD", "XMKD"
                            Directory.CreateDirectory(full)
                            writer.WriteLine("257 """ & virt & """ created")
                        Case "DELE"
                            If File.Exists(full) Then File.Delete(full)
                            writer.WriteLine(If(File.Exists(full), "550 Not deleted", "250 Deleted"))
                        Case "SIZE"
                            writer.WriteLine(If(File.Exists(full), "213 " & New FileInfo(full).Length, "550 No such file"))
                        Case "MDTM"
                            writer.WriteLine(If(File.Exists(full), "213 " & File.GetLastWriteTimeUtc(full).ToString("yyyyMMddHHmmss"), "550 No such file"))
                        Case "PASV", "EPSV"
                            If pasv IsNot Nothing Then pasv.Stop()
                            pasv = New TcpListener(IPAddress.Loopback, 0)
                            pasv.Start()
                            Dim port As Integer = CType(pasv.LocalEndpoint, IPEndPoint).Port
                            writer.WriteLine(If(cmd = "PASV", String.Format("227 Entering Passive Mode (127,0,0,1,{0},{1})", port \ 256, port Mod 256),
                                                String.Format("229 Entering Extended Passive Mode (|||{0}|)", port)))
                        Case "RETR", "STOR", "APPE", "LIST", "NLST"
                            If cmd = "RETR" AndAlso Not File.Exists(full) Then
                                writer.WriteLine("550 No such file")
                                Continue Do
                            End If
                            If pasv Is Nothing Then
                                writer.WriteLine("425 Use PASV first")
                                Continue Do
                            End If
                            writer.WriteLine("150 Opening data connection")
                            Using data As TcpClient = pasv.AcceptTcpClient(), ds As NetworkStream = data.GetStream()
                                Select Case cmd
                                    Case "RETR"
                                        Using f As FileStream = File.OpenRead(full) : f.CopyTo(ds) : End Using
                                    Case "STOR", "APPE"
                                        Directory.CreateDirectory(Path.GetDirectoryName(full))
                                        Using f As New FileStream(full, If(cmd = "STOR", FileMode.Create, FileMode.Append)) : ds.CopyTo(f) : End Using
                                    Case Else
                                        Dim bytes As Byte() = Encoding.UTF8.GetBytes(Listing(If(arg.StartsWith("-"), Resolve(cwd, "", virt), full), cmd = "NLST"))
                                        ds.Write(bytes, 0, bytes.Length)
                                End Select
                            End Using
                            pasv.Stop() : pasv = Nothing
                            writer.WriteLine("226 Transfer complete")
                        Case Else : writer.WriteLine("502 Command not implemented")
                    End Select
                Catch ex As Exception
                    writer.WriteLine("550 " & ex.Message.Replace(vbCr, " ").Replace(vbLf, " "))
                End Try
            Loop
            If pasv IsNot Nothing Then pasv.Stop()
        End Using
    End Sub

    ' Maps an FTP path (absolute or relative to cwd, "/" or "\") to a file under Root, matching
    ' existing names without regard to letter case. virt gets the normalised FTP path.
    Private Function Resolve(cwd As String, arg As String, ByRef virt As String) As String
        Dim p As String = arg.Replace("\"c, "/"c)
        If Not p.StartsWith("/") Then p = cwd.TrimEnd("/"c) & "/" & p
        Dim parts As New List(Of String)
        For Each s As String In p.Split("/"c)
            If s = ".." Then
                If parts.Count > 0 Then parts.RemoveAt(parts.Count - 1)
            ElseIf s <> "" AndAlso s <> "." Then
                parts.Add(s)
            End If
        Next
        virt = "/" & String.Join("/", parts)
        Dim full As String = Root
        For Each s As String In parts
            Dim found As String = Nothing
            If Directory.Exists(full) Then
                found = Directory.GetFileSystemEntries(full).FirstOrDefault(Function(e) String.Equals(Path.GetFileName(e), s, StringComparison.OrdinalIgnoreCase))
            End If
            full = If(found, Path.Combine(full, s))
        Next
        Return full
    End Function

    Private Shared Function Listing(folder As String, namesOnly As Boolean) As String
        Dim sb As New StringBuilder
        If Not Directory.Exists(folder) Then Return ""
        For Each e As String In Directory.GetFileSystemEntries(folder)
            Dim isDir As Boolean = Directory.Exists(e)
            If namesOnly Then
                sb.Append(Path.GetFileName(e)).Append(vbCrLf)
            Else
                sb.AppendFormat("{0} 1 owner group {1} {2} {3}{4}", If(isDir, "drwxr-xr-x", "-rw-r--r--"), If(isDir, 0, New FileInfo(e).Length),
                                File.GetLastWriteTime(e).ToString("MMM dd HH:mm", Globalization.CultureInfo.InvariantCulture), Path.GetFileName(e), vbCrLf)
            End If
        Next
        Return sb.ToString()
    End Function
End Class
