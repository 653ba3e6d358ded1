/*
 * Accepts SMTP connections on a loopback port chosen by the OS and serves each one on its own
 * task. It answers 250 to every command it does not handle itself. MAIL and RCPT record the
 * address found between angle brackets. DATA reads lines up to the lone dot, undoes dot-stuffing,
 * parses them into a MimeMessage, queues that in Messages and starts a fresh Received, so one
 * connection can carry several mails.
 */
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Threading.Tasks;
using MimeKit;
using Xunit;

/// <summary>
/// An SMTP server on 127.0.0.1 for the tests: it refuses recipients whose address starts with
/// "refused" (550), holds the end of DATA while Hold is reset, and keeps what it received.
/// </summary>
sealed class SmtpTestServer : IDisposable {
    /// <summary>
    /// Port 0 lets the OS pick a free port, which Port reads back after Start.
    /// </summary>
    private readonly TcpListener m_Listener = new TcpListener(IPAddress.Loopback, 0);
    public readonly BlockingCollection<Received> Messages = new BlockingCollection<Received>();
    public readonly ManualResetEventSlim Hold = new ManualResetEventSlim(true);

    public sealed class Received {
        public string From;
        public List<string> Recipients;
        public MimeMessage Message;
    }

    public SmtpTestServer() {
        m_Listener.Start();
        Task.Run(async () => {
            while (true) {
                TcpClient client = await m_Listener.AcceptTcpClientAsync();
                _ = Task.Run(() => Serve(client));
            }
        });
    }

    public int Port => ((IPEndPoint)m_Listener.LocalEndpoint).Port;

    public Received Next() {
        // Waits up to 10 seconds for a message and fails the test if none comes.
        Assert.True(Messages.TryTake(out Received received, 10000), "no mail was received");
        return received;
    }

    private void Serve(TcpClient client) {
        using (client)
        using (StreamReader reader = new StreamReader(client.GetStream(), Encoding.GetEncoding("iso-8859-1")))
        using (StreamWriter writer = new StreamWriter(client.GetStream(), Encoding.ASCII) { AutoFlush = true, NewLine = "\r\n" }) {
            writer.WriteLine("220 test ready");
            Received received = new Received { Recipients = new List<string>() };
            string line;
            while ((line = reader.ReadLine()) != null) {
                // For "MAIL FROM:<a@b>" the address is "a@b"; a line with no "<" gives "".
                string verb = line.Split(' ')[0].ToUpperInvariant(), address = line.Contains("<") ? line.Substring(line.IndexOf('<') + 1).Split('>')[0] : "";
                if (verb == "MAIL") {
                    received.From = address;
                }
                else if (verb == "RCPT" && address.StartsWith("refused")) {
                    writer.WriteLine("550 5.1.1 No such user here");
                    // Skips the 250 at the end of the loop, so the refusal is the only reply.
                    continue;
                }
                else if (verb == "RCPT") {
                    received.Recipients.Add(address);
                }
                else if (verb == "DATA") {
                    writer.WriteLine("354 go ahead");
                    StringBuilder data = new StringBuilder();
                    while ((line = reader.ReadLine()) != "." && line != null) {
                        // A leading dot was added by the client for transparency, so it is removed
                        // here.
                        data.Append(line.StartsWith(".") ? line.Substring(1) : line).Append("\r\n");
                    }
                    // Blocks before storing the message and before the 250, so while Hold is reset
                    // the client's send stays in progress.
                    Hold.Wait();
                    received.Message = MimeMessage.Load(new MemoryStream(Encoding.GetEncoding("iso-8859-1").GetBytes(data.ToString())));
                    Messages.Add(received);
                    received = new Received { Recipients = new List<string>() };
                }
                else if (verb == "QUIT") {
                    writer.WriteLine("221 bye");
                    return;
                }
                // Also the reply that accepts a finished DATA, and the reply to EHLO, RSET and the
                // like.
                writer.WriteLine("250 ok");
            }
        }
    }

    public void Dispose() {
        // Hold is set first, so a Serve task waiting at the end of DATA is not left blocked.
        Hold.Set();
        m_Listener.Stop();
    }
}
