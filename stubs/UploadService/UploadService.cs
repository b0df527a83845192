// Stand-in for the daily-report upload service (and its relay) that FrmDRUpload sends its five CSV
// files to; neither can be had here. It listens on loopback only, answers the SOAP call ERP2BW at
// both proxies' addresses (/DailyReport_Service/DailyReport_Service.asmx and
// /RallaLia_LanService/RallaLia_LanService.asmx), stores the five files it receives as
// <folder>\<profit>\<profit>.csv, .renyuan.csv, .dianfei.csv, .cailiao.csv and .log.csv, and
// answers "1" once they are stored, else "code|text".
//
//   UploadService.exe <port> <folder>
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml.Linq;

public static class UploadService
{
    static readonly XNamespace Ns = "http://www.RallaLia.net.cn";
    static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";

    /// <summary>The file that each ERP2BW argument carries.</summary>
    static readonly Dictionary<string, string> Files = new Dictionary<string, string>
    {
        { "byFile", ".csv" }, { "byFile_ren", ".renyuan.csv" }, { "byFile_df", ".dianfei.csv" },
        { "byFile_cl", ".cailiao.csv" }, { "byFile_column", ".log.csv" }
    };

    public static int Main(string[] args)
    {
        if (args.Length < 2) { Console.Error.WriteLine("UploadService.exe <port> <folder>"); return 1; }
        var listener = Start(int.Parse(args[0]));
        Console.WriteLine("listening on 127.0.0.1:" + args[0] + ", storing under " + Path.GetFullPath(args[1]));
        Serve(listener, args[1]);
        return 0;
    }

    /// <summary>Listens on the loopback port.</summary>
    public static HttpListener Start(int port)
    {
        var listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
        listener.Start();
        return listener;
    }

    /// <summary>Answers the calls that arrive, each on its own thread, until the listener stops.</summary>
    public static void Serve(HttpListener listener, string folder)
    {
        while (listener.IsListening)
        {
            var context = listener.GetContext();
            new System.Threading.Thread(() => Reply(context, folder)) { IsBackground = true }.Start();
        }
    }

    static void Reply(HttpListenerContext context, string folder)
    {
        string answer;
        using (var reader = new StreamReader(context.Request.InputStream, Encoding.UTF8))
            answer = Answer(reader.ReadToEnd(), folder);
        Console.WriteLine(context.Request.Url.AbsolutePath + " -> " + answer);
        var body = Encoding.UTF8.GetBytes(new XDocument(new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap),
            new XElement(Soap + "Body", new XElement(Ns + "ERP2BWResponse", new XElement(Ns + "ERP2BWResult", answer))))).ToString());
        context.Response.ContentType = "text/xml; charset=utf-8";
        context.Response.ContentLength64 = body.Length;
        context.Response.OutputStream.Write(body, 0, body.Length);
        context.Response.Close();
    }

    /// <summary>Stores the files of one ERP2BW call under the folder and answers "1", else "code|text".</summary>
    public static string Answer(string request, string folder)
    {
        XElement call;
        try { call = XDocument.Parse(request).Descendants(Ns + "ERP2BW").FirstOrDefault(); }
        catch (Exception ex) { return "1001|" + ex.Message; }
        if (call == null) return "1002|no ERP2BW call";
        var profit = (string)call.Element(Ns + "cProfit");
        if (string.IsNullOrEmpty(profit) || profit.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0) return "1003|bad profit centre";
        var missing = Files.Keys.Where(k => call.Element(Ns + k) == null).ToList();
        if (missing.Count > 0) return "1004|missing " + string.Join(",", missing);
        var target = Path.Combine(folder, profit);
        Directory.CreateDirectory(target);
        foreach (var file in Files)
            File.WriteAllBytes(Path.Combine(target, profit + file.Value), Convert.FromBase64String((string)call.Element(Ns + file.Key)));
        return "1";
    }
}
