// Stand-in for the A2SP (cartalk) RDW services, SOAP RPC/encoded: APK, Tellerstand, RV, ORAD, OREH, Ed, ORV, Overdracht and RijbewijsValidatie, answered from the RDW register.
using System.Xml.Linq;
using static X;

public class RdwA2sp : IService
{
    static readonly XNamespace Xsi = "http://www.w3.org/2001/XMLSchema-instance", SoapEnc = "http://schemas.xmlsoap.org/soap/encoding/";
    /// <summary>The namespaces the client's proxy gives some of its encoded types.</summary>
    const string ApkTypen = "https://rdwapi.example/Apk", RvTypen = "https://vehicleapi.example/Rv";

    /// <summary>Lists the client walks through without looking at the melding first: sent empty with a refusal.</summary>
    static readonly Dictionary<string, (string, Lijst)> LegeLijst = new()
    {
        ["opvragenKeurmeesterGegevens"] = ("bevoegdheid", new("Cls_Backend_DataTypes_Rdw_Apk_Bevoegdheid", Array.Empty<object>(), ApkTypen)),
        ["opvragenKeuringsinstantieGegevens"] = ("erkenningGegevens", new("Cls_Backend_DataTypes_Rdw_Apk_Erkenning", Array.Empty<object>(), ApkTypen)),
    };

    /// <summary>A SOAP-encoded array of items of one type.</summary>
    record Lijst(string Type, IEnumerable<object> Items, string Ns = null) : IElement
    {
        public XElement Maak(XName name)
        {
            var items = Items.ToList();
            return new XElement(name, Ns == null ? null : new XAttribute(XNamespace.Xmlns + "t", Ns), new XAttribute(Xsi + "type", "soapenc:Array"),
                                new XAttribute(SoapEnc + "arrayType", $"{(Ns == null ? "tns" : "t")}:{Type}[{items.Count}]"), items.Select(i => Obj("Item", i, XNamespace.None)));
        }
    }

    public void Map(WebApplication app)
    {
        A2sp(app, "Apk", new()
        {
            ["opvoerenGoedkeur"] = q => Melding(q, true),
            ["opvoerenAfkeur"] = q => Melding(q, false),
            ["bevestigSteekproef"] = q => new { apkId = I(q, "apkId"), bevestigd = Rdw.Bevestig(Rdw.Transactie(V(q, "apkId"))), keuringType = "APK" },
            ["opvragenGoedkeur"] = q => Apk(Rdw.Laatste(V(q, "kenteken"), true, V(q, "gebruiker"))),
            ["opvragenAfkeur"] = q => Apk(Rdw.Laatste(V(q, "kenteken"), false, V(q, "gebruiker"))),
            ["aanvraagRapport"] = q =>
            {
                var a = Rdw.Meldingen.FirstOrDefault(m => m.Id.ToString() == V(q, "referentie")) ?? Rdw.Meldingen.LastOrDefault(m => m.Kenteken == V(q, "kenteken")) ?? throw new RdwFout(9, "Geen APK-melding gevonden");
                var pdf = Rdw.Rapport(a);
                return new { kenteken = a.Kenteken, erkenning = a.Erkenning, datumMelding = Rdw.Ymd(a.Tijd), tijdMelding = Rdw.Hm(a.Tijd), rapport = Rdw.B64(pdf), checksum = pdf.Length.ToString() };
            },
            ["opvragenKeurmeesterGegevens"] = q =>
            {
                var k = Rdw.Km(V(q, "keurmeesterPasnummer"), V(q, "keurmeesterPincode"));
                // The pass end date and the start, end and reorientation dates of each
                // authorisation are fixed strings, the same for every inspector in this stub,
                // whereas the RDW register holds such dates per inspector.
                return new
                {
                    naam = k.VolledigeNaam, adresregel1 = $"{k.Straat} {k.Huisnummer}", adresregel2 = $"{k.Postcode} {k.Woonplaats}", adresregel3 = k.Locatie, keurmeesterPasnummer = int.Parse(k.Pas),
                    keurmeesterEinddatum = "20301231", mobiel = k.Mobiel, email = k.Email,
                    bevoegdheid = new Lijst("Cls_Backend_DataTypes_Rdw_Apk_Bevoegdheid", k.Bevoegdheden.Select(b => (object)new { soortBevoegdheid = b, begindatumBevoegdheid = "20150101",
                        einddatumBevoegdheid = "20301231", herorientatieDatumSoortErkenning = "20280101", cusumStand = k.Cusum }), ApkTypen),
                };
            },
            ["opvragenKeuringsinstantieGegevens"] = q =>
            {
                var ki = Rdw.Instantie(V(q, "keuringsinstantieNummer"));
                return new
                {
                    keuringsinstantieNummer = ki.Nummer, naam = ki.Naam, soort = 1, straat = ki.Straat, huisnummer = int.Parse(ki.Huisnummer), postcodeCijfers = int.Parse(ki.Postcode[..4]),
                    postcodeLetters = ki.Postcode[4..], woonplaats = ki.Woonplaats, telefoonnummer = ki.Telefoon,
                    erkenningGegevens = new Lijst("Cls_Backend_DataTypes_Rdw_Apk_Erkenning", ki.Erkenningen.Select(e => (object)new { soortErkenning = e.Soort, statusErkenning = e.Status, cusumStand = e.Cusum, inGevarenzone = e.Cusum > 25 }), ApkTypen),
                };
            },
            ["wijzigenKeurmeesterGegevens"] = q =>
            {
                var k = Rdw.Km(V(q, "keurmeesterPasnummer"), V(q, "keurmeesterPincode"));
                string mobiel = V(q, "mobiel"), email = V(q, "email");
                if (!string.IsNullOrEmpty(mobiel)) k.Mobiel = mobiel;
                if (!string.IsNullOrEmpty(email)) k.Email = email;
                bool leeg = string.IsNullOrEmpty(mobiel) && string.IsNullOrEmpty(email);
                return new { keurmeesterPasnummer = k.Pas, mobiel = k.Mobiel, meldingSoort = leeg ? "W" : "I", meldingNummer = leeg ? 41 : 0, melding = leeg ? "Geen mobiel nummer of e-mailadres opgegeven; niets gewijzigd" : "Keurmeestergegevens gewijzigd" };
            },
            ["wijzigenKeurmeesterPincode"] = q =>
            {
                var k = Rdw.Km(V(q, "keurmeesterPasnummer"), V(q, "keurmeesterPincode"));
                var nieuw = V(q, "keurmeesterPincodeNieuw") ?? "";
                if (nieuw.Length < 4 || nieuw == k.Pin) throw new RdwFout(13, "Nieuwe pincode ongeldig");
                k.Pin = nieuw;
                return new { keurmeesterPasnummer = k.Pas, meldingSoort = "I", meldingNummer = 0, melding = "Pincode gewijzigd" };
            },
            ["opvragenGebrekenlijst"] = q =>
            {
                DateTime? sinds = DateTime.TryParseExact(V(q, "wijzigingsDatumTijd"), "yyyyMMdd HH.mm.ss", Rdw.Inv, default, out var d) ? d : null;
                return new
                {
                    wijzigingsDatumTijd = DateTime.Now.ToString("yyyyMMdd HH.mm.ss"),
                    gebrekenlijst = new Lijst("Cls_Backend_DataTypes_Rdw_Gebrekenlijst_Gebrek", Rdw.Punten(sinds).Select(c => (object)new
                    {
                        code = c.Code, omschrijving = c.Omschrijving, artikelnummer = c.Artikel,
                        voertuigsoorten = new Lijst("Cls_Backend_DataTypes_Rdw_Voertuigsoort", c.Soorten.Select(s => (object)new { aanduiding = s.ToString() })),
                        soortenacties = new Lijst("Cls_Backend_DataTypes_Rdw_Gebrek_SoortActie", c.Acties.Select(s => (object)new { soortActie = s })),
                        sorteersleutel = c.Niveau + "." + c.Code, sorteersleutelNiveau0 = c.Niveau[..2], omschrijvingNiveau0 = Rdw.Niveaus[c.Niveau[..2]],
                        sorteersleutelNiveau1 = c.Niveau, omschrijvingNiveau1 = Rdw.Niveaus[c.Niveau],
                    })),
                };
            },
        });

        A2sp(app, "Rv", new()
        {
            ["raadpleegVoertuig"] = q =>
            {
                var v = Rdw.Zoek(V(q, "kenteken"), V(q, "meldcode"));
                // Sound level, engine speed, the place of the identification number and the
                // coupling distance are fixed here for every vehicle, whereas the RDW register
                // records them per vehicle.
                return new
                {
                    kenteken = v.Kenteken, voertuigSoortAanduiding = v.Soort, merk = v.Merk, model = $"{v.Model} {v.Uitvoering}", voertuigIdentificatieNummer = v.Vin, plaatsVoertuigIdentificatieNummerVoluit = "Rechts in motorruimte",
                    brandstofTypen = new Lijst("Backend_Rv_Result_RaadpleegVoertuig_BrandstofType", new object[] { new { type = v.Brandstof, geluidsniveau = "70", toerental = "3000", opgegevenMaximumsnelheid = v.MaxSnelheid } }, RvTypen),
                    samengesteldeVoertuigCategorie = v.Categorie, eegVoertuigCategorieOmschrijving = v.Categorie, datumEersteToelating = Rdw.Ymd(v.Det), technischeMaximumMassa = v.MaxMassa,
                    massaBedrijfsklaar = v.MassaRijklaar, massaLedig = v.MassaLeeg, roetfilterVerplicht = v.Brandstof == "D" ? "J" : "N", inrichtingOmschrijving = v.Inrichting, aantalCilinders = v.Cilinders.ToString(),
                    wielBasis = v.Wielbasis.ToString(), maxMassa = v.MaxMassa.ToString(), afstandVoorzijdeVoertuigHartKoppeling = "0", keuringType = "APK", vervalDatumKeuring = Rdw.Ymd(v.ApkVervaldatum),
                    carrosserieTypen = new Lijst("Backend_Rv_Result_RaadpleegVoertuig_CarrosserieType", new object[] { new { volgnummer = 1, codering = v.Carrosserie } }, RvTypen),
                    assen = new Lijst("Backend_Rv_Result_RaadpleegVoertuig_As", v.Aslasten.Select((l, i) => (object)new { nummer = i + 1, maximumLast = l }), RvTypen),
                    meldingSoort = v.Wok ? "W" : null, meldingNummer = v.Wok ? 42 : (int?)null, melding = v.Wok ? "Voertuig wacht op keuren" : null,
                };
            },
        });

        A2sp(app, "Tellerstand", new()
        {
            ["registreren"] = q =>
            {
                var v = Rdw.Zoek(V(q, "kenteken"));
                var s = Rdw.Registreer(v, I(q, "teller", "stand") ?? throw new RdwFout(14, "Tellerstand ontbreekt"), V(q, "teller", "eenheid"), V(q, "codeBron"));
                return new
                {
                    tellerstandId = Rdw.NieuweTransactie(), bedrijfsnummer = Rdw.Bedrijf(V(q, "bedrijfsnummer")), kvkNummer = V(q, "kvkNummer"), registratieDatum = Rdw.Ymd(s.Datum), registratieTijd = Rdw.Hm(s.Datum),
                    codeBron = s.Bron, kenteken = v.Kenteken, teller = new { stand = s.Waarde, eenheid = s.Eenheid },
                    meldingSoort = s.Plausibel ? "I" : "W", meldingNummer = s.Plausibel ? 0 : 43, melding = s.Plausibel ? "Tellerstand geregistreerd" : Rdw.StandMelding(s),
                };
            },
        });

        A2sp(app, "Orad", new()
        {
            ["opvoeren"] = q =>
            {
                var v = Rdw.Zoek(V(q, "kenteken"), V(q, "meldcode"));
                int bedrijf = Rdw.Bedrijf(V(q, "bedrijfsnummer"));
                var melding = Rdw.Autodemontage(v, bedrijf, I(q, "teller", "stand"), V(q, "teller", "eenheid"), I(q, "aantalkentekenplateningeleverd") ?? 0);
                return new
                {
                    oradId = int.Parse(v.VoorraadTransactie), bedrijfsnummer = bedrijf.ToString(), kenteken = v.Kenteken, meldcode = v.Meldcode, duplicaatcode = V(q, "duplicaatcode"),
                    aantalkentekenplateningeleverd = V(q, "aantalkentekenplateningeleverd"), registratieDatumAansprakelijkheid = Rdw.Ymd(v.VoorraadDatum), registratieTijdAansprakelijkheid = Rdw.Hm(v.VoorraadDatum.Value),
                    toelichting_aanspr_vwb = melding, transactiecodeOrb = v.VoorraadTransactie, status = v.Status, vrijwaringsBewijs = Bewijs(v, bedrijf, v.Vrijwaringsbewijs),
                };
            },
        });

        A2sp(app, "Oreh", new()
        {
            ["opvoeren"] = q =>
            {
                var v = Rdw.Zoek(V(q, "kenteken"), V(q, "meldcode"));
                var melding = Rdw.Export(v, V(q, "naam"), I(q, "teller", "stand"), V(q, "teller", "eenheid"));
                return new
                {
                    orehId = int.Parse(v.VoorraadTransactie), bedrijfsnummer = Rdw.Bedrijf(V(q, "bedrijfsnummer")).ToString(), kenteken = v.Kenteken, lamineercode1 = V(q, "lamineercode1"), lamineercode2 = V(q, "lamineercode2"),
                    meldcode = v.Meldcode, exportDatum = Rdw.Ymd(DateTime.Today), exportTijd = Rdw.Hm(DateTime.Now), exportkenteken = v.Exportkenteken, teller = new { stand = v.Laatste?.Waarde, eenheid = v.Laatste?.Eenheid },
                    datumEersteToelating = Rdw.Ymd(v.Det), transactiecode = v.VoorraadTransactie, naam = V(q, "naam"), vervaldatumexportkenteken = Rdw.Ymd(v.ExportVervaldatum),
                    exportkentekenbewijsdeel2 = Rdw.B64(v.Vrijwaringsbewijs), meldingSoort = "I", meldingNummer = 0, melding = melding,
                };
            },
        });

        A2sp(app, "Ed", new()
        {
            ["opgaveKentekenUitvoerverklaring"] = q =>
            {
                var v = Rdw.Zoek(V(q, "kentekengegevens", "kenteken"), V(q, "kentekengegevens", "meldcode"));
                var melding = Rdw.Export(v, V(q, "statusVoertuigToegevoegdeGegevens", "naw", "naam"), I(q, "teller", "stand"), V(q, "teller", "eenheid"));
                return new
                {
                    historieId = int.Parse(v.VoorraadTransactie), type = "UITVOER", bedrijfsnummer = Rdw.Bedrijf(V(q, "bedrijfsnummer")).ToString(), vervaldatumexportkenteken = Rdw.Ymd(v.ExportVervaldatum),
                    kentekengegevens = new { kenteken = v.Kenteken, meldcode = v.Meldcode },
                    voertuiggegevens = new { identificatienummer = v.Vin, merkBeschrijving = v.Merk, typeBeschrijving = v.Model, datumEersteToelating = Rdw.Ymd(v.Det), maximaleMassa = v.MaxMassa },
                    statusVoertuiggegevens = new { voertuigStatus = 3, exportDatum = Rdw.Ymd(DateTime.Today), exportkenteken = v.Exportkenteken, transactiecode = v.VoorraadTransactie },
                    documenten = new { exportkentekenbewijsdeel2 = Rdw.B64(v.Vrijwaringsbewijs) },
                    meldingSoort = "I", meldingNummer = 0, melding = melding,
                };
            },
        });

        A2sp(app, "Orv", new()
        {
            ["opvoeren"] = q =>
            {
                var v = Rdw.Zoek(V(q, "kenteken"), V(q, "meldcode"));
                int bedrijf = Rdw.Bedrijf(V(q, "bedrijfsnummer"));
                var melding = Rdw.OpnemenInVoorraad(v, bedrijf, I(q, "teller", "stand"), V(q, "teller", "eenheid"), V(q, "wachtOpKeurenAccepteren") == "true");
                return new
                {
                    orvId = int.Parse(v.VoorraadTransactie), bedrijfsnummer = bedrijf, kenteken = v.Kenteken, voertuigMerk = v.Merk, voertuigType = v.Model, meldcode = v.Meldcode, duplicaatcode = V(q, "duplicaatcode"),
                    soort_voorraad = "BV", datum = Rdw.Ymd(v.VoorraadDatum), tijd = Rdw.Hm(v.VoorraadDatum.Value), transactie_code = v.VoorraadTransactie, statusvoertuigtekst = v.Wok ? "Wacht op keuren" : "Geen bijzonderheden",
                    teller = new { stand = v.Laatste?.Waarde, eenheid = v.Laatste?.Eenheid }, toelichting_aanspr_vwb = melding, toelichting_aanspr_bvb = "Bedrijfsvoorraadbewijs aangemaakt",
                    vrijwaringsBewijs = Bewijs(v, bedrijf, v.Vrijwaringsbewijs), bedrijfsvoorraadBewijs = Bewijs(v, bedrijf, Rdw.Voorraadbewijs(v, bedrijf)),
                    tellerrapport = V(q, "tellerrapportGewenst") == "true" ? Rdw.B64(Rdw.Pdf($"Tellerrapport {v.Kenteken}", v.Standen.Select(s => $"{s.Datum:dd-MM-yyyy} {s.Waarde}"))) : null,
                };
            },
        });

        A2sp(app, "Overdracht", new()
        {
            ["vastleggen"] = q =>
            {
                var i = El(q, "input");
                var v = Rdw.Zoek(V(i, "kenteken"), V(i, "meldcode"));
                var melding = Rdw.Verkoop(v, I(i, "bedrijfsnrVerkoper") ?? 0, I(i, "bedrijfsnrAankoper") ?? 0, I(i, "teller", "stand"), V(i, "teller", "eenheid"));
                return new
                {
                    overdrachtId = int.Parse(v.VoorraadTransactie), tellerrapport = Rdw.B64(Rdw.Pdf($"Tellerrapport {v.Kenteken}", v.Standen.Select(s => $"{s.Datum:dd-MM-yyyy} {s.Waarde}"))),
                    transactiedatum = Rdw.Ymd(DateTime.Today), meldingNummer = 0, meldingSoort = "I", melding = melding, kenteken = v.Kenteken, meldcode = v.Meldcode,
                    teller = new { stand = v.Laatste?.Waarde, eenheid = v.Laatste?.Eenheid }, bedrijfsnrVerkoper = v.Verkoper, bedrijfsnrAankoper = v.Koper, referentie = V(i, "referentie"),
                };
            },
            ["intrekken"] = q =>
            {
                var i = El(q, "input");
                var v = Rdw.Zoek(V(i, "kenteken"), V(i, "meldcode"));
                var melding = Rdw.IntrekkenVerkoop(v, I(i, "bedrijfsnummerVerkoper") ?? 0);
                return new { transactiedatum = Rdw.Ymd(DateTime.Today), meldingNummer = 0, meldingSoort = "I", melding = melding, kenteken = v.Kenteken, meldcode = v.Meldcode,
                             bedrijfsnummerVerkoper = I(i, "bedrijfsnummerVerkoper"), referentie = V(i, "referentie") };
            },
            ["raadplegen"] = q =>
            {
                var i = El(q, "input");
                var v = Rdw.Zoek(V(i, "kenteken"));
                int? verkoper = I(i, "bedrijfsnummerVerkoper");
                bool eigen = v.Voorraad.HasValue && v.Voorraad == verkoper;
                return new
                {
                    bedrijfsnummerAankoper = v.Koper, statusKoopintentie = v.Koper.HasValue ? "O" : eigen ? "N" : "J",
                    statusKoopintentieOmschrijving = v.Koper.HasValue ? $"Verkocht aan {v.Koper}, nog niet afgemeld" : eigen ? "Al in voorraad" : "Opnemen in voorraad mogelijk",
                    transactiecodeBedrijfsvoorraad = eigen ? v.VoorraadTransactie : null, kenteken = v.Kenteken, bedrijfsnummerVerkoper = verkoper, referentie = V(i, "referentie"),
                    meldingSoort = "I", meldingNummer = 0, melding = eigen ? "Voertuig staat in uw bedrijfsvoorraad" : v.Voorraad.HasValue ? "Voertuig staat in een andere bedrijfsvoorraad" : "Voertuig staat niet in een bedrijfsvoorraad",
                };
            },
            ["vrijwaringsbewijsOpvragen"] = q =>
            {
                var v = Rdw.PerTransactie(V(q, "input", "overdrachtId"));
                var b = Rdw.Bedrijven.First(x => x.Nummer == (v.Voorraad ?? v.Verkoper ?? Rdw.Bedrijven[0].Nummer));
                return new { statusKoopintentie = v.Koper.HasValue ? "O" : "N", kenteken = v.Kenteken, meldcode = v.Meldcode, transactiecode = v.VoorraadTransactie, datum = Rdw.Ymd(v.VoorraadDatum),
                             tijd = Rdw.Hm(v.VoorraadDatum ?? DateTime.Now), bedrijfsnaam = b.Naam, plaats = b.Plaats, bedrijfsnummer = b.Nummer, pdf = Rdw.B64(Rdw.Vrijwaring(v)) };
            },
        });

        A2sp(app, "RijbewijsValidatie", new()
        {
            ["controleren"] = q =>
            {
                var nummer = V(q, "rijbewijsnummer");
                var geboren = D(q, "geboortedatum") ?? DateTime.MinValue;
                var (geldig, melding) = Rdw.Rijbewijscheck(nummer, geboren);
                return new { zoekRijbewijsnummer = nummer, zoekGeboortedatum = V(q, "geboortedatum"), rijbewijsnummer = geldig ? nummer : null, rijbewijsGeldig = geldig ? "J" : "N",
                             meldingSoort = geldig ? "I" : "W", meldingNummer = geldig ? 0 : 44, melding };
            },
        });
    }

    /// <summary>Maps an A2SP service: the answer is the operation's "return" value, SOAP-encoded; a refusal comes back as meldingSoort F.</summary>
    static void A2sp(WebApplication app, string dienst, Dictionary<string, Func<XElement, object>> ops)
    {
        XNamespace ns = "https://rdwapi.cartalk.nl/" + dienst;
        Soap.Map(app, "/7.4/Soap/" + dienst, ns, ops.ToDictionary(o => o.Key, o => (Func<XElement, object>)(q =>
        {
            XElement terug;
            lock (Rdw.Sync)
                try { terug = Obj("return", o.Value(q), XNamespace.None); }
                catch (RdwFout f)
                {
                    terug = Obj("return", new
                    {
                        kenteken = V(q, "kenteken"), meldcode = V(q, "meldcode"), erkenning = Erkenning(V(q, "erkenning")), keurmeesterPasnummer = I(q, "keurmeesterPasnummer"),
                        teller = I(q, "teller", "stand") is int stand ? new { stand, eenheid = V(q, "teller", "eenheid") } : null, bedrijfsnummerVerkoper = I(q, "input", "bedrijfsnummerVerkoper"),
                        bedrijfsnummer = El(q, "bedrijfsnummer") == null ? (int?)null : Rdw.Bedrijf(V(q, "bedrijfsnummer")),
                        orvId = 0, meldingSoort = "F", meldingNummer = f.Nummer, melding = f.Message,
                    }, XNamespace.None);
                    if (LegeLijst.TryGetValue(o.Key, out var leeg)) terug.Add(leeg.Item2.Maak(leeg.Item1));
                }
            return new XElement(ns + (q.Name.LocalName + "Response"), new XAttribute(XNamespace.Xmlns + "tns", ns), new XAttribute(XNamespace.Xmlns + "xsi", Xsi),
                                new XAttribute(XNamespace.Xmlns + "soapenc", SoapEnc), terug);
        })));
    }

    static object Melding(XElement q, bool goed)
    {
        var gebreken = All(q, "Item").Where(g => V(g, "code") != null)
            .Select(g => new Rdw.Gebrek { Code = V(g, "code"), Actie = V(g, "soortActie")?.ToUpperInvariant(), Aantal = I(g, "aantal") ?? 1, Toelichting = V(g, "toelichting") }).ToList();
        var erkenning = Erkenning(V(q, "erkenning"));
        var a = Rdw.Meld(goed, V(q, "kenteken"), V(q, "meldcode"), V(q, "keuringsinstantieNummer"), V(q, "keurmeesterPasnummer"), V(q, "keurmeesterPincode"),
                         string.IsNullOrEmpty(V(q, "teller", "eenheid")) ? null : I(q, "teller", "stand"), V(q, "teller", "eenheid"), gebreken, erkenning, V(q, "gebruiker"));
        return Apk(a);
    }

    /// <summary>The kind of recognition: A2SP sends the vehicle class (l, z, t) where the answer names the recognition.</summary>
    static string Erkenning(string soort) => soort switch { "l" => "AL", "z" => "AZ", "t" => "AT", "" => null, var e => e };

    /// <summary>An APK report as A2SP gives it back on reporting and on query.</summary>
    static object Apk(Rdw.Apk a)
    {
        var v = Rdw.Zoek(a.Kenteken);
        var ki = Rdw.Instanties.FirstOrDefault(k => k.Nummer == a.Ki);
        return new
        {
            apkId = a.Id, kenteken = a.Kenteken, meldcode = a.Meldcode, erkenning = a.Erkenning, merk = v.Merk, type = v.Model,
            teller = a.Stand.HasValue ? new { stand = a.Stand, eenheid = a.Eenheid } : null, transactiecode = a.Id.ToString(), datumMelding = Rdw.Ymd(a.Tijd), tijdMelding = Rdw.Hm(a.Tijd),
            vervalDatumKeuring = Rdw.Ymd(a.Vervaldatum), geldigheidsduur = Rdw.Ymd(a.Vervaldatum), steekproef = a.Steekproef,
            steekproefGegevens = a.Steekproef ? new { straat = ki?.Straat, woonplaats = ki?.Woonplaats, eindeQuarantaineTijd = Rdw.Hm(Rdw.EindeQuarantaine(a)), aanmaakDatum = Rdw.Ymd(a.Tijd) } : null,
            naamKeuringsinstantie = ki?.Naam, keuringsinstantieNummer = a.Ki, pasnummerKeurmeester = a.Pas, keurmeesterNummer = a.Pas, cusumstandStatusKeurmeester = "V",
            gebreken = new Lijst("Cls_Backend_DataTypes_Rdw_Gebrek", a.Gebreken.Select(g => (object)new { code = g.Code, soortActie = g.Actie, aantal = g.Aantal,
                omschrijving = Rdw.Controlepunten.FirstOrDefault(c => c.Code == g.Code)?.Omschrijving, toelichting = g.Toelichting })),
            meldingSoort = a.Melding.Contains("niet logisch") ? "W" : "I", meldingNummer = 0, melding = a.Melding,
        };
    }

    static object Bewijs(Rdw.Voertuig v, int bedrijf, byte[] pdf)
    {
        var b = Rdw.Bedrijven.FirstOrDefault(x => x.Nummer == bedrijf, Rdw.Bedrijven[0]);
        return new { kenteken = v.Kenteken, meldcode = v.Meldcode, transactiecode = v.VoorraadTransactie, datum = Rdw.Ymd(v.VoorraadDatum), tijd = Rdw.Hm(v.VoorraadDatum ?? DateTime.Now),
                     bedrijfsnaam = b.Naam, plaats = b.Plaats, bedrijfsnummer = b.Nummer, pdf = Rdw.B64(pdf) };
    }
}
