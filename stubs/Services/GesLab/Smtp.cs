// Stand-in for the mail server the mail form (frmEmail) sends through: a small SMTP listener on 127.0.0.1,
// started when the stand-in is given --smtp <port>, that stores each message as <data>/mail/<n>.eml.
// The HTTP side answers /mail/<n> with a stored message.
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace ServicesStub;

/// <summary>
/// Avvia runs when the module initializes and, given --smtp, accepts connections on a background
/// thread, each served by Sessione on the thread pool. Messages are numbered by counting the stored
/// .eml files under a lock, and Handle serves them back from the Store's mail folder.
/// </summary>
public class SmtpService : IService
{
    // started when the assembly loads: the Services list is built only at the first HTTP request
    [System.Runtime.CompilerServices.ModuleInitializer]
    internal static void Avvia()
    {
        var args = Environment.GetCommandLineArgs();
        int i = Array.IndexOf(args, "--smtp");
        if (i < 0 || i + 1 >= args.Length) return;
        int d = Array.IndexOf(args, "--data");
        var listener = new TcpListener(IPAddress.Loopback, int.Parse(args[i + 1]));
        listener.Start();
        Console.WriteLine($"SMTP on 127.0.0.1:{args[i + 1]}");
        new Thread(() =>
        {
            while (true)
            {
                var client = listener.AcceptTcpClient();
                ThreadPool.QueueUserWorkItem(_ => Sessione(client, d >= 0 && d + 1 < args.Length ? args[d + 1] : Path.Combine(Path.GetTempPath(), "ServicesStub")));
            }
        }) { IsBackground = true }.Start();
    }

    public bool Handles(string path) => path.StartsWith("/mail/", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var file = Path.Combine(store.Dir("mail"), Path.GetFileName(ctx.Request.Url.AbsolutePath) + ".eml");
        if (File.Exists(file)) Program.Reply(ctx, 200, "message/rfc822", File.ReadAllText(file));
        else Program.Reply(ctx, 404, "text/plain", "Messaggio non trovato");
    }

    static void Sessione(TcpClient client, string data)
    {
        using (client)
        using (var stream = client.GetStream())
        using (var reader = new StreamReader(stream, Encoding.UTF8))
        using (var writer = new StreamWriter(stream, new UTF8Encoding(false)) { NewLine = "\r\n", AutoFlush = true })
        {
            writer.WriteLine("220 127.0.0.1 SMTP stand-in");
            string from = null;
            var to = new List<string>();
            string line;
            while ((line = reader.ReadLine()) != null)
            {
                string cmd = line.Length >= 4 ? line[..4].ToUpperInvariant() : line.ToUpperInvariant();
                switch (cmd)
                {
                    case "EHLO": writer.WriteLine("250-127.0.0.1"); writer.WriteLine("250 AUTH LOGIN PLAIN"); break;
                    case "HELO": writer.WriteLine("250 127.0.0.1"); break;
                    case "AUTH":
                        // a sign-in answers plainly: any user and password
                        if (line.ToUpperInvariant().StartsWith("AUTH LOGIN"))
                        {
                            writer.WriteLine("334 VXNlcm5hbWU6"); reader.ReadLine();
                            writer.WriteLine("334 UGFzc3dvcmQ6"); reader.ReadLine();
                        }
                        writer.WriteLine("235 Authentication successful"); break;
                    case "MAIL": from = line[(line.IndexOf(':') + 1)..].Trim(); to.Clear(); writer.WriteLine("250 OK"); break;
                    // RCPT is accepted even with no MAIL before it, where an SMTP server answers
                    // 503 Bad sequence of commands.
                    case "RCPT": to.Add(line[(line.IndexOf(':') + 1)..].Trim()); writer.WriteLine("250 OK"); break;
                    case "DATA":
                        if (from == null || to.Count == 0) { writer.WriteLine("503 Bad sequence of commands"); break; }
                        writer.WriteLine("354 End data with <CR><LF>.<CR><LF>");
                        var msg = new StringBuilder($"X-Envelope-From: {from}\r\nX-Envelope-To: {string.Join(", ", to)}\r\n");
                        while ((line = reader.ReadLine()) != null && line != ".") msg.Append(line.StartsWith("..") ? line[1..] : line).Append("\r\n");
                        lock (typeof(SmtpService))
                        {
                            var dir = Directory.CreateDirectory(Path.Combine(data, "mail")).FullName;
                            int n = Directory.GetFiles(dir, "*.eml").Length + 1;
                            File.WriteAllText(Path.Combine(dir, n + ".eml"), msg.ToString());
                            writer.WriteLine($"250 OK queued as {n}");
                        }
                        from = null; break;
                    case "RSET": from = null; to.Clear(); writer.WriteLine("250 OK"); break;
                    case "NOOP": writer.WriteLine("250 OK"); break;
                    case "QUIT": writer.WriteLine("221 Bye"); return;
                    default: writer.WriteLine("502 Command not implemented"); break;
                }
            }
        }
    }
}
