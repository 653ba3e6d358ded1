Public Module Hosts
    Public ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", ".."))

    ''' <summary>
    ''' A port on 127.0.0.1 that is free, with the one after it.
    ''' </summary>
    Public Function FreePort() As Integer
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
    End Function

    Public Sub WaitUntilListening(port As Integer)
        Assert.True(Threading.SpinWait.SpinUntil(Function()
                                                     Try
                                                         Using client As New Net.Sockets.TcpClient("127.0.0.1", port)
                                                             Return True
                                                         End Using
                                                     Catch ex As Net.Sockets.SocketException
                                                         Threading.Thread.Sleep(100)
                                                         Return False
                                                     End Try
                                                 End Function, 30000), "nothing listens on port " & port)
    End Sub
End Module

''' <summary>
''' Debian's aiosmtpd on 127.0.0.1, on a free port, keeping each message it receives as a file in
''' a Maildir of its own, refusing mail to nobody@ as refusing_mailbox.py says.
''' </summary>
Public NotInheritable Class MailServer
    Implements IDisposable

    Public ReadOnly Port As Integer = FreePort()
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
    Private ReadOnly server As Process

    Public Sub New()
        For Each name In {"tmp", "new", "cur"}
            Directory.CreateDirectory(Path.Combine(folder, name))
        Next
        server = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & Port & " -c refusing_mailbox.RefusingMailbox " & folder) With {.UseShellExecute = False, .WorkingDirectory = Path.Combine(Root, "tests")})
        WaitUntilListening(Port)
    End Sub

    ''' <summary>
    ''' The next message received, waiting for it while pump runs (a form's messages, say).
    ''' </summary>
    Public Function NextMessage(Optional pump As Action = Nothing) As MimeKit.MimeMessage
        Dim deadline = Now.AddSeconds(20)
        Do While Now < deadline
            For Each file In Directory.GetFiles(Path.Combine(folder, "new"))
                Dim message = MimeKit.MimeMessage.Load(file)
                IO.File.Delete(file)
                Return message
            Next
            If pump IsNot Nothing Then pump()
            Threading.Thread.Sleep(50)
        Loop
        Throw New TimeoutException("no mail was received")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        server.WaitForExit()
    End Sub
End Class

''' <summary>
''' A web app served by the README's start command, and a browser's session with it.
''' </summary>
Public NotInheritable Class WebApp
    Implements IDisposable

    Private ReadOnly port As Integer = FreePort()
    Private ReadOnly host As Process
    Private ReadOnly cookies As New Net.CookieContainer()

    Public Sub New(folder As String)
        host = Process.Start(New ProcessStartInfo("bash", Path.Combine(Root, "serve") & " " & Path.Combine(Root, folder) & " " & port) With {.UseShellExecute = False})
        WaitUntilListening(port)
        WaitUntilListening(port + 1)
    End Sub

    ''' <summary>
    ''' GETs the page and, given fields, POSTs its form back as a browser does, with the hidden
    ''' fields it sent. Gives the address, the status label and the Content-Type of the last page.
    ''' </summary>
    Public Function Open(page As String, ParamArray fields() As String) As (Url As String, Status As String, ContentType As String)
        Dim response = Request(page, Nothing)
        If fields.Length > 0 Then
            Dim form = Regex.Matches(response.Text, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]+"" value=""([^""]*)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value & "=" & Uri.EscapeDataString(m.Groups(2).Value)).ToList()
            For i = 0 To fields.Length - 1 Step 2
                form.Add(fields(i) & "=" & Uri.EscapeDataString(fields(i + 1)))
            Next
            response = Request(page, String.Join("&", form))
        End If
        Dim status = Regex.Match(response.Text, "<span id=""(labelStatus|validator1)""[^>]*>([^<]*)<")
        Return (response.Url, Net.WebUtility.HtmlDecode(status.Groups(2).Value) & If(response.Text.Contains("id=""hyperlinkBack"""), " [Back]", ""), response.ContentType)
    End Function

    Private Function Request(page As String, form As String) As (Url As String, Text As String, ContentType As String)
        Dim web = CType(Net.WebRequest.Create("http://127.0.0.1:" & port & "/" & page), Net.HttpWebRequest)
        web.CookieContainer = cookies
        web.Timeout = 120000
        If form IsNot Nothing Then
            web.Method = "POST"
            web.ContentType = "application/x-www-form-urlencoded"
            Using writer As New StreamWriter(web.GetRequestStream())
                writer.Write(form)
            End Using
        End If
        Using response = web.GetResponse(), reader As New StreamReader(response.GetResponseStream())
            Return (response.ResponseUri.PathAndQuery, reader.ReadToEnd(), response.ContentType)
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Process.Start("kill", host.Id.ToString()).WaitForExit()
        host.WaitForExit()
    End Sub
End Class
