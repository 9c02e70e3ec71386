// Stand-in for the tyre (Banden) web service: SOAP BandenInterface.asmx (lists and search as gzip'ed DataSet XML) and BandenInterface.ashx (HTTP POST search as gzip'ed tyre list XML).
using System.Data;
using System.IO.Compression;
using System.Text;
using System.Xml.Linq;

/// <summary>
/// Serves a fixed list of six tyres in two ways: as SOAP operations at /BandenInterface.asmx,
/// answered with base64 text of gzip-compressed XML, and as a form POST at /BandenInterface.ashx,
/// answered with raw gzip-compressed XML. Every call first checks the application id and secret
/// against Apps. The search calls also look up the user's discount in Klanten and give each tyre a
/// net price of gross less that percentage, rounded to cents; for example, 72.40 at 25 gives 54.30.
/// The list operations return the distinct, sorted values of one column as DataSet XML, and the
/// searches filter through Zoek, where a zero or empty criterion matches every tyre.
/// </summary>
public class BandenInterface : IService
{
    static readonly XNamespace Ns = "http://prinevia.com/";
    record Band(int Intern, string Artikelnr, int Groep, string Oms, decimal Bruto, int Breedte, int Verhouding, int Diameter, string Snelheid, string Fabrikant, string Categorie, bool RunFlat, int Voorraad, string Label);

    static readonly Band[] Banden =
    {
        new(801, "B2055516V", 50, "ENERGY SAVER 205/55R16 91V", 89.50m, 205, 55, 16, "V", "MICHELIN", "Zomer", false, 12, "B/A/70"),
        new(802, "BM2055516H", 50, "ALPIN 6 205/55R16 91H", 99.95m, 205, 55, 16, "H", "MICHELIN", "Winter", false, 4, "C/B/69"),
        new(803, "BC2055516W", 51, "PREMIUMCONTACT 205/55R16 91W", 94.10m, 205, 55, 16, "W", "CONTINENTAL", "Zomer", false, 0, "A/A/71"),
        new(804, "BC2254518Y", 51, "SSR 225/45R18 95Y RUNFLAT", 189.00m, 225, 45, 18, "Y", "CONTINENTAL", "Zomer", true, 2, "C/A/72"),
        new(805, "BP1956515T", 52, "CINTURATO 195/65R15 91T", 72.40m, 195, 65, 15, "T", "PIRELLI", "Zomer", false, 20, "B/B/68"),
        new(806, "BP1956515H", 52, "CINTURATO ALL SEASON 195/65R15 91H", 84.00m, 195, 65, 15, "H", "PIRELLI", "All season", false, 6, "C/B/69"),
    };
    static readonly (int AppId, string Secret)[] Apps = { (17, "banden-geheim") };
    static readonly (string User, string Password, decimal Korting)[] Klanten = { ("garage", "welkom", 25m) };

    static void App(string id, string secret)
    {
        if (!Apps.Any(a => a.AppId.ToString() == id && a.Secret == secret)) throw new UnauthorizedAccessException("Onbekende applicatie");
    }
    static decimal Korting(string user, string password) =>
        Klanten.Where(k => k.User == user && k.Password == password).Select(k => (decimal?)k.Korting).FirstOrDefault() ?? throw new UnauthorizedAccessException("Onbekende gebruiker");

    static byte[] Gzip(string text)
    {
        using var ms = new MemoryStream();
        using (var gz = new GZipStream(ms, CompressionMode.Compress)) { var b = Encoding.UTF8.GetBytes(text); gz.Write(b, 0, b.Length); }
        return ms.ToArray();
    }
    /// <summary>One column of distinct values, as the service's DataSet XML (ds.GetXml()).</summary>
    static string Lijst(string kolom, IEnumerable<IComparable> waarden)
    {
        var t = new DataTable("Table"); t.Columns.Add(kolom);
        foreach (var w in waarden.Distinct().OrderBy(w => w)) t.Rows.Add(w);
        var ds = new DataSet(); ds.Tables.Add(t); return ds.GetXml();
    }
    static string V(XElement x, string n) => x.Element(n)?.Value ?? "";
    static int N(XElement x, string n) => int.TryParse(V(x, n), out var i) ? i : 0;

    /// <summary>The tyres a search request (serialised EwBanden) asks for: 0 or empty matches all.</summary>
    static IEnumerable<Band> Zoek(string xml)
    {
        var x = XElement.Parse(xml);
        string runFlat = V(x, "RunFlatTyre"), snelheid = V(x, "SnelheidsAanduiding"), fabrikant = V(x, "Fabrikant"), categorie = V(x, "Categorie");
        var r = Banden.Where(b => (N(x, "Breedte") == 0 || b.Breedte == N(x, "Breedte")) && (N(x, "Verhouding") == 0 || b.Verhouding == N(x, "Verhouding")) && (N(x, "Diameter") == 0 || b.Diameter == N(x, "Diameter"))
            && (snelheid == "" || b.Snelheid == snelheid) && (fabrikant == "" || b.Fabrikant == fabrikant) && (categorie == "" || b.Categorie == categorie)
            && (runFlat is "" or "AlleBanden" || b.RunFlat == (runFlat == "AlleenRunFlatTyre")) && (V(x, "AlleenBandenMetVoorraad") != "true" || b.Voorraad >= Math.Max(1, N(x, "BandenAantalAanvraag"))));
        r = V(x, "SorteerVolgorde") == "Prijs" ? r.OrderBy(b => b.Bruto) : r.OrderBy(b => b.Artikelnr);
        return N(x, "MaxBandenAantal") > 0 ? r.Take(N(x, "MaxBandenAantal")) : r;
    }
    static decimal Netto(Band b, decimal korting) => Math.Round(b.Bruto * (100 - korting) / 100, 2);

    public void Map(WebApplication app)
    {
        Func<string, Func<Band, IComparable>, Func<XElement, object>> lijst = (kolom, veld) => r => { App(Soap.Arg(r, "appID"), Soap.Arg(r, "appSecret")); return Convert.ToBase64String(Gzip(Lijst(kolom, Banden.Select(veld)))); };
        Soap.Map(app, "/BandenInterface.asmx", Ns, new()
        {
            ["GetAlleBreedtes"] = lijst("Breedte", b => b.Breedte),
            ["GetAlleVerhoudingen"] = lijst("Verhouding", b => b.Verhouding),
            ["GetAlleDiameters"] = lijst("Diameter", b => b.Diameter),
            ["GetAlleSnelheidsaanduidingen"] = lijst("SnelheidsAanduiding", b => b.Snelheid),
            ["GetAlleFabrikanten"] = lijst("Fabrikant", b => b.Fabrikant),
            ["GetAlleCategorien"] = lijst("Categorie", b => b.Categorie),
            ["GetBandenEx"] = r =>
            {
                App(Soap.Arg(r, "appID"), Soap.Arg(r, "appSecret"));
                var korting = Korting(Soap.Arg(r, "userName"), Soap.Arg(r, "userPassword"));
                var t = new DataTable("Table");
                foreach (var c in new[] { "InternArtikelnr", "Artikelnr", "Artikelgroep", "Omschrijving", "Verkoopprijs", "NettoPrijs", "Breedte", "Verhouding", "Diameter", "SnelheidsAanduiding", "Fabrikant", "Categorie", "RunFlatTyre", "Voorraad" }) t.Columns.Add(c);
                foreach (var b in Zoek(Soap.Arg(r, "xmlString")))
                    t.Rows.Add(b.Intern, b.Artikelnr, b.Groep, b.Oms, b.Bruto, Netto(b, korting), b.Breedte, b.Verhouding, b.Diameter, b.Snelheid, b.Fabrikant, b.Categorie, b.RunFlat ? 1 : 0, b.Voorraad);
                var ds = new DataSet(); ds.Tables.Add(t);
                return Convert.ToBase64String(Gzip(ds.GetXml()));
            },
        });
        app.MapPost("/BandenInterface.ashx", async (HttpContext ctx) =>
        {
            var f = await ctx.Request.ReadFormAsync();
            App(f["appid"], f["appsecret"]);
            var korting = Korting(f["username"], f["password"]);
            XNamespace xsi = "http://www.w3.org/2001/XMLSchema-instance";
            var lijst = new XElement("ArrayOfEwBand", new XAttribute(XNamespace.Xmlns + "xsi", xsi), Zoek(f["xml"]).Select(b => new XElement("EwBand",
                new XElement("InternArtikelnummer", b.Intern), new XElement("Artikelnummer", b.Artikelnr), new XElement("Artikelgroep", b.Groep), new XElement("Omschrijving", b.Oms),
                new XElement("BrutoPrijs", b.Bruto), new XElement("NettoPrijs", Netto(b, korting)), new XElement("Categorie", 0), new XElement("CategorieTekst", b.Categorie), new XElement("Fabrikant", b.Fabrikant),
                new XElement("Breedte", b.Breedte), new XElement("Verhouding", b.Verhouding), new XElement("Diameter", b.Diameter), new XElement("Snelheidsaanduiding", b.Snelheid),
                new XElement("LastUpdated", DateTime.Today.ToString("yyyy-MM-ddTHH:mm:ss")), new XElement("FuelEfficiencyClass", b.Label.Split('/')[0]), new XElement("WetGripClass", b.Label.Split('/')[1]),
                new XElement("RollNoiseValue", b.Label.Split('/')[2]), new XElement("RollNoiseClass", 2), new XElement("RunFlatTyre", b.RunFlat ? "AlleenRunFlatTyre" : "GeenRunFlatTyre"))));
            ctx.Response.ContentType = "application/octet-stream";
            await ctx.Response.Body.WriteAsync(Gzip(lijst.ToString(SaveOptions.DisableFormatting)));
        });
    }
}
