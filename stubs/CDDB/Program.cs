// Stand-in for a freedb (CDDB) server: answers "cddb query" and "cddb read" over HTTP (/~cddb/cddb.cgi) from the xmcd files in data/<category>/.
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;

static class Program
{
    static string data;

    // Arguments: port (default 8880), data folder (default data/ beside the exe).
    static void Main(string[] args)
    {
        int port = args.Length > 0 ? int.Parse(args[0]) : 8880;
        data = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data");
        var http = new HttpListener();
        http.Prefixes.Add("http://127.0.0.1:" + port + "/");
        http.Start();
        Console.WriteLine("CDDB stand-in: http://127.0.0.1:" + port + "/~cddb/cddb.cgi, entries in " + data);
        while (true)
        {
            var ctx = http.GetContext();
            string answer;
            try { answer = Answer(ctx.Request.QueryString["cmd"] ?? ""); }
            catch (Exception ex) { answer = "402 Server error: " + ex.Message + "\n"; }
            var bytes = Encoding.UTF8.GetBytes(answer);
            ctx.Response.ContentType = "text/plain; charset=utf-8";
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
            ctx.Response.Close();
        }
    }

    static string Answer(string cmd)
    {
        var w = cmd.Replace('+', ' ').ToLowerInvariant().Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
        if (w.Length >= 3 && w[0] == "cddb" && w[1] == "query")
        {
            var hits = Entries().Where(e => e.ids.Contains(w[2])).ToList();
            if (hits.Count == 0) return "202 No match for disc ID " + w[2] + ".\n";
            if (hits.Count == 1) return "200 " + hits[0].cat + " " + w[2] + " " + hits[0].title + "\n";
            return "210 Found exact matches, list follows (until terminating `.')\n"
                + string.Concat(hits.Select(h => h.cat + " " + w[2] + " " + h.title + "\n")) + ".\n";
        }
        if (w.Length >= 4 && w[0] == "cddb" && w[1] == "read")
        {
            var hit = Entries().FirstOrDefault(e => e.cat == w[2] && e.ids.Contains(w[3]));
            if (hit.text == null) return "401 " + w[2] + " " + w[3] + " No such CD entry in database.\n";
            return "210 " + w[2] + " " + w[3] + " CD database entry follows (until terminating `.')\n" + hit.text.TrimEnd() + "\n.\n";
        }
        return "500 Unrecognized command.\n";
    }

    // Every file under data/<category>/ with its disc ids (DISCID=, comma-separated) and DTITLE.
    static (string cat, string[] ids, string title, string text)[] Entries()
    {
        return Directory.GetDirectories(data).SelectMany(d => Directory.GetFiles(d).Select(f =>
        {
            var text = File.ReadAllText(f, Encoding.UTF8).Replace("\r", "");
            var lines = text.Split('\n');
            string Value(string key) => string.Concat(lines.Where(l => l.StartsWith(key + "=")).Select(l => l.Substring(key.Length + 1)));
            return (Path.GetFileName(d).ToLowerInvariant(), Value("DISCID").ToLowerInvariant().Split(',').Select(s => s.Trim()).ToArray(), Value("DTITLE"), text);
        })).ToArray();
    }
}
