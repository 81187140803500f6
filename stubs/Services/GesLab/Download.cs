// Stand-in for the program's update site (modPrivato.HttpDownload, pointed here by GesLab.Ini Servizi=): serves the
// files published under <data>/download (e.g. download/geslab.net/Versione.txt with the published version, and
// download/geslab.net/index.html, the download page that a request for the folder itself gets).
using System.Net;

namespace ServicesStub;

public class DownloadService : IService
{
    public bool Handles(string path) => path.StartsWith("/download/", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        string path = ctx.Request.Url.AbsolutePath;
        var file = Path.Combine(store.Root, Uri.UnescapeDataString(path.TrimStart('/')), path.EndsWith("/") ? "index.html" : "");
        if (!File.Exists(file)) { Program.Reply(ctx, 404, "text/plain", "File non pubblicato: " + path); return; }
        var bytes = File.ReadAllBytes(file);
        ctx.Response.ContentType = file.EndsWith(".html") ? "text/html" : "text/plain";
        ctx.Response.ContentLength64 = bytes.Length;
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
        ctx.Response.Close();
    }
}
