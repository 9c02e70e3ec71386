// Stand-in for the outside SOAP/REST services: every class implementing IService maps its own routes.
using System.Data;
using System.Xml.Linq;

var app = WebApplication.CreateBuilder(args).Build();
foreach (var t in typeof(IService).Assembly.GetTypes().Where(t => typeof(IService).IsAssignableFrom(t) && !t.IsAbstract))
    ((IService)Activator.CreateInstance(t)).Map(app);
app.MapGet("/", () => "EasyWork service stand-ins");
app.Run();

public interface IService { void Map(WebApplication app); }

/// <summary>SOAP 1.1/1.2 plumbing: routes POSTs on a path to operation handlers by the body element's local name.</summary>
public static class Soap
{
    public static readonly XNamespace Env = "http://schemas.xmlsoap.org/soap/envelope/";

    public static void Map(WebApplication app, string path, XNamespace ns, Dictionary<string, Func<XElement, object>> ops)
    {
        app.MapPost(path, async (HttpContext ctx) =>
        {
            var doc = await XDocument.LoadAsync(ctx.Request.Body, LoadOptions.None, ctx.RequestAborted);
            var body = doc.Root.Elements().First(e => e.Name.LocalName == "Body");
            var req = body.Elements().First();
            string op = req.Name.LocalName, action = ctx.Request.Headers["SOAPAction"].ToString().Trim('"');
            action = action[(action.LastIndexOfAny(new[] { '#', '/' }) + 1)..];
            if (ops.ContainsKey(action)) op = action;
            XElement resp;
            try
            {
                if (!ops.TryGetValue(op, out var handler)) throw new InvalidOperationException("Unknown operation " + op);
                var result = handler(req);
                resp = result as XElement ?? new XElement(ns + (op + "Response"), new XElement(ns + (op + "Result"), result));
            }
            catch (Exception ex)
            {
                resp = new XElement(Env + "Fault", new XElement("faultcode", "soap:Server"), new XElement("faultstring", ex.Message));
                ctx.Response.StatusCode = 500;
            }
            // Every answer gets the SOAP 1.1 envelope namespace and a text/xml content type, even
            // when the request was SOAP 1.2, and the action is read only from the SOAPAction
            // header, never from the Content-Type action parameter; a .NET ASMX service answers a
            // SOAP 1.2 request in a SOAP 1.2 envelope.
            var env = new XElement(Env + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Env), new XElement(Env + "Body", resp));
            ctx.Response.ContentType = "text/xml; charset=utf-8";
            await ctx.Response.WriteAsync("<?xml version=\"1.0\" encoding=\"utf-8\"?>" + env.ToString(SaveOptions.DisableFormatting));
        });
    }

    /// <summary>Text of a request child element (by local name), or null.</summary>
    public static string Arg(XElement req, string name) => req.Elements().FirstOrDefault(e => e.Name.LocalName == name)?.Value;

    public static DataTable Table(string name, IEnumerable<object[]> rows, params (string Name, Type Type)[] cols)
    {
        var t = new DataTable(name);
        foreach (var c in cols) t.Columns.Add(c.Name, c.Type);
        foreach (var r in rows) t.Rows.Add(r);
        return t;
    }

    /// <summary>A DataSet holding the table, as .NET SOAP writes one: its schema followed by a diffgram.</summary>
    public static object[] Set(DataTable t)
    {
        var ds = new DataSet("NewDataSet");
        ds.Tables.Add(t);
        ds.AcceptChanges();
        var schema = new StringWriter();
        ds.WriteXmlSchema(schema);
        var diff = new StringWriter();
        ds.WriteXml(diff, XmlWriteMode.DiffGram);
        return new object[] { XElement.Parse(schema.ToString()), XElement.Parse(diff.ToString()) };
    }
}
