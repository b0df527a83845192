// Stand-in for the company's mail server (mail.company.example, port 25) that the report mailer
// (src/Report.cs) sends through; none can be had here, and the NuGet SMTP servers either don't
// target .NET Framework (SmtpServer) or fail on Mono when a message arrives (netDumbster). It
// listens on loopback only, takes each message over plain SMTP (no TLS, no sign-in asked for) and
// stores it as <folder>/<n>.eml: an X-Sender line and one X-Receiver line per recipient, as in a
// pickup folder, then the message as sent.
//
//   MailServer.exe <port> <folder>
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

public static class MailServer
{
    static int count;

    public static int Main(string[] args)
    {
        if (args.Length < 2) { Console.Error.WriteLine("MailServer.exe <port> <folder>"); return 1; }
        var listener = Start(int.Parse(args[0]));
        Console.WriteLine("listening on 127.0.0.1:" + args[0] + ", storing in " + Path.GetFullPath(args[1]));
        Serve(listener, args[1]);
        return 0;
    }

    /// <summary>Listens on the loopback port.</summary>
    public static TcpListener Start(int port)
    {
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        return listener;
    }

    /// <summary>Serves each connection on its own thread, until the listener stops.</summary>
    public static void Serve(TcpListener listener, string folder)
    {
        Directory.CreateDirectory(folder);
        count = Directory.GetFiles(folder, "*.eml").Length;
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => Session(client, folder)) { IsBackground = true }.Start();
        }
    }

    static void Session(TcpClient client, string folder)
    {
        using (client)
        using (var reader = new StreamReader(client.GetStream(), Encoding.ASCII))
        using (var writer = new StreamWriter(client.GetStream(), Encoding.ASCII) { NewLine = "\r\n", AutoFlush = true })
        {
            var envelope = new StringBuilder();
            writer.WriteLine("220 mail stand-in ready");
            for (string line; (line = reader.ReadLine()) != null;)
            {
                var command = line.Length < 4 ? line.ToUpperInvariant() : line.Substring(0, 4).ToUpperInvariant();
                if (command == "HELO" || command == "EHLO" || command == "NOOP") writer.WriteLine("250 OK");
                else if (command == "RSET") { envelope.Clear(); writer.WriteLine("250 OK"); }
                else if (command == "MAIL") { envelope.Clear().Append("X-Sender: " + Address(line) + "\r\n"); writer.WriteLine("250 OK"); }
                else if (command == "RCPT") { envelope.Append("X-Receiver: " + Address(line) + "\r\n"); writer.WriteLine("250 OK"); }
                else if (command == "DATA")
                {
                    writer.WriteLine("354 End with <CRLF>.<CRLF>");
                    var message = new StringBuilder(envelope.ToString());
                    for (string data; (data = reader.ReadLine()) != null && data != ".";)
                        message.Append(data.StartsWith(".") ? data.Substring(1) : data).Append("\r\n");
                    var file = Path.Combine(folder, Interlocked.Increment(ref count) + ".eml");
                    File.WriteAllText(file, message.ToString(), Encoding.ASCII);
                    Console.WriteLine("stored " + file);
                    writer.WriteLine("250 OK");
                }
                else if (command == "QUIT") { writer.WriteLine("221 Bye"); return; }
                else writer.WriteLine("502 Command not implemented");
            }
        }
    }

    /// <summary>The address between the angle brackets of MAIL FROM:&lt;…&gt; or RCPT TO:&lt;…&gt;.</summary>
    static string Address(string line)
    {
        int start = line.IndexOf('<'), end = line.LastIndexOf('>');
        return start >= 0 && end > start ? line.Substring(start + 1, end - start - 1) : line.Substring(line.IndexOf(':') + 1).Trim();
    }
}
