// Stand-in for the web service behind DataHelper (host codeshare.example): lists of published
// pieces (dongtai, newest first; top, in the order published), paged as DataHelper reads them;
// "add", which takes a piece as PubCodeAsync sends it and checks its cert header; and the files
// behind the demo .mid addresses, from its data folder. The app reaches it through the standard
// http_proxy setting, so its addresses stay as written.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Threading.Tasks;
using System.Web;
using System.Xml.Linq;
using Microsoft.AspNetCore.Builder;
using Microsoft.AspNetCore.Http;
using Microsoft.Extensions.Logging;

public static class CodeShareServer
{
    static readonly List<XElement> pieces = new List<XElement>();
    static WebApplication running;

    public static async Task Main(string[] args)
    {
        var app = Build(args);
        await app.RunAsync();
    }

    /// <summary>Starts the service on a local address (a free port by default) and gives it.</summary>
    public static async Task<string> StartAsync(string url = "http://127.0.0.1:0")
    {
        running = Build(new[] { "--urls", url });
        await running.StartAsync();
        return running.Urls.First();
    }

    /// <summary>Takes the service down; the pieces it holds stay for its next start.</summary>
    public static Task StopAsync() => running.StopAsync();

    static WebApplication Build(string[] args)
    {
        var builder = WebApplication.CreateBuilder(args);
        builder.Logging.SetMinimumLevel(LogLevel.Warning);
        var app = builder.Build();
        var data = Path.Combine(AppContext.BaseDirectory, "data");
        app.MapGet("/App_Apps/MidiFun/dongtai", (int page, int pagesize) => List(Enumerable.Reverse(Snapshot()), page, pagesize));
        app.MapGet("/App_Apps/MidiFun/top", (int page, int pagesize) => List(Snapshot(), page, pagesize));
        app.MapPost("/App_Apps/MidiFun/add", async (HttpRequest request) =>
        {
            if (!IsCert(request.Headers["cert"])) return Results.StatusCode(403);
            var form = await request.ReadFormAsync();
            var piece = XElement.Parse(HttpUtility.UrlDecode(form["data"].ToString()));
            if (piece.Name != "midifuncode") return Results.BadRequest();
            piece.SetAttributeValue("id", Guid.NewGuid().ToString("N"));
            lock (pieces) pieces.Add(piece);
            return Results.Text("OK");
        });
        app.MapGet("/App_Apps/Health/{name}", (string name) =>
        {
            var file = Path.Combine(data, Path.GetFileName(name));
            return File.Exists(file) ? Results.File(file, "audio/mid") : Results.NotFound();
        });
        return app;
    }

    static List<XElement> Snapshot()
    {
        lock (pieces) return pieces.ToList();
    }

    static IResult List(IEnumerable<XElement> all, int page, int pagesize)
    {
        var list = all.ToList();
        var xml = new XElement("list", new XAttribute("total", list.Count), list.Skip(page * pagesize).Take(pagesize));
        return Results.Content(xml.ToString(), "text/xml");
    }

    /// <summary>
    /// The rule PubCodeAsync follows: the count of digits among seven hex characters, then those
    /// characters.
    /// </summary>
    static bool IsCert(string cert) =>
        cert != null && Regex.IsMatch(cert, "^[0-9][0-9a-f]{7}$") && cert[0] - '0' == cert.Skip(1).Count(char.IsDigit);
}
