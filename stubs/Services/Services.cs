// Stand-in for the program's web services: a SOAP server on 127.0.0.1 answering only the calls RenleLor makes (update service: Products, isObsolete, getProductInfo; services: getIP, sendReport, mindRev_DSC3; the bank check of link 9).
// Usage: mono Services.exe [port=8731] [report folder=reports] [product data=products.txt beside the exe]
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml;
using System.Xml.Linq;

static class Program
{
    static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
    static string reports, data;

    static void Main(string[] args)
    {
        int port = args.Length > 0 ? int.Parse(args[0]) : 8731;
        reports = Path.GetFullPath(args.Length > 1 ? args[1] : "reports");
        data = args.Length > 2 ? args[2] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "products.txt");
        Directory.CreateDirectory(reports);
        var http = new HttpListener();
        http.Prefixes.Add($"http://127.0.0.1:{port}/");
        http.Start();
        Console.WriteLine($"SOAP services on http://127.0.0.1:{port}/, product data {data}, reports to {reports}");
        while (true)
        {
            var ctx = http.GetContext();
            try { Answer(ctx); }
            catch (Exception ex) { Console.Error.WriteLine(ex); ctx.Response.Abort(); }
        }
    }

    // Reads the SOAP request (document/literal, wrapped) and writes the <op>Response in the request's namespace, or a fault.
    static void Answer(HttpListenerContext ctx)
    {
        if (ctx.Request.Url.AbsolutePath == "/link/9")
        {
            // The bank check behind link 9 (GET ?blz=&kto=): a status code as plain text.
            string answer = BankCheck(ctx.Request.QueryString["blz"] ?? "", ctx.Request.QueryString["kto"] ?? "");
            Console.WriteLine($"bank check {ctx.Request.Url.Query} -> {answer}");
            byte[] text = Encoding.ASCII.GetBytes(answer);
            ctx.Response.OutputStream.Write(text, 0, text.Length);
            ctx.Response.Close();
            return;
        }
        XElement call = XDocument.Load(ctx.Request.InputStream).Descendants(Soap + "Body").Elements().First();
        string op = call.Name.LocalName;
        XNamespace ns = call.Name.Namespace;
        string Arg(string name) => (string)call.Elements().FirstOrDefault(e => e.Name.LocalName == name);
        XElement body;
        try
        {
            string result = Call(op, Arg, ctx.Request.RemoteEndPoint.Address.ToString());
            body = new XElement(ns + (op + "Response"), result == null ? null : new XElement(ns + (op + "Result"), result));
            Console.WriteLine($"{op} -> {result}");
        }
        catch (Exception ex)
        {
            ctx.Response.StatusCode = 500;
            body = new XElement(Soap + "Fault", new XElement("faultcode", "soap:Server"), new XElement("faultstring", ex.Message));
        }
        var doc = new XDocument(new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap), new XElement(Soap + "Body", body)));
        ctx.Response.ContentType = "text/xml; charset=utf-8";
        using (var w = XmlWriter.Create(ctx.Response.OutputStream, new XmlWriterSettings { Encoding = new UTF8Encoding(false) }))
            doc.Save(w);
        ctx.Response.Close();
    }

    static string Call(string op, Func<string, string> arg, string callerIP)
    {
        switch (op)
        {
            case "Products":
                return string.Join("|", Products().Select(p => p[0]));
            case "isObsolete":
            {
                // "2|<1 still orderable, 2 not orderable>|<info>|<newest version>|<link>"; anything else starts with "0".
                var p = Find(arg("theGUID"));
                return p == null || p[2] == "0" ? "0" : string.Join("|", "2", p[2], p[3], p[1], p[4]);
            }
            case "getProductInfo":
            {
                // 18 fields: GUID, asked version, newest version, obsolete flag, info, newer version ("" if none), link, rest empty.
                var p = Find(arg("GUID"));
                if (p == null) return "";
                string asked = arg("Version") ?? "";
                var f = new string[18];
                Array.Copy(new[] { p[0], asked, p[1], p[2], p[3], IsNewer(p[1], asked) ? p[1] : "", p[4] }, f, 7);
                return string.Join("|", f.Select(s => s ?? ""));
            }
            case "getIP":
                return callerIP;
            case "mindRev_DSC3":
                // The lowest revision of the program that may still work with the catalogue's services.
                return Products().Select(p => p[5]).FirstOrDefault(v => v != "") ?? "0";
            case "sendReport":
            {
                string dir = Path.Combine(reports, DateTime.Now.ToString("yyyyMMdd-HHmmss-fff"));
                Directory.CreateDirectory(dir);
                var head = new[] { "ip", "guid", "version", "category", "subject", "fileName", "name", "email" }.Select(n => $"{n}: {arg(n)}");
                File.WriteAllText(Path.Combine(dir, "report.txt"), string.Join("\r\n", head) + "\r\n\r\n" + arg("text"));
                string file = Path.GetFileName(arg("fileName") ?? "");
                File.WriteAllBytes(Path.Combine(dir, file == "" ? "file.bin" : file), Convert.FromBase64String(arg("file") ?? ""));
                return "OK";
            }
            default:
                throw new InvalidOperationException("Unknown operation " + op);
        }
    }

    // "-1" no bank code, "12"/"11" account not digits/too long, "0" check digit fits, "13" it does not. Without a bank
    // directory every eight-digit bank code counts as a bank with check method 00 (modulus 10, weights 2,1,2,1... from
    // the right over the first nine of the ten digits, cross sums added).
    static string BankCheck(string blz, string kto)
    {
        if (blz.Length != 8 || !blz.All(char.IsDigit)) return "-1";
        if (kto == "" || !kto.All(char.IsDigit)) return "12";
        if (kto.Length > 10) return "11";
        kto = kto.PadLeft(10, '0');
        int sum = 0;
        for (int i = 0; i < 9; i++) { int p = (kto[8 - i] - '0') * (i % 2 == 0 ? 2 : 1); sum += p / 10 + p % 10; }
        return (10 - sum % 10) % 10 == kto[9] - '0' ? "0" : "13";
    }

    // Product data, read on every call so it can be changed while the server runs.
    static string[][] Products() =>
        File.ReadAllLines(data).Where(l => l.Trim() != "" && !l.StartsWith("#"))
            .Select(l => l.Split('|').Select(s => s.Trim()).Concat(Enumerable.Repeat("", 6)).Take(6).ToArray()).ToArray();

    static string[] Find(string guid) => Products().FirstOrDefault(p => string.Equals(p[0], guid, StringComparison.OrdinalIgnoreCase));

    static bool IsNewer(string newest, string asked) =>
        Version.TryParse(newest, out var n) && Version.TryParse(asked, out var a) ? n > a : string.CompareOrdinal(newest, asked) > 0;
}
