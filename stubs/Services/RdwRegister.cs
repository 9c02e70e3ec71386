// Stand-in for the RDW register behind the RDC, VWE, A2SP and ROB-net stand-ins: vehicles, odometer readings, APK reports, inspectors, stock, sales and documents.
using System.Globalization;
using System.Text;
using System.Xml.Linq;

/// <summary>A refusal by the register: number and text, shown by each provider in its own way.</summary>
public class RdwFout(int nummer, string tekst) : Exception(tekst) { public int Nummer { get; } = nummer; }

public static class Rdw
{
    public class Stand { public DateTime Datum; public int Waarde; public string Eenheid = "K", Bron = "NAP"; public bool Plausibel = true; }
    public class Gebrek { public string Code, Actie, Toelichting; public int Aantal = 1; }
    public class Apk
    {
        public int Id; public string Kenteken, Meldcode, Ki, Pas, Erkenning, Gebruiker; public bool Goed, Steekproef, Bevestigd;
        public DateTime Tijd; public DateTime? Vervaldatum; public int? Stand; public string Eenheid = "K", Melding; public List<Gebrek> Gebreken = new();
    }
    public class Voertuig
    {
        public string Kenteken, Meldcode, Vin, Merk, Model, Uitvoering, Soort, Brandstof, Carrosserie, Categorie, Inrichting;
        public DateTime Det, ApkVervaldatum; public int Bpm, MassaLeeg, MassaRijklaar, MaxMassa, Cilinders, Wielbasis, MaxSnelheid; public bool Bestel, Wok;
        public int[] Aslasten; public List<Stand> Standen = new();
        public int? Voorraad, Koper, Verkoper; public string VoorraadTransactie, Status = "Actief", Exportkenteken; public DateTime? VoorraadDatum, ExportVervaldatum;
        public byte[] Vrijwaringsbewijs;
        public Stand Laatste => Standen.OrderBy(s => s.Datum).LastOrDefault();
    }
    public record Keurmeester(string Pas, string Voorletters, string Voorvoegsels, string Naam, string[] Bevoegdheden, decimal Cusum)
    {
        public string Pin, Straat = "Dorpsstraat", Huisnummer = "12", Postcode = "1234AB", Woonplaats = "Ergenshuizen", Locatie = "", Mobiel = "0612345678", Email = "keurmeester@example.nl";
        public string VolledigeNaam => $"{Voorletters} {Voorvoegsels} {Naam}".Replace("  ", " ");
    }
    public record Keuringsinstantie(string Nummer, string Naam, string Straat, string Huisnummer, string Postcode, string Woonplaats, string Telefoon, (string Soort, string Status, decimal Cusum)[] Erkenningen);
    public record Rijbewijs(string Nummer, DateTime Geboortedatum, bool Geldig);
    public record Controlepunt(string Code, string Omschrijving, string Artikel, string[] Acties, string Soorten, string Niveau, DateTime Gewijzigd);

    public static readonly object Sync = new();
    /// <summary>
    /// This stub's register holds only these vehicles, in static lists in process memory. Every
    /// APK, odometer, stock, sale, export and scrapping registration made through the methods below
    /// lives only there and is lost on restart, unlike the persistent RDW register.
    /// </summary>
    public static readonly List<Voertuig> Voertuigen = new List<Voertuig>
    {
        new() { Kenteken = "61ZXN8", Meldcode = "4321", Vin = "WVWZZZAUZJW214321", Merk = "VOLKSWAGEN", Model = "GOLF", Uitvoering = "1.4 TSI COMFORTLINE", Soort = "P", Brandstof = "B",
                Carrosserie = "AB", Categorie = "M1", Inrichting = "hatchback", Det = new(2018, 3, 15), ApkVervaldatum = new(2027, 1, 20), Bpm = 4200, MassaLeeg = 1205, MassaRijklaar = 1305,
                MaxMassa = 1750, Cilinders = 4, Wielbasis = 263, MaxSnelheid = 205, Aslasten = new[] { 940, 900 },
                Standen = { new() { Datum = new(2023, 3, 2), Waarde = 61200 }, new() { Datum = new(2025, 1, 15), Waarde = 84350 } } },
        new() { Kenteken = "VGK23B", Meldcode = "7788", Vin = "WF0YXXTTGYKR57788", Merk = "FORD", Model = "TRANSIT CUSTOM", Uitvoering = "2.0 TDCI", Soort = "B", Brandstof = "D",
                Carrosserie = "BB", Categorie = "N1", Inrichting = "gesloten opbouw", Det = new(2019, 6, 1), ApkVervaldatum = new(2026, 6, 1), Bpm = 1500, Bestel = true, MassaLeeg = 1850,
                MassaRijklaar = 1950, MaxMassa = 3000, Cilinders = 4, Wielbasis = 330, MaxSnelheid = 170, Aslasten = new[] { 1500, 1650 },
                Standen = { new() { Datum = new(2022, 6, 1), Waarde = 85000 }, new() { Datum = new(2025, 5, 20), Waarde = 151400 } } },
        new() { Kenteken = "HX404T", Meldcode = "1122", Vin = "JTDKN3DU0A0051122", Merk = "TOYOTA", Model = "PRIUS", Uitvoering = "1.8 HYBRID", Soort = "P", Brandstof = "B",
                Carrosserie = "AB", Categorie = "M1", Inrichting = "hatchback", Det = new(2020, 1, 10), ApkVervaldatum = new(2026, 11, 10), Bpm = 2000, Wok = true, MassaLeeg = 1300,
                MassaRijklaar = 1400, MaxMassa = 1790, Cilinders = 4, Wielbasis = 270, MaxSnelheid = 180, Aslasten = new[] { 960, 880 },
                Standen = { new() { Datum = new(2024, 1, 8), Waarde = 98000 } } },
    }.Concat(Enumerable.Range(1, 24).Select(i => new Voertuig
    {
        Kenteken = $"KLM{i:000}", Meldcode = $"{5000 + i}", Vin = $"W0L0XCF0{i % 10}8{4000000 + i}", Merk = "OPEL", Model = "CORSA", Uitvoering = "1.2 ENJOY", Soort = "P", Brandstof = "B",
        Carrosserie = "AB", Categorie = "M1", Inrichting = "hatchback", Det = new DateTime(2008, 5, 1).AddMonths(i), ApkVervaldatum = new(2027, 5, 1), Bpm = 3000, MassaLeeg = 1000,
        MassaRijklaar = 1100, MaxMassa = 1550, Cilinders = 4, Wielbasis = 251, MaxSnelheid = 170, Aslasten = new[] { 800, 800 },
        Standen = { new() { Datum = new(2025, 5, 1), Waarde = 150000 + i * 1000 } },
    })).ToList();
    public static readonly List<Keurmeester> Keurmeesters = new()
    {
        new("123456", "J.", "de", "Vries", new[] { "AL" }, 12.5m) { Pin = "1234" },
        new("654321", "P.", "", "Jansen", new[] { "AL", "AZ" }, 3.0m) { Pin = "4321", Straat = "Kerkplein", Huisnummer = "3", Postcode = "5678CD", Woonplaats = "Werkdorp" },
    };
    public static readonly List<Keuringsinstantie> Instanties = new()
    {
        new("K1234", "GARAGE DE VRIES B.V.", "Industrieweg", "5", "5678CD", "Werkdorp", "0101234567", new[] { ("AL", "A", 8.4m), ("AZ", "T", 31.0m) }),
    };
    public static readonly List<Rijbewijs> Rijbewijzen = new()
    {
        new("5012345678", new(1980, 5, 17), true),
        new("4098765432", new(1975, 11, 2), false),
    };
    public static readonly List<Controlepunt> Controlepunten = new()
    {
        new("205", "Remschijf te dun", "5.1.2", new[] { "AFK", "REP" }, "PB", "01.01", new(2024, 1, 1)),
        new("206", "Remleiding lekt", "5.1.3", new[] { "AFK", "REP" }, "PBA", "01.01", new(2024, 1, 1)),
        new("AC1", "Advies: remvloeistof vervangen", "5.1.9", new[] { "ADV" }, "PB", "01.02", new(2025, 6, 1)),
        new("410", "Band profiel onvoldoende", "6.2.1", new[] { "AFK", "REP" }, "PBA", "02.01", new(2024, 1, 1)),
        new("OP1", "Opmerking: bandenspanning gecontroleerd", "6.2.9", new[] { "OPM" }, "PB", "02.01", new(2025, 9, 1)),
    };
    public static readonly Dictionary<string, string> Niveaus = new() { ["01"] = "Remsysteem", ["01.01"] = "Bedrijfsrem", ["01.02"] = "Remvloeistof", ["02"] = "Wielen en banden", ["02.01"] = "Banden" };
    /// <summary>
    /// Reports start empty on each run and are kept only in memory, so earlier reports from the
    /// real register cannot be looked up here.
    /// </summary>
    public static readonly List<Apk> Meldingen = new();
    public static readonly (string Klant, int Nummer, string Naam, string Plaats)[] Bedrijven = { ("4711", 12345, "GARAGE DE VRIES B.V.", "Werkdorp"), ("4712", 67890, "AUTOBEDRIJF JANSEN", "Ergenshuizen") };

    /// <summary>The RDW company number of a customer number or company number; the first company for an unknown one (a single-account login).</summary>
    public static int Bedrijf(string klantOfNummer) =>
        Bedrijven.FirstOrDefault(b => b.Klant == klantOfNummer || b.Nummer.ToString() == klantOfNummer, Bedrijven[0]).Nummer;
    static int s_transactie = 100000;
    public static int NieuweTransactie() => Interlocked.Increment(ref s_transactie);

    public static Voertuig Zoek(string kenteken, string meldcode = null)
    {
        var v = Voertuigen.FirstOrDefault(x => x.Kenteken == (kenteken ?? "").Replace("-", "").ToUpperInvariant())
                ?? throw new RdwFout(2, "Van het opgegeven kenteken zijn geen gegevens bekend");
        if (!string.IsNullOrEmpty(meldcode) && meldcode != v.Meldcode) throw new RdwFout(3, "Meldcode onjuist");
        return v;
    }

    public static Keurmeester Km(string pas, string pin)
    {
        var k = Keurmeesters.FirstOrDefault(x => x.Pas == pas) ?? throw new RdwFout(4, "Pasnummer keurmeester onbekend");
        if (!string.IsNullOrEmpty(pin) && pin != k.Pin) throw new RdwFout(5, "Pincode keurmeester onjuist");
        return k;
    }

    public static Keuringsinstantie Instantie(string nummer) =>
        Instanties.FirstOrDefault(x => x.Nummer == (nummer ?? "").ToUpperInvariant()) ?? throw new RdwFout(6, "Keuringsinstantie onbekend");

    /// <summary>Adds an odometer reading; a reading below an earlier one is kept but marked implausible.</summary>
    public static Stand Registreer(Voertuig v, int waarde, string eenheid, string bron, DateTime? datum = null)
    {
        var s = new Stand { Datum = datum ?? DateTime.Now, Waarde = waarde, Eenheid = string.IsNullOrEmpty(eenheid) ? "K" : eenheid, Bron = bron, Plausibel = v.Standen.All(x => waarde >= x.Waarde) };
        v.Standen.Add(s);
        return s;
    }

    public static string StandMelding(Stand s) => s.Plausibel ? "" : "Tellerstand lager dan laatst geregistreerde stand: niet logisch";

    /// <summary>An APK approval or rejection. Approval: expiry one year on from the old expiry when inspected in its last two months, else from today.</summary>
    public static Apk Meld(bool goed, string kenteken, string meldcode, string ki, string pas, string pin, int? stand, string eenheid, IEnumerable<Gebrek> gebreken, string erkenning, string gebruiker = null)
    {
        lock (Sync)
        {
            var v = Zoek(kenteken, meldcode);
            if (!string.IsNullOrEmpty(pas)) Km(pas, pin);
            var lijst = gebreken.ToList();
            if (goed && lijst.Any(g => g.Actie == "AFK")) throw new RdwFout(7, "Goedkeuring met een afkeurpunt is niet toegestaan");
            if (!goed && !lijst.Any(g => g.Actie is "AFK" or "REP")) throw new RdwFout(8, "Afkeuring zonder afkeur- of reparatiepunt");
            var a = new Apk { Id = NieuweTransactie(), Kenteken = v.Kenteken, Meldcode = v.Meldcode, Goed = goed, Tijd = DateTime.Now, Ki = ki, Pas = pas, Stand = stand, Eenheid = eenheid ?? "K",
                              Gebreken = lijst, Erkenning = string.IsNullOrEmpty(erkenning) ? "AL" : erkenning, Gebruiker = gebruiker };
            a.Melding = goed ? "Melding goedkeuring geregistreerd" : "Melding afkeuring geregistreerd";
            if (stand.HasValue)
            {
                var s = Registreer(v, stand.Value, a.Eenheid, "APK");
                if (!s.Plausibel) a.Melding += "; " + StandMelding(s);
            }
            if (goed)
            {
                var vandaag = DateTime.Today;
                v.ApkVervaldatum = (vandaag >= v.ApkVervaldatum.AddMonths(-2) && vandaag <= v.ApkVervaldatum ? v.ApkVervaldatum : vandaag).AddYears(1);
                a.Vervaldatum = v.ApkVervaldatum;
                a.Steekproef = Meldingen.Count(m => m.Goed) % 2 == 1;
            }
            Meldingen.Add(a);
            return a;
        }
    }

    public static Apk Laatste(string kenteken, bool goed, string gebruiker = null) =>
        Meldingen.LastOrDefault(m => m.Goed == goed && (string.IsNullOrEmpty(kenteken) ? gebruiker != null && m.Gebruiker == gebruiker : m.Kenteken == (kenteken ?? "").Replace("-", "").ToUpperInvariant()))
        ?? throw new RdwFout(9, goed ? "Geen melding goedkeuring gevonden" : "Geen melding afkeuring gevonden");

    public static Apk Transactie(string code) =>
        Meldingen.FirstOrDefault(m => m.Id.ToString() == code) ?? throw new RdwFout(10, "Transactie onbekend");

    public static DateTime EindeQuarantaine(Apk a) => a.Tijd.AddMinutes(30);

    public static bool Bevestig(Apk a)
    {
        if (!a.Steekproef) throw new RdwFout(11, "Voor deze melding is geen steekproef aangewezen");
        if (a.Bevestigd) throw new RdwFout(12, "Steekproef is al bevestigd");
        return a.Bevestigd = true;
    }

    public static byte[] Rapport(Apk a) => Pdf($"APK {(a.Goed ? "goedkeuring" : "afkeuring")} {a.Kenteken}", new[] {
        $"Transactie: {a.Id}", $"Datum: {a.Tijd:dd-MM-yyyy HH:mm}", $"Keuringsinstantie: {a.Ki}", $"Keurmeester: {a.Pas}",
        $"Tellerstand: {a.Stand} {a.Eenheid}", a.Vervaldatum.HasValue ? $"Vervaldatum: {a.Vervaldatum:dd-MM-yyyy}" : "" }
        .Concat(a.Gebreken.Select(g => $"{g.Actie} {g.Code} x{g.Aantal} {g.Toelichting}")));

    public static IEnumerable<Controlepunt> Punten(DateTime? sinds) => Controlepunten.Where(c => !sinds.HasValue || c.Gewijzigd > sinds.Value);

    /// <summary>Rest-BPM: the gross BPM less the flat-rate depreciation for the vehicle's age in months.</summary>
    public static (decimal Bedrag, decimal Percentage, int Maanden) RestBpm(Voertuig v, DateTime datum)
    {
        int maanden = Math.Max(0, (datum.Year - v.Det.Year) * 12 + datum.Month - v.Det.Month - (datum.Day < v.Det.Day ? 1 : 0));
        decimal[] perMaand = { 12m, 4m, 4m, 3.5m, 3.5m, 1.5m, 1.5m, 1.5m, 1.5m };
        decimal pct = 0;
        for (int m = 1; m <= maanden; m++) pct += m <= perMaand.Length ? perMaand[m - 1] : m <= 18 ? 1m : 0.75m;
        pct = Math.Min(100m, pct);
        return (Math.Round(v.Bpm * (100 - pct) / 100, 0), pct, maanden);
    }

    public static (bool Geldig, string Melding) Rijbewijscheck(string nummer, DateTime geboortedatum)
    {
        var r = Rijbewijzen.FirstOrDefault(x => x.Nummer == nummer);
        if (r == null) return (false, "Rijbewijsnummer onbekend");
        if (r.Geboortedatum != geboortedatum.Date) return (false, "Geboortedatum komt niet overeen");
        return r.Geldig ? (true, "Rijbewijs geldig") : (false, "Rijbewijs ongeldig");
    }

    /// <summary>NAP: register a reading (RDC return codes) and judge the history.</summary>
    public static (string Code, Stand Stand) NapOpvoeren(string kenteken, int km)
    {
        lock (Sync)
        {
            var v = Voertuigen.FirstOrDefault(x => x.Kenteken == kenteken?.Replace("-", "").ToUpperInvariant());
            if (v == null) return ("S02", null);
            if (km <= 0) return ("F02", null);
            if (v.Standen.Any(s => s.Bron == "NAP" && s.Datum.Date == DateTime.Today)) return ("I04", null);
            var st = Registreer(v, km, "K", "NAP");
            return (st.Plausibel ? "F00" : "I02", st);
        }
    }

    public static string NapOordeel(Voertuig v, int? km)
    {
        var standen = v.Standen.OrderBy(s => s.Datum).Select(s => s.Waarde).ToList();
        if (km.HasValue) standen.Add(km.Value);
        if (standen.Count < 2) return "Onvoldoendegegevens";
        return standen.Zip(standen.Skip(1)).All(p => p.Second >= p.First) ? "NAPlogisch" : "NAPonlogisch";
    }

    // ---- stock, sales, export, scrapping ----
    public static string OpnemenInVoorraad(Voertuig v, int bedrijf, int? stand, string eenheid, bool wokToestaan)
    {
        lock (Sync)
        {
            if (v.Status != "Actief") throw new RdwFout(20, $"Voertuig heeft status {v.Status}");
            if (v.Wok && !wokToestaan) throw new RdwFout(21, "Dit voertuig wacht op keuring");
            if (v.Voorraad == bedrijf) throw new RdwFout(22, "Voertuig staat al in de bedrijfsvoorraad");
            if (v.Koper.HasValue && v.Koper != bedrijf) throw new RdwFout(23, "Voertuig is verkocht aan een ander bedrijf");
            var melding = stand.HasValue ? StandMelding(Registreer(v, stand.Value, eenheid, "ORV")) : "";
            v.Voorraad = bedrijf; v.Koper = v.Verkoper = null; v.VoorraadDatum = DateTime.Now; v.VoorraadTransactie = NieuweTransactie().ToString();
            v.Vrijwaringsbewijs = Pdf($"Vrijwaringsbewijs {v.Kenteken}", new[] { $"Opgenomen in bedrijfsvoorraad van {bedrijf}", $"Transactie {v.VoorraadTransactie}", $"Datum {v.VoorraadDatum:dd-MM-yyyy HH:mm}" });
            return melding == "" ? "Voertuig opgenomen in bedrijfsvoorraad" : melding;
        }
    }

    public static string Autodemontage(Voertuig v, int bedrijf, int? stand, string eenheid, int platen)
    {
        lock (Sync)
        {
            if (v.Status != "Actief") throw new RdwFout(24, $"Voertuig heeft status {v.Status}");
            if (stand.HasValue) Registreer(v, stand.Value, eenheid, "ORAD");
            v.Status = "Gesloopt"; v.Voorraad = null; v.VoorraadDatum = DateTime.Now; v.VoorraadTransactie = NieuweTransactie().ToString();
            v.Vrijwaringsbewijs = Pdf($"Vrijwaringsbewijs demontage {v.Kenteken}", new[] { $"Gedemonteerd door {bedrijf}", $"Ingeleverde kentekenplaten: {platen}", $"Transactie {v.VoorraadTransactie}" });
            return $"Voertuig geregistreerd als gedemonteerd, {platen} kentekenplaten ingeleverd";
        }
    }

    public static string Export(Voertuig v, string exporteur, int? stand, string eenheid)
    {
        lock (Sync)
        {
            if (v.Status != "Actief") throw new RdwFout(25, $"Voertuig heeft status {v.Status}");
            if (stand.HasValue) Registreer(v, stand.Value, eenheid, "EXP");
            v.Status = "Export"; v.Voorraad = null; v.VoorraadTransactie = NieuweTransactie().ToString();
            v.ExportVervaldatum = DateTime.Today.AddDays(14);
            v.Exportkenteken = "X" + v.Kenteken[..2] + v.VoorraadTransactie[^3..];
            v.Vrijwaringsbewijs = Pdf($"Exportkentekenbewijs {v.Exportkenteken}", new[] { $"Kenteken {v.Kenteken}", $"Exporteur {exporteur}", $"Geldig tot {v.ExportVervaldatum:dd-MM-yyyy}" });
            return "Export geregistreerd";
        }
    }

    public static string Verkoop(Voertuig v, int verkoper, int koper, int? stand, string eenheid)
    {
        lock (Sync)
        {
            if (v.Voorraad != verkoper) throw new RdwFout(26, "Voertuig staat niet in de bedrijfsvoorraad van de verkoper");
            if (v.Koper.HasValue) throw new RdwFout(27, "Er staat al een verkoop open voor dit voertuig");
            if (stand.HasValue) Registreer(v, stand.Value, eenheid, "ORV");
            v.Koper = koper; v.Verkoper = verkoper; v.VoorraadTransactie = NieuweTransactie().ToString();
            return $"Verkoop aan bedrijf {koper} vastgelegd";
        }
    }

    public static string IntrekkenVerkoop(Voertuig v, int verkoper)
    {
        lock (Sync)
        {
            if (v.Verkoper != verkoper || !v.Koper.HasValue) throw new RdwFout(28, "Geen openstaande verkoop van deze verkoper");
            var koper = v.Koper; v.Koper = v.Verkoper = null;
            return $"Verkoop aan bedrijf {koper} ingetrokken";
        }
    }

    public static byte[] Voorraadbewijs(Voertuig v, int? bedrijf)
    {
        if (v.Voorraad == null || bedrijf.HasValue && bedrijf != v.Voorraad) throw new RdwFout(29, "Voertuig staat niet in de bedrijfsvoorraad");
        return Pdf($"Bedrijfsvoorraadbewijs {v.Kenteken}", new[] { $"Bedrijf {v.Voorraad}", $"Sinds {v.VoorraadDatum:dd-MM-yyyy HH:mm}", $"Transactie {v.VoorraadTransactie}" });
    }

    public static byte[] Vrijwaring(Voertuig v) => v.Vrijwaringsbewijs ?? throw new RdwFout(30, "Geen vrijwaringsbewijs voor dit voertuig");

    public static Voertuig PerTransactie(string transactie) =>
        Voertuigen.FirstOrDefault(v => v.VoorraadTransactie == transactie) ?? throw new RdwFout(10, "Transactie onbekend");

    // ---- text ----
    public static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
    public static string DatumTijd(DateTime d) => d.ToString("yyyy-MM-ddTHH:mm:ss");
    public static string Ymd(DateTime? d) => d?.ToString("yyyyMMdd");
    public static string Hm(DateTime d) => d.ToString("HH:mm");
    public static string B64(byte[] b) => b == null ? null : Convert.ToBase64String(b);

    /// <summary>A one-page PDF with a title and lines of text (Helvetica).</summary>
    public static byte[] Pdf(string titel, IEnumerable<string> regels)
    {
        static string Esc(string s) => s.Replace("\\", "\\\\").Replace("(", "\\(").Replace(")", "\\)");
        // Every document the stub hands out (APK report, indemnity proof, stock proof, export
        // certificate) is this bare one-page Helvetica text PDF, not the formatted form the RDW
        // issues.
        var tekst = new StringBuilder($"BT /F1 16 Tf 50 790 Td ({Esc(titel)}) Tj /F1 11 Tf 0 -28 Td");
        foreach (var r in regels.Where(r => !string.IsNullOrEmpty(r))) tekst.Append($" ({Esc(r)}) Tj 0 -16 Td");
        tekst.Append(" ET");
        string[] obj = { "<< /Type /Catalog /Pages 2 0 R >>", "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
            "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 5 0 R >> >> /Contents 4 0 R >>",
            $"<< /Length {tekst.Length} >>\nstream\n{tekst}\nendstream", "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>" };
        var pdf = new StringBuilder("%PDF-1.4\n");
        var offsets = new List<int>();
        for (int i = 0; i < obj.Length; i++) { offsets.Add(pdf.Length); pdf.Append($"{i + 1} 0 obj\n{obj[i]}\nendobj\n"); }
        int xref = pdf.Length;
        pdf.Append($"xref\n0 {obj.Length + 1}\n0000000000 65535 f \n");
        foreach (var o in offsets) pdf.Append($"{o:D10} 00000 n \n");
        pdf.Append($"trailer\n<< /Size {obj.Length + 1} /Root 1 0 R >>\nstartxref\n{xref}\n%%EOF\n");
        return Encoding.Latin1.GetBytes(pdf.ToString());
    }
}

/// <summary>A value that builds its own element (e.g. a SOAP-encoded array).</summary>
public interface IElement { XElement Maak(XName name); }

/// <summary>XML helpers for the RDW stand-ins: elements from anonymous objects, request values by local name.</summary>
public static class X
{
    /// <summary>An element from an object: properties become child elements in ns (arrays repeat, an XElement is taken over under the property's name), "_name" an attribute, "__" the text; nulls are left out.</summary>
    public static XElement Obj(XName name, object o, XNamespace ns = null)
    {
        ns ??= name.Namespace;
        var e = new XElement(name);
        if (o == null) return e;
        if (o is XElement x) return new XElement(name, x.Attributes().Where(a => !a.IsNamespaceDeclaration), x.Nodes());
        if (Leaf(o)) { e.Value = Text(o); return e; }
        foreach (var p in o.GetType().GetProperties())
        {
            var v = p.GetValue(o);
            if (v == null) continue;
            if (p.Name == "__") e.Add(Text(v));
            else if (p.Name.StartsWith('_')) e.SetAttributeValue(p.Name[1..], Text(v));
            else if (v is IElement m) e.Add(m.Maak(ns + p.Name));
            else if (v is System.Collections.IEnumerable list && v is not string && v is not byte[])
                foreach (var item in list) e.Add(Obj(ns + p.Name, item, ns));
            else e.Add(Obj(ns + p.Name, v, ns));
        }
        return e;
    }

    static bool Leaf(object o) => o is string || o is XElement || o is byte[] || o.GetType().IsPrimitive || o is decimal || o is DateTime || o is DateOnly || o is TimeOnly || o is XText;

    public static string Text(object o) => o switch
    {
        bool b => b ? "true" : "false",
        DateTime d => Rdw.DatumTijd(d),
        DateOnly d => d.ToString("yyyy-MM-dd"),
        TimeOnly t => t.ToString("HH:mm:ss"),
        byte[] b => Convert.ToBase64String(b),
        IFormattable f => f.ToString(null, CultureInfo.InvariantCulture),
        _ => o.ToString(),
    };

    /// <summary>The request element with its children as they came, renamed, and the given values added or replaced.</summary>
    public static XElement Echo(XElement req, XName name, object extra)
    {
        var e = new XElement(name, req.Attributes().Where(a => !a.IsNamespaceDeclaration), req.Elements());
        var nieuw = Obj(name, extra).Elements().ToList();
        e.Elements().Where(c => nieuw.Any(n => n.Name == c.Name)).Remove();
        e.Add(nieuw);
        return e;
    }

    /// <summary>The element at a path of local names (following SOAP-encoding href references), or null.</summary>
    public static XElement El(XElement e, params string[] path)
    {
        foreach (var n in path)
        {
            e = Deref(e)?.Elements().FirstOrDefault(c => c.Name.LocalName == n);
            if (e == null) return null;
        }
        return Deref(e);
    }

    public static string V(XElement e, params string[] path)
    {
        var x = El(e, path);
        return x == null || x.Attributes().Any(a => a.Name.LocalName == "nil" && a.Value == "true") ? null : x.Value;
    }

    public static int? I(XElement e, params string[] path) => int.TryParse(V(e, path), NumberStyles.Integer, CultureInfo.InvariantCulture, out var i) ? i : null;

    public static DateTime? D(XElement e, params string[] path) =>
        DateTime.TryParse(V(e, path), CultureInfo.InvariantCulture, DateTimeStyles.None, out var d) ? d
        : DateTime.TryParseExact(V(e, path), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, out d) ? d : null;

    static XElement Deref(XElement e)
    {
        var href = e?.Attribute("href")?.Value;
        if (href == null || !href.StartsWith('#')) return e;
        return e.Document.Descendants().FirstOrDefault(x => (string)x.Attribute("id") == href[1..]);
    }

    /// <summary>All elements with this local name below e (following href references).</summary>
    public static IEnumerable<XElement> All(XElement e, string name) =>
        (Deref(e)?.Elements() ?? Enumerable.Empty<XElement>()).SelectMany(c => c.Name.LocalName == name ? new[] { Deref(c) } : All(c, name));
}
