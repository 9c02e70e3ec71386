// Stand-in for the Hbase parts catalogue SOAP services: WsHbase (makes, models, types, groups, articles as DataSets) and Kenteken (plate -> car ids).
using System.Data;
using static Soap;
using System.Xml.Linq;

public class Hbase : IService
{
    static readonly XNamespace Ns = "http://tempuri.org/";
    record Model(string Merk, int Nr, string Oms, int VanM, int VanJ, int TotM, int TotJ);
    record Uitvoering(string Merk, int Nr, int Model, string Oms, string Opm);
    record Art(int InternNr, string Ref, string Oms, string Fabrikant, int Subgroep, int Artikelgroep, decimal Bruto, decimal Advies, int Voorraad, string Pop, string[] Cars);

    /// <summary>
    /// This stub holds only a fixed handful of makes, models, types, groups and articles in memory,
    /// so any make, type or group outside these tables gives an empty table, where the real
    /// catalogue service answers from its full data.
    /// </summary>
    static readonly (string Merk, string Oms, string Continent)[] Merken = { ("VW", "Volkswagen", "EU"), ("OP", "Opel", "EU"), ("TO", "Toyota", "AS") };
    static readonly Model[] Modellen =
    {
        new("VW", 11, "Golf VII", 11, 2012, 12, 2020), new("VW", 12, "Polo VI", 6, 2017, 0, 0), new("OP", 21, "Astra K", 6, 2015, 12, 2021), new("TO", 31, "Yaris III", 1, 2011, 6, 2020),
    };
    static readonly Uitvoering[] Typen =
    {
        new("VW", 1101, 11, "1.4 TSI", "92 kW CZCA"), new("VW", 1102, 11, "2.0 TDI", "110 kW CRBC"), new("VW", 1201, 12, "1.0 TSI", "70 kW DKLA"),
        new("OP", 2101, 21, "1.4 Turbo", "110 kW B14XFT"), new("TO", 3101, 31, "1.33 VVT-i", "73 kW 1NR-FE"),
    };
    static readonly (string Kenteken, string Cars)[] Kentekens = { ("GZ123X", "VW1101"), ("1ABC23", "VW1101;VW1102"), ("XK528L", "TO3101") };
    static readonly (int Nr, string Oms)[] Hoofdgroepen = { (1, "Filters"), (2, "Remmen"), (3, "Verlichting") };
    static readonly (int Nr, int Hoofdgroep, string Oms)[] Subgroepen = { (101, 1, "Oliefilter"), (102, 1, "Luchtfilter"), (201, 2, "Remschijven"), (202, 2, "Remblokken"), (301, 3, "Gloeilampen") };
    static readonly Art[] Artikelen =
    {
        new(5001, "OC 593/4", "Oliefilter", "Mahle", 101, 12, 12.95m, 15.95m, 7, "A", new[] { "VW1101", "VW1201" }),
        new(5002, "HU 7020 z", "Oliefilter element", "Mann", 101, 12, 14.50m, 17.50m, 2, "B", new[] { "VW1102" }),
        new(5003, "C 27 009", "Luchtfilter", "Mann", 102, 13, 22.40m, 27.50m, 4, "A", new[] { "VW1101", "VW1102" }),
        new(5004, "0 986 479 098", "Remschijf voor", "Bosch", 201, 30, 64.00m, 79.00m, 3, "A", new[] { "VW1101", "VW1102" }),
        new(5005, "GDB1550", "Remblokset voor", "TRW", 202, 31, 45.90m, 55.00m, 9, "A", new[] { "VW1101", "VW1102", "VW1201" }),
        new(5006, "W 712/95", "Oliefilter", "Mann", 101, 12, 10.25m, 12.95m, 12, "A", new[] { "OP2101", "TO3101" }),
    };
    /// <summary>Discount per (wholesaler, debtor) in percent; net price = gross less discount.</summary>
    static readonly Dictionary<(int, int), decimal> Kortingen = new() { [(7, 1001)] = 30m, [(7, 1002)] = 15m };
    static readonly Dictionary<int, string> Grossiers = new() { [7] = "Van Dijk Onderdelen" };

    static int I(XElement r, string n) => int.Parse(Soap.Arg(r, n));
    static bool Fits(Art a, string merk, int type, int subgroep = 0) => a.Cars.Contains(merk + type) && (subgroep == 0 || a.Subgroep == subgroep);

    public void Map(WebApplication app)
    {
        Soap.Map(app, "/hbase/kenteken/services.asmx", Ns, new()
        {
            ["ReturnHbaseKode"] = r => Kentekens.FirstOrDefault(k => k.Kenteken == new string((Soap.Arg(r, "kenteken") ?? "").ToUpperInvariant().Where(char.IsLetterOrDigit).ToArray())).Cars ?? "",
        });
        Soap.Map(app, "/hbase/autotypestam_nl-NL/wshbase.asmx", Ns, new()
        {
            ["CarBrandExt"] = r => Set(Table("CarBrand", Merken.Select(m => new object[] { m.Merk, m.Oms, m.Continent }), ("Merk", typeof(string)), ("Omschrijving", typeof(string)), ("ContinentCode", typeof(string)))),
            ["CarModel"] = r => Set(Table("CarModel", Modellen.Where(m => m.Merk == Soap.Arg(r, "merk")).Select(m => new object[] { m.Merk, m.Nr, m.Oms, "", m.VanM, m.VanJ, m.TotM, m.TotJ, m.Nr.ToString("000") }),
                ("Merk", typeof(string)), ("Tussenmenu", typeof(int)), ("Omschrijving", typeof(string)), ("Opmerking", typeof(string)), ("LvanM", typeof(int)), ("LvanJ", typeof(int)), ("LtotM", typeof(int)), ("LtotJ", typeof(int)), ("tmsrt", typeof(string)))),
            ["CarType"] = r => Set(Table("CarType", Typen.Where(t => t.Merk == Soap.Arg(r, "merk") && t.Model == I(r, "model")).Select(t =>
                {
                    var m = Modellen.First(x => x.Merk == t.Merk && x.Nr == t.Model);
                    return new object[] { t.Merk, t.Nr, t.Oms, t.Opm, m.VanM, m.VanJ, m.TotM, m.TotJ, t.Nr, t.Model };
                }),
                ("Merk", typeof(string)), ("Type", typeof(int)), ("Omschrijving", typeof(string)), ("Opmerking", typeof(string)), ("LvanM", typeof(int)), ("LvanJ", typeof(int)), ("LtotM", typeof(int)), ("LtotJ", typeof(int)), ("Sorteerkode", typeof(int)), ("Tussenmenu", typeof(int)))),
            ["CarTypeDescription"] = r => Set(Table("CarTypeDescription", Typen.Where(t => t.Merk == Soap.Arg(r, "merk") && t.Nr == I(r, "type")).Select(t =>
                {
                    var m = Modellen.First(x => x.Merk == t.Merk && x.Nr == t.Model);
                    return new object[] { t.Merk, t.Nr, Merken.First(x => x.Merk == t.Merk).Oms, m.Oms + " " + t.Oms, t.Opm, m.VanM, m.VanJ, m.TotM, m.TotJ, t.Model, Merken.First(x => x.Merk == t.Merk).Continent };
                }),
                ("Merk", typeof(string)), ("Type", typeof(int)), ("MerkOmschrijving", typeof(string)), ("TypeOmschrijving", typeof(string)), ("Opmerking", typeof(string)), ("LvanM", typeof(int)), ("LvanJ", typeof(int)), ("LtotM", typeof(int)), ("LtotJ", typeof(int)), ("Model", typeof(int)), ("ContinentCode", typeof(string)))),
            // Main groups holding articles for the car; a non-zero hoofdgroep asks for that one only.
            ["MainGroupDescriptions"] = r => Set(Table("MainGroup", Hoofdgroepen.Where(h => (I(r, "hoofdgroep") == 0 || h.Nr == I(r, "hoofdgroep"))
                    && Artikelen.Any(a => Fits(a, Soap.Arg(r, "merk"), I(r, "type")) && Subgroepen.Any(s => s.Nr == a.Subgroep && s.Hoofdgroep == h.Nr))).Select(h => new object[] { h.Nr, h.Oms }),
                ("Hoofdgroep", typeof(int)), ("Omschrijving", typeof(string)))),
            ["SecondairySubgroep"] = r => Set(Table("SubGroup", Subgroepen.Where(s => Artikelen.Any(a => a.Subgroep == s.Nr && Fits(a, Soap.Arg(r, "merk"), I(r, "type")))).Select(s => new object[] { s.Nr, s.Oms, s.Hoofdgroep }),
                ("Subgroep", typeof(int)), ("Omschrijving", typeof(string)), ("Hoofdgroep", typeof(int)))),
            ["ArtVerknPrio"] = r => Set(Articles(Soap.Arg(r, "merk"), I(r, "type"), I(r, "subgroep"), I(r, "debiteurnr"), I(r, "grossierId"))),
        });
    }

    static DataTable Articles(string merk, int type, int subgroep, int debiteur, int grossier)
    {
        decimal korting = Kortingen.GetValueOrDefault((grossier, debiteur));
        return Table("Article", Artikelen.Where(a => Fits(a, merk, type, subgroep)).Select(a =>
        {
            decimal netto = Math.Round(a.Bruto * (100 - korting) / 100, 2);
            return new object[] { a.Ref, a.Oms, "", a.Fabrikant, a.Fabrikant.ToUpperInvariant(), "", "", "", "", "", netto.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture),
                a.Artikelgroep.ToString(), a.Voorraad, Grossiers.GetValueOrDefault(grossier, ""), new string(a.Ref.Where(char.IsLetterOrDigit).ToArray()), a.InternNr, "", DBNull.Value,
                grossier, a.Pop, a.Artikelgroep, "", (decimal)a.InternNr, a.Bruto, a.Advies, netto, korting > 0 ? 2 : 1, 1 };
        }),
            ("ArticleRef", typeof(string)), ("ArticleDescr", typeof(string)), ("sSystem", typeof(string)), ("Manufacturer", typeof(string)), ("ManufacturerOrg", typeof(string)),
            ("LinkRem1", typeof(string)), ("LinkRem2", typeof(string)), ("ArticleRem1", typeof(string)), ("ArticleRem2", typeof(string)), ("ArticleRem3", typeof(string)), ("Price", typeof(string)),
            ("Artgrp", typeof(string)), ("Qty", typeof(int)), ("leverancier", typeof(string)), ("ShortRef", typeof(string)), ("ArticleCode", typeof(int)), ("SurchargeCode", typeof(string)),
            ("SurchargePrice", typeof(decimal)), ("LocationID", typeof(int)), ("pop", typeof(string)), ("Artikelgroep", typeof(int)), ("ImageName", typeof(string)), ("InternNr", typeof(decimal)),
            ("GrossPrice", typeof(decimal)), ("RetailPrice", typeof(decimal)), ("NettPrice", typeof(decimal)), ("PriceCode", typeof(int)), ("CatalogueCode", typeof(int)));
    }
}
