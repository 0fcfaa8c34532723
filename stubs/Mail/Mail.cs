// Stand-in for the mail server RenleLor sends to: a minimal SMTP server on 127.0.0.1 storing each message as a .eml file.
// Usage: mono Mail.exe [port=2525] [folder=mail]
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

static class Program
{
    static string folder;
    static int count;

    static void Main(string[] args)
    {
        int port = args.Length > 0 ? int.Parse(args[0]) : 2525;
        folder = Path.GetFullPath(args.Length > 1 ? args[1] : "mail");
        Directory.CreateDirectory(folder);
        var server = new TcpListener(IPAddress.Loopback, port);
        server.Start();
        Console.WriteLine($"SMTP on 127.0.0.1:{port}, messages to {folder}");
        while (true)
        {
            var client = server.AcceptTcpClient();
            new Thread(() => Serve(client)) { IsBackground = true }.Start();
        }
    }

    static void Serve(TcpClient client)
    {
        var latin1 = Encoding.GetEncoding(28591);
        using (client)
        using (var stream = client.GetStream())
        using (var r = new StreamReader(stream, latin1))
        using (var w = new StreamWriter(stream, latin1) { NewLine = "\r\n", AutoFlush = true })
        {
            try
            {
                w.WriteLine("220 127.0.0.1 SMTP stand-in");
                string line;
                while ((line = r.ReadLine()) != null)
                {
                    string cmd = line.Split(' ')[0].ToUpperInvariant();
                    switch (cmd)
                    {
                        case "EHLO":
                            w.WriteLine("250-127.0.0.1");
                            w.WriteLine("250-AUTH LOGIN PLAIN");
                            w.WriteLine("250 8BITMIME");
                            break;
                        case "HELO": case "MAIL": case "RCPT": case "RSET": case "NOOP":
                            w.WriteLine("250 OK");
                            break;
                        case "AUTH":
                            // Any credentials are accepted; only the dialogue of LOGIN and PLAIN is followed.
                            string[] a = line.Split(' ');
                            if (a.Length > 1 && a[1].ToUpperInvariant() == "LOGIN")
                            {
                                if (a.Length < 3) { w.WriteLine("334 VXNlcm5hbWU6"); r.ReadLine(); }
                                w.WriteLine("334 UGFzc3dvcmQ6"); r.ReadLine();
                            }
                            else if (a.Length < 3) { w.WriteLine("334 "); r.ReadLine(); }
                            w.WriteLine("235 Authentication successful");
                            break;
                        case "DATA":
                            w.WriteLine("354 End data with <CR><LF>.<CR><LF>");
                            var message = new StringBuilder();
                            while ((line = r.ReadLine()) != null && line != ".")
                                message.Append(line.StartsWith(".") ? line.Substring(1) : line).Append("\r\n");
                            string file = Path.Combine(folder, $"{DateTime.Now:yyyyMMdd-HHmmss-fff}-{Interlocked.Increment(ref count)}.eml");
                            File.WriteAllText(file, message.ToString(), latin1);
                            Console.WriteLine("stored " + file);
                            w.WriteLine("250 OK");
                            break;
                        case "QUIT":
                            w.WriteLine("221 Bye");
                            return;
                        default:
                            w.WriteLine("502 Command not implemented");
                            break;
                    }
                }
            }
            catch (IOException) { }
        }
    }
}
