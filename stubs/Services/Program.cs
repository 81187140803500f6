// Stand-in for the remote services the programs call (they cannot be had here): an HttpListener on
// 127.0.0.1 that hands each request to the first service whose Handles() accepts its path. Every
// service computes its answer from the request and from what it keeps under the --data folder.
// Usage: dotnet ServicesStub.dll --port <port> --data <dir>
// To add a service: write a class implementing IService in its own file and list it in Services below.
using System.Net;
using System.Text;

namespace ServicesStub;

public interface IService
{
    /// <summary>True when the request path (e.g. "/wcf/ServiceSicurezza.svc") belongs to this service.</summary>
    bool Handles(string path);
    void Handle(HttpListenerContext ctx, Store store);
}

public static class Program
{
    public static readonly List<IService> Services = new()
    {
        new BulkImportService(), new B2BHub(), new SicurezzaService(), new LicensingService(),
        new DelegaAdEService(), new ContributoFondoPerdutoService(), new ComunicazioneAmbientiSanificazioneService(),
        new DemVisualizzaErogatoService(), new DemInvioErogatoService(), new DemAnnullaErogatoService(), new DemReportErogatoMensileService(), new DemRicevuteSacService(), new FseComunicazioneMetadatiService(), new FseEsitoCaricamentoDocumentoService(), new FseCancellazioneMetadatiService(), new InvioTelematico730Service(), new RicevutaPdf730Service(), new DettaglioErrori730Service(), new CupApiService(), new SmtpService(), new DownloadService(),
    };

    public static int Main(string[] args)
    {
        int port = 8731;
        string data = Path.Combine(Path.GetTempPath(), "ServicesStub");
        for (int i = 0; i + 1 < args.Length; i++)
        {
            if (args[i] == "--port") port = int.Parse(args[++i]);
            else if (args[i] == "--data") data = args[++i];
        }
        var store = new Store(data);
        var listener = new HttpListener();
        listener.Prefixes.Add($"http://127.0.0.1:{port}/");
        listener.Start();
        Console.WriteLine($"ServicesStub listening on http://127.0.0.1:{port}/ data {store.Root}");
        while (listener.IsListening)
        {
            var ctx = listener.GetContext();
            ThreadPool.QueueUserWorkItem(_ => Serve(ctx, store));
        }
        return 0;
    }

    private static void Serve(HttpListenerContext ctx, Store store)
    {
        string path = ctx.Request.Url.AbsolutePath;
        try
        {
            var service = Services.FirstOrDefault(s => s.Handles(path));
            if (service == null) Reply(ctx, 404, "text/plain", "Servizio non trovato: " + path);
            else lock (store) service.Handle(ctx, store);
        }
        catch (Exception ex)
        {
            try { Reply(ctx, 500, "text/plain", ex.Message); } catch { }
        }
        Console.WriteLine($"{ctx.Request.HttpMethod} {path} -> {ctx.Response.StatusCode}");
    }

    public static string ReadBody(HttpListenerContext ctx, Encoding enc = null)
    {
        using var reader = new StreamReader(ctx.Request.InputStream, enc ?? ctx.Request.ContentEncoding ?? Encoding.UTF8);
        return reader.ReadToEnd();
    }

    public static void Reply(HttpListenerContext ctx, int status, string contentType, string body)
    {
        var bytes = Encoding.UTF8.GetBytes(body);
        ctx.Response.StatusCode = status;
        ctx.Response.ContentType = contentType + "; charset=utf-8";
        ctx.Response.ContentLength64 = bytes.Length;
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
        ctx.Response.Close();
    }
}

/// <summary>The --data folder: tokens issued by the sign-in services and each service's own files.</summary>
public class Store
{
    public Store(string root) { Root = Path.GetFullPath(root); Directory.CreateDirectory(Root); }
    public string Root { get; }

    public string Dir(params string[] parts)
    {
        var dir = Path.Combine(new[] { Root }.Concat(parts).ToArray());
        Directory.CreateDirectory(dir);
        return dir;
    }

    /// <summary>Issues a token for a user; "a sign-in answers plainly": any non-empty user and password.</summary>
    public string IssueToken(string user)
    {
        string token = Guid.NewGuid().ToString("N");
        File.WriteAllText(Path.Combine(Dir("tokens"), token), user);
        return token;
    }

    /// <summary>The user a token was issued to, or null.</summary>
    public string TokenUser(string token)
    {
        if (string.IsNullOrEmpty(token) || token.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0) return null;
        var file = Path.Combine(Dir("tokens"), token);
        return File.Exists(file) ? File.ReadAllText(file) : null;
    }
}
