// Stands in for the maker's version-check / product web service (the SOAP service that
// 002_PenProfiler reaches through com/ralrotix/wsapvchk/Reference.vb at the setting
// PenProfiler_com_ralrotix_wsapvchk_ralroTixCheckVersionApplication). It speaks SOAP 1.1
// document/literal on http://127.0.0.1:PORT/ (any path), answers the operations the program
// calls from the data file WebServiceData.xml, and serves the offered setup file at /setup/<file>.
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml.Linq;

namespace StandIns
{
    public class WebServiceStandIn
    {
        static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        static readonly XNamespace Service = "http://ralrotix.example/";   // request/response wrappers
        static readonly XNamespace Types = "http://ralrotix.com/";         // everything inside <OpResult>
        static readonly string[] Languages = { "it", "fr", "en", "de", "es" };

        HttpListener listener;
        Thread loop;
        string dataFile;

        public void Start(int port, string dataFile)
        {
            this.dataFile = Path.GetFullPath(dataFile);
            listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port.ToString(CultureInfo.InvariantCulture) + "/");
            listener.Start();
            loop = new Thread(Listen) { IsBackground = true, Name = "WebServiceStandIn" };
            loop.Start();
        }

        public void Stop()
        {
            if (listener == null) return;
            listener.Close();
            loop.Join(5000);
            listener = null;
        }

        void Listen()
        {
            var l = listener;
            while (l.IsListening)
            {
                HttpListenerContext ctx;
                try { ctx = l.GetContext(); }
                catch (Exception) { return; } // listener closed
                ThreadPool.QueueUserWorkItem(_ => Handle(ctx));
            }
        }

        void Handle(HttpListenerContext ctx)
        {
            try
            {
                var req = ctx.Request;
                Console.WriteLine("{0} {1} {2}", req.HttpMethod, req.Url.AbsolutePath, req.Headers["SOAPAction"]);
                if (req.HttpMethod == "GET" && req.Url.AbsolutePath.StartsWith("/setup/", StringComparison.Ordinal))
                    ServeSetup(ctx);
                else if (req.HttpMethod == "POST")
                    ServeSoap(ctx);
                else
                    SendText(ctx, 404, "text/plain", "Not found");
            }
            catch (Exception ex)
            {
                Console.WriteLine(ex);
                try { ctx.Response.Abort(); } catch (Exception) { }
            }
        }

        void ServeSetup(HttpListenerContext ctx)
        {
            var data = XDocument.Load(dataFile).Root;
            string offered = (string)data.Element("Setup").Attribute("file");
            string asked = Uri.UnescapeDataString(ctx.Request.Url.AbsolutePath.Substring("/setup/".Length));
            string path = Path.Combine(Path.GetDirectoryName(dataFile), "setup", offered);
            if (asked != offered || !File.Exists(path))
            {
                SendText(ctx, 404, "text/plain", "Not found");
                return;
            }
            byte[] bytes = File.ReadAllBytes(path);
            ctx.Response.StatusCode = 200;
            ctx.Response.ContentType = "application/octet-stream";
            ctx.Response.ContentLength64 = bytes.Length;
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
            ctx.Response.Close();
        }

        void ServeSoap(HttpListenerContext ctx)
        {
            string action = (ctx.Request.Headers["SOAPAction"] ?? "").Trim().Trim('"');
            XElement call;
            try
            {
                XDocument request;
                using (var body = ctx.Request.InputStream)
                    request = XDocument.Load(body);
                call = request.Root.Element(Soap + "Body").Elements().First();
            }
            catch (Exception ex)
            {
                SendFault(ctx, "soap:Client", "Server was unable to read request. " + ex.Message);
                return;
            }

            string op = action.StartsWith(Service.NamespaceName, StringComparison.Ordinal)
                ? action.Substring(Service.NamespaceName.Length) : null;
            if (call.Name != Service + op)
            {
                SendFault(ctx, "soap:Client", "Server did not recognize the value of HTTP Header SOAPAction: " + action + ".");
                return;
            }

            var data = XDocument.Load(dataFile).Root;
            XElement[] result;
            switch (op)
            {
                case "CheckVersionApplication":
                    result = CheckVersion(ctx.Request, data, Arg(call, "ApplicationName"), null);
                    break;
                case "CheckUserVersionApplication":
                    result = CheckVersion(ctx.Request, data, Arg(call, "ApplicationName"), Arg(call, "Config") ?? "");
                    break;
                case "GetCLOLinesOptics":
                    result = LinesOptics(data, Arg(call, "Language"));
                    break;
                case "GetCLOEvvanixCode":
                    result = EvvanixCode(data, Arg(call, "code"));
                    break;
                default:
                    SendFault(ctx, "soap:Client", "Server did not recognize the value of HTTP Header SOAPAction: " + action + ".");
                    return;
            }

            var envelope = new XDocument(
                new XElement(Soap + "Envelope",
                    new XAttribute(XNamespace.Xmlns + "soap", Soap),
                    new XAttribute(XNamespace.Xmlns + "r", Types),
                    new XElement(Soap + "Body",
                        new XElement(Service + (op + "Response"),
                            new XElement(Service + (op + "Result"), result)))));
            SendText(ctx, 200, "text/xml; charset=utf-8", Serialize(envelope));
        }

        static string Arg(XElement call, string name)
        {
            var e = call.Element(Service + name);
            return e == null ? null : e.Value;
        }

        // Answer of CheckVersionApplication (config == null) and CheckUserVersionApplication.
        static XElement[] CheckVersion(HttpListenerRequest req, XElement data, string app, string config)
        {
            if (!data.Elements("Application").Any(a => (string)a.Attribute("name") == app))
                return Error(1, "Unknown application: " + app);
            if (config != null && !data.Elements("Config").Any(c => (string)c.Attribute("name") == config))
                return Error(2, "Unknown configuration: " + config);
            var v = data.Element("Version");
            string setup = (string)data.Element("Setup").Attribute("file");
            return new[]
            {
                new XElement(Types + "MajorVersion", (string)v.Attribute("major")),
                new XElement(Types + "MinorVersion", (string)v.Attribute("minor")),
                new XElement(Types + "DataVersion", (string)v.Attribute("data")),
                new XElement(Types + "LinkSetupEsterno", "http://" + req.UserHostName + "/setup/" + Uri.EscapeDataString(setup)),
                new XElement(Types + "ErrorCode", 0),
                new XElement(Types + "ErrorName", "")
            };
        }

        static XElement[] LinesOptics(XElement data, string language)
        {
            int lang;
            bool known = int.TryParse(language, NumberStyles.Integer, CultureInfo.InvariantCulture, out lang)
                         && lang >= 0 && lang < Languages.Length;
            var lines = new XElement(Types + "Lines");
            var optics = new XElement(Types + "Optics");
            if (known)
            {
                foreach (var l in data.Elements("Line"))
                    lines.Add(new XElement(Types + "Linea",
                        new XElement(Types + "IdLinea", (int)l.Attribute("id")),
                        new XElement(Types + "DescLinea", (string)l.Element(Languages[lang]))));
                foreach (var o in data.Elements("Optic"))
                    optics.Add(new XElement(Types + "Ottica",
                        new XElement(Types + "IdOttica", (int)o.Attribute("id")),
                        new XElement(Types + "DescOttica", (string)o.Element(Languages[lang]))));
            }
            return new[]
            {
                lines,
                optics,
                new XElement(Types + "ErrorCode", known ? 0 : 3),
                new XElement(Types + "ErrorName", known ? "" : "Unknown language: " + language)
            };
        }

        static XElement[] EvvanixCode(XElement data, string code)
        {
            var p = data.Elements("Product").FirstOrDefault(e => (string)e.Attribute("code") == code);
            if (p == null)
                return Error(4, "Unknown product code: " + code);
            return new[]
            {
                new XElement(Types + "EvvanixCode", (string)p.Attribute("evvanix")),
                new XElement(Types + "ErrorCode", 0),
                new XElement(Types + "ErrorName", "")
            };
        }

        static XElement[] Error(int code, string name)
        {
            return new[]
            {
                new XElement(Types + "ErrorCode", code),
                new XElement(Types + "ErrorName", name)
            };
        }

        static void SendFault(HttpListenerContext ctx, string code, string message)
        {
            var envelope = new XDocument(
                new XElement(Soap + "Envelope",
                    new XAttribute(XNamespace.Xmlns + "soap", Soap),
                    new XElement(Soap + "Body",
                        new XElement(Soap + "Fault",
                            new XElement("faultcode", code),
                            new XElement("faultstring", message),
                            new XElement("detail")))));
            SendText(ctx, 500, "text/xml; charset=utf-8", Serialize(envelope));
        }

        static string Serialize(XDocument doc)
        {
            return "<?xml version=\"1.0\" encoding=\"utf-8\"?>" + doc.ToString(SaveOptions.DisableFormatting);
        }

        static void SendText(HttpListenerContext ctx, int status, string contentType, string text)
        {
            byte[] bytes = new UTF8Encoding(false).GetBytes(text);
            ctx.Response.StatusCode = status;
            ctx.Response.ContentType = contentType;
            ctx.Response.ContentLength64 = bytes.Length;
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
            ctx.Response.Close();
        }
    }
}
