''' <summary>
''' Debian's aiosmtpd on 127.0.0.1, on a free port, keeping each message it receives as a file in
''' a Maildir of its own.
''' </summary>
Public NotInheritable Class MailServer
    Implements IDisposable

    Public ReadOnly Port As Integer
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
    Private ReadOnly server As Process

    Public Sub New()
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Port = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        For Each name In {"tmp", "new", "cur"}
            Directory.CreateDirectory(Path.Combine(folder, name))
        Next
        server = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & Port & " -c aiosmtpd.handlers.Mailbox " & folder) With {.UseShellExecute = False})
        Assert.True(Threading.SpinWait.SpinUntil(AddressOf Listening, 20000), "aiosmtpd did not start")
    End Sub

    Private Function Listening() As Boolean
        Try
            Using client As New Net.Sockets.TcpClient("127.0.0.1", Port)
                Return True
            End Using
        Catch ex As Net.Sockets.SocketException
            Threading.Thread.Sleep(100)
            Return False
        End Try
    End Function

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
