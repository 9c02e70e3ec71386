// Stand-in for the supplier's WebShopInterface SOAP service (http://prinevia.com/): article info with stock, prices and alternatives.
using System.Data;
using System.Globalization;
using System.IO.Compression;
using System.Text;
using System.Xml.Linq;

public class WebShopInterface : IService
{
    record Artikel(int Intern, string Nr, string Kort, int Groep, string Oms, string Aanv1, string Aanv2, string Kour,
                   double Breedte, double Gewicht, int Hoogte, double Lengte, double Verkoop, double Bruto, double Korting, string KortingsCode);

    static readonly Artikel[] Artikelen =
    {
        new(1001, "OF-1234", "OF1234", 12, "Oliefilter", "Schroeffilter", "M20x1.5", "A", 76, 0.35, 95, 76, 14.95, 12.40, 25, "K25"),
        new(1002, "OF-1235", "OF1235", 12, "Oliefilter", "Schroeffilter", "", "B", 76, 0.34, 90, 76, 13.50, 11.20, 20, "K20"),
        new(1003, "OF-9000", "OF9000", 12, "Oliefilter", "Element", "met pakking", "C", 65, 0.12, 110, 65, 9.95, 8.00, 10, "K10"),
        new(2001, "RS-400", "RS400", 30, "Remschijf", "Voor", "geventileerd", "A", 280, 6.2, 22, 280, 59.00, 48.75, 15, "K15"),
    };

    static readonly (int Intern, int Filiaal, double Voorraad)[] Voorraad =
    {
        (1001, 1, 4), (1001, 2, 2.5), (1002, 1, 10), (1003, 2, 1), (2001, 1, 3),
    };

    static readonly (int Intern, int Alternatief)[] Alternatieven = { (1001, 1002), (1001, 1003), (1002, 1001) };

    public void Map(WebApplication app) =>
        Soap.Map(app, "/WebShopInterface.asmx", "http://prinevia.com/", new()
        {
            ["GetItemInfoCompleteExCompressed"] = req => Convert.ToBase64String(Compress(ItemInfo(Soap.Arg(req, "itemNumbers")))),
        });

    /// <summary>itemNumbers: comma-separated entries, each an internal number or "A" + article number [";" group [";" quantity]].</summary>
    static DataSet ItemInfo(string itemNumbers)
    {
        var found = new List<Artikel>();
        foreach (var entry in (itemNumbers ?? "").Split(',', StringSplitOptions.RemoveEmptyEntries | StringSplitOptions.TrimEntries))
        {
            if (entry.StartsWith('A'))
            {
                var parts = entry[1..].Split(';');
                int groep = parts.Length > 1 && int.TryParse(parts[1], out var g) ? g : 0;
                found.AddRange(Artikelen.Where(a => (a.Nr.Equals(parts[0], StringComparison.OrdinalIgnoreCase) || a.Kort.Equals(parts[0], StringComparison.OrdinalIgnoreCase))
                                                    && (groep <= 0 || a.Groep == groep)));
            }
            else if (int.TryParse(entry, out var intern))
                found.AddRange(Artikelen.Where(a => a.Intern == intern));
        }
        var alt = Alternatieven.Where(x => found.Any(a => a.Intern == x.Intern)).ToList();
        var arts = found.Concat(Artikelen.Where(a => alt.Any(x => x.Alternatief == a.Intern))).Distinct().ToList();

        var ds = new DataSet("ItemInfo");
        var art = Table(ds, "ArtikelGegevens", ("art_InternArtikelnr", typeof(int)), ("art_Artikelnr", typeof(string)), ("art_Verkort_Artikelnr", typeof(string)),
            ("art_Artikelgroep", typeof(int)), ("art_Omschrijving", typeof(string)), ("art_AanvOmschrijving1", typeof(string)), ("art_AanvOmschrijving2", typeof(string)),
            ("art_Kourantheidskode", typeof(string)), ("art_Breedte", typeof(double)), ("art_Gewicht", typeof(double)), ("art_Hoogte", typeof(int)),
            ("art_Lengte", typeof(double)), ("art_Verkoopprijs", typeof(double)));
        var vrd = Table(ds, "VoorraadGegevens", ("InternArtikelnr", typeof(int)), ("Filiaal", typeof(int)), ("Voorraad", typeof(double)));
        var prs = Table(ds, "PrijsGegevens", ("InternArtikelnr", typeof(int)), ("BrutoPrijs", typeof(string)), ("KortingsPercentage", typeof(string)),
            ("KortingsCode", typeof(string)), ("NettoPrijs", typeof(string)));
        var alts = Table(ds, "AlternatieveArtikelen", ("InternArtikelnr", typeof(int)), ("AlternatiefInternArtikelnr", typeof(int)));
        foreach (var a in arts)
        {
            art.Rows.Add(a.Intern, a.Nr, a.Kort, a.Groep, a.Oms, a.Aanv1, a.Aanv2, a.Kour, a.Breedte, a.Gewicht, a.Hoogte, a.Lengte, a.Verkoop);
            foreach (var v in Voorraad.Where(v => v.Intern == a.Intern)) vrd.Rows.Add(v.Intern, v.Filiaal, v.Voorraad);
            double netto = Math.Round(a.Bruto * (100 - a.Korting) / 100, 2);
            prs.Rows.Add(a.Intern, Num(a.Bruto), Num(a.Korting), a.KortingsCode, Num(netto));
        }
        foreach (var x in alt) alts.Rows.Add(x.Intern, x.Alternatief);
        return ds;
    }

    static string Num(double d) => d.ToString("0.00", CultureInfo.InvariantCulture);

    static DataTable Table(DataSet ds, string name, params (string Name, Type Type)[] cols)
    {
        var t = ds.Tables.Add(name);
        foreach (var c in cols) t.Columns.Add(c.Name, c.Type);
        return t;
    }

    /// <summary>The DataSet as XML with its schema, ASCII-encoded and gzipped, as the client unpacks it.</summary>
    static byte[] Compress(DataSet ds)
    {
        var sw = new StringWriter();
        ds.WriteXml(sw, XmlWriteMode.WriteSchema);
        var ms = new MemoryStream();
        using (var gz = new GZipStream(ms, CompressionMode.Compress, true))
            gz.Write(Encoding.ASCII.GetBytes(sw.ToString()));
        return ms.ToArray();
    }
}
