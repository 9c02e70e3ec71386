// Stand-in for the RDC gateway to the RDW (WSE3 username token): EKI APK, NAP, NAP check, OKR, ORX, BPM and DVS, answered from the RDW register.
using System.Xml.Linq;
using static X;

public class RdwRdc : IService
{
    static readonly XNamespace R = "http://nsp.rdc.nl/RDC", Rw = "http://rdwservices.inmotiv.nl", Okr = "http://rdwservices.inmotiv.nl/okr",
        Vrd = "http://rdwservices.inmotiv.nl/orx/voorraad", Vrk = "http://rdwservices.inmotiv.nl/orx/verkoop", Exp = "http://rdwservices.inmotiv.nl/orx/export",
        Doc = "http://rdwservices.inmotiv.nl/orx/document", Vrw = "http://rdwservices.inmotiv.nl/orx/vrw", Dvs = "urn:dvsserver";

    public void Map(WebApplication app)
    {
        Rdc(app, "/eki/2.12/acc", new()
        {
            ["opvoerenMeldingGoedkeuringAPK"] = q => Melding(q, true),
            ["opvoerenMeldingAfkeuringAPK"] = q => Melding(q, false),
            ["bevestigenSteekproef"] = q =>
            {
                var a = Rdw.Transactie(V(q, "TransactiecodeErkenning"));
                return Echo(q, R + "bevestigenSteekproefAntw", new { SteekproefBevestigd = Rdw.Bevestig(a) });
            },
            ["opvragenMeldingGoedkeuring"] = q => Opvragen(q, true),
            ["opvragenMeldingAfkeuring"] = q => Opvragen(q, false),
            ["opvragenAPKrapport"] = q =>
            {
                var t = V(q, "TransactiecodeErkenning");
                var a = string.IsNullOrEmpty(t) ? Rdw.Meldingen.LastOrDefault(m => m.Kenteken == V(q, "Kenteken")) ?? Rdw.Transactie(t) : Rdw.Transactie(t);
                return Echo(q, R + "opvragenAPKrapportAntw", new { MeldingsdatumKeuringsinstantie = DateOnly.FromDateTime(a.Tijd), MeldingstijdKeuringsinstantie = TimeOnly.FromDateTime(a.Tijd),
                    APKrapport = Rdw.B64(Rdw.Rapport(a)), RDWMelding = "APK-rapport " + a.Id });
            },
            ["opvragenTechnischeGegevensTbvKeuringsinstantie"] = Techniek,
            ["opvragenTechnischeControlepunten"] = q => Echo(q, R + "opvragenTechnischeControlepuntenAntw", new
            {
                TechnischeControlepunten = Rdw.Punten(D(q, "LaatsteWijzigingTechnischeControlepunten")).GroupBy(c => c.Niveau).Select(g => new
                {
                    SorteersleutelInfo0 = new { SorteerSleutelNiveau = g.Key[..2], SorteersleutelOmschrijving = Rdw.Niveaus[g.Key[..2]] },
                    SorteersleutelInfo1 = new { SorteerSleutelNiveau = g.Key, SorteersleutelOmschrijving = Rdw.Niveaus[g.Key] },
                    Controlepunt = g.Select(c => new { VoertuigSoorten = new { VoertuigsoortRDW = c.Soorten.Select(s => s.ToString()) }, Artikelnummer = c.Artikel,
                        GebrekOmschrijving = c.Omschrijving, GebrekIdentificatie = c.Code, GebrekActies = new { GebrekActie = c.Acties }, SorteersleutelGebrek = g.Key + "." + c.Code }),
                }).ToList(),
                RDWMelding = "",
            }),
            ["opvragenKeurmeester"] = q => Keurmeester(q, Rdw.Km(V(q, "PasnummerKeurmeester"), V(q, "PincodeKeurmeester")), "opvragenKeurmeesterAntw", ""),
            ["wijzigenAdresKeurmeester"] = q =>
            {
                var k = Rdw.Km(V(q, "PasnummerKeurmeester"), V(q, "PincodeKeurmeester"));
                k.Straat = V(q, "AdresKeurmeester", "Straat"); k.Huisnummer = V(q, "AdresKeurmeester", "Huisnummer"); k.Postcode = V(q, "AdresKeurmeester", "Postcode");
                k.Woonplaats = V(q, "AdresKeurmeester", "Woonplaats"); k.Locatie = V(q, "AdresKeurmeester", "LocatieAdresKeurmeester") ?? "";
                k.Email = V(q, "EmailAdres") ?? k.Email; k.Mobiel = V(q, "MobieleTelefoonnummer") ?? k.Mobiel;
                return Echo(q, R + "wijzigenAdresKeurmeesterAntw", new { RDWMelding = "Adres keurmeester gewijzigd" });
            },
            ["wijzigenPincode"] = q =>
            {
                var k = Rdw.Km(V(q, "KlantnummerRDW"), V(q, "WachtwoordActueel"));
                var nieuw = V(q, "WachtwoordNieuw") ?? "";
                if (nieuw.Length < 4 || nieuw == k.Pin) throw new RdwFout(13, "Nieuwe pincode ongeldig");
                k.Pin = nieuw;
                var e = Echo(q, R + "wijzigenPincodeAntw", new { RDWMelding = "Pincode gewijzigd" });
                e.Elements(R + "WachtwoordActueel").Remove();
                return e;
            },
            ["opvragenKeuringsinstantie"] = q =>
            {
                var ki = Rdw.Instantie(V(q, "KINummer"));
                return Echo(q, R + "opvragenKeuringsinstantieAntw", new
                {
                    NaamKeuringsinstantie = ki.Naam, SoortKeuringsinstantie = 1,
                    AdresKeuringsinstantie = new { Straat = ki.Straat, Huisnummer = ki.Huisnummer, Postcode = ki.Postcode, Woonplaats = ki.Woonplaats, Landcode = "NL" },
                    TelefoonnummerKeuringsinstantie = ki.Telefoon,
                    Erkenningen = new { Erkenning = ki.Erkenningen.Select(e => new { SoortErkenningKeuringsinstantie = e.Soort, StatusErkenningKeuringsinstantie = e.Status,
                        CusumstandKeuringsinstantie = e.Cusum, StatusCusumstand = e.Cusum > 25 ? "G" : "V" }) },
                    RDWMelding = "",
                });
            },
        });

        Rdc(app, "/nap/2.1/acc", new()
        {
            ["opvoerenKilometerstand"] = q =>
            {
                var (code, stand) = Rdw.NapOpvoeren(V(q, "Kenteken"), I(q, "Kilometerstand") ?? 0);
                var v = Rdw.Voertuigen.FirstOrDefault(x => x.Kenteken == V(q, "Kenteken"));
                return Echo(q, R + "opvoerenKilometerstandAntw", new
                {
                    InvoerKilometerRegistratie = stand == null ? null : Km(stand),
                    Voertuig = v == null ? null : new { v.Merk, v.Model, v.Uitvoering, DatumEersteInschrijving = DateOnly.FromDateTime(v.Det), Bouwjaar = v.Det.Year,
                        Brandstofcode = v.Brandstof, DatumVervalAPK = DateOnly.FromDateTime(v.ApkVervaldatum), WijzeInvoer = "W" },
                    ReturnCode = code, Trendbreuk = code == "I02", EPasNummer = "", EPasEmailAdres = V(q, "EPasEmailAdres") ?? "",
                    KilometerRegistraties = v == null ? null : new { KilometerRegistratie = v.Standen.OrderBy(s => s.Datum).Select(Km).ToList() },
                });
            },
        });

        Rdc(app, "/napcon/2.0/acc", new()
        {
            ["opvragenNAPBepaling"] = q =>
            {
                var v = Rdw.Zoek(V(q, "Kenteken"));
                return Echo(q, R + "opvragenNAPBepalingAntw", new { v.Merk, v.Model, v.Uitvoering, Bouwjaar = v.Det.Year, NAPStatus = Rdw.NapOordeel(v, I(q, "Kilometerstand")) });
            },
        });

        Rdc(app, "/bpm/2.0/acc", new()
        {
            ["opvragenBpmGegevens"] = q =>
            {
                var v = Rdw.Zoek(V(q, "Kenteken"), V(q, "Meldcode"));
                var (rest, _, _) = Rdw.RestBpm(v, D(q, "Inruildatum") ?? DateTime.Today);
                return Echo(q, R + "opvragenBpmGegevensAntw", new
                {
                    OpenstaandBPMBedrag = rest,
                    VoertuigGegevens = new { v.Merk, v.Model, v.Uitvoering, DatumEersteInschrijving = DateOnly.FromDateTime(v.Det), Bouwjaar = v.Det.Year, Brandstofcode = v.Brandstof,
                        BPMBedrag = v.Bpm, VoertuigStatus = new { StatusBedrijfsvoorraad = v.Voorraad.HasValue ? "J" : "N", StatusExport = v.Status == "Export" ? "J" : "N",
                            StatusKeuring = v.Wok ? "J" : "N", StatusSloop = v.Status == "Gesloopt" ? "J" : "N", StatusVerkoop = v.Koper.HasValue ? "J" : "N" } },
                });
            },
        });

        Rdc(app, "/okr/3.1/acc", new()
        {
            ["registrerenTellerstandVraag"] = q =>
            {
                var v = Rdw.Zoek(V(q, "kenteken"));
                var s = Rdw.Registreer(v, I(q, "tellerstand") ?? throw new RdwFout(14, "Tellerstand ontbreekt"), El(q, "tellerstand")?.Attribute("eenheid")?.Value, V(q, "bron"));
                return Obj(Okr + "registrerenTellerstandAntwoord", new { rdwMelding = s.Plausibel ? "Tellerstand geregistreerd" : Rdw.StandMelding(s), registratiedatumtijd = s.Datum });
            },
        });

        Rdc(app, "/orx/3.6/acc", new()
        {
            ["opnemenInVoorraadVraag"] = q =>
            {
                var v = Rdw.Zoek(V(q, "kentekenbewijs", "kenteken") ?? V(q, "inVoorraadIdentificatie", "kenteken") ?? V(q, "kenteken"), V(q, "kentekenbewijs", "meldcode"));
                var melding = Rdw.OpnemenInVoorraad(v, I(q, "rdwBedrijfsnummer") ?? 0, I(q, "tellerstand"), El(q, "tellerstand")?.Attribute("eenheid")?.Value, V(q, "negeerVrwEnOkrStatus") == "true");
                return Antwoord(Vrd + "opnemenInVoorraadAntwoord", melding, new
                {
                    kenteken = v.Kenteken, meldcode = v.Meldcode, aansprakelijkheid = Aansprakelijk(v), voertuigstatusTekst = v.Wok ? "Wacht op keuren" : "Geen bijzonderheden",
                    toelichtingVrijwaringsbewijs = "Vrijwaringsbewijs aangemaakt",
                    voertuigrapport = V(q, "voertuigrapportAanvragen") == "true" ? Rdw.Pdf($"Voertuigrapport {v.Kenteken}", v.Standen.Select(s => $"{s.Datum:dd-MM-yyyy} {s.Waarde} {s.Eenheid} {s.Bron}")) : null,
                });
            },
            ["aanvragenAutodemontageVraag"] = q =>
            {
                var v = Rdw.Zoek(V(q, "kentekenbewijs", "kenteken"), V(q, "kentekenbewijs", "meldcode"));
                var melding = Rdw.Autodemontage(v, I(q, "rdwBedrijfsnummer") ?? 0, I(q, "tellerstand"), El(q, "tellerstand")?.Attribute("eenheid")?.Value, I(q, "aantalIngeleverdeKentekenplaten") ?? 0);
                return Antwoord(Vrd + "aanvragenAutodemontageAntwoord", melding, new { kenteken = v.Kenteken, aansprakelijkheid = Aansprakelijk(v), toelichtingVrijwaringsbewijs = "Vrijwaringsbewijs demontage aangemaakt", opgenomenInVoorraad = false });
            },
            ["aanvragenExportKentekenbewijsHandelaarVraag"] = q => Export(q, "aanvragenExportKentekenbewijsHandelaarAntwoord"),
            ["aanvragenExportKentekenbewijsDienstverleningVraag"] = q => Export(q, "aanvragenExportKentekenbewijsDienstverleningAntwoord"),
            ["invoerenVerkoopVraag"] = q =>
            {
                var v = Rdw.Zoek(V(q, "inVoorraadIdentificatie", "kenteken"), V(q, "inVoorraadIdentificatie", "meldcode"));
                var melding = Rdw.Verkoop(v, I(q, "rdwBedrijfsnummer") ?? 0, I(q, "koper", "rdwBedrijfsnummer") ?? 0, I(q, "tellerstand"), El(q, "tellerstand")?.Attribute("eenheid")?.Value);
                return Antwoord(Vrk + "invoerenVerkoopAntwoord", melding, new { tellerrapport = Rdw.Pdf($"Tellerrapport {v.Kenteken}", v.Standen.Select(s => $"{s.Datum:dd-MM-yyyy} {s.Waarde} {s.Eenheid}")) });
            },
            ["intrekkenOpenstaandeVerkoopVraag"] = q =>
            {
                var v = Rdw.Zoek(V(q, "inVoorraadIdentificatie", "kenteken"), V(q, "inVoorraadIdentificatie", "meldcode"));
                return Antwoord(Vrk + "intrekkenOpenstaandeVerkoopAntwoord", Rdw.IntrekkenVerkoop(v, I(q, "rdwBedrijfsnummer") ?? 0), new { });
            },
            ["opvragenVrijwaringsbewijs"] = q => Antwoord(Doc + "opvragenVrijwaringsbewijsAntwoord", "Vrijwaringsbewijs", new { document = Rdw.Vrijwaring(Rdw.Zoek(V(q, "kenteken"))) }),
            ["opvragenVoorraadbewijs"] = q => Antwoord(Doc + "opvragenVoorraadbewijsAntwoord", "Bedrijfsvoorraadbewijs", new { document = Rdw.Voorraadbewijs(Rdw.Zoek(V(q, "kenteken")), I(q, "rdwBedrijfsnummer")) }),
            ["opvragenStatusVrw"] = q => Obj(Vrw + "opvragenStatusVrwAntwoord", new { statusVrw = Rdw.Zoek(V(q, "kenteken")).Wok }),
            ["raadplegenVoorraadStatusVraag"] = q =>
            {
                var v = Rdw.Zoek(V(q, "kenteken"));
                var bedrijf = I(q, "rdwBedrijfsnummer");
                bool eigen = v.Voorraad.HasValue && v.Voorraad == bedrijf;
                return Antwoord(Vrd + "raadplegenVoorraadStatusAntwoord", eigen ? "Voertuig staat in uw bedrijfsvoorraad" : v.Voorraad.HasValue ? "Voertuig staat in een andere bedrijfsvoorraad" : "Voertuig staat niet in een bedrijfsvoorraad",
                    new { rdwBedrijfsnummer = bedrijf, kenteken = v.Kenteken, doelSoortVoorraad = "BV", voorraadOptie = new { _Code = eigen ? "N" : "J", __ = eigen ? "Al in voorraad" : "Opnemen in voorraad mogelijk" } });
            },
        });

        Rdc(app, "/dvs/1.0/acc", new()
        {
            ["documentVerificatieSysteem"] = q =>
            {
                var nummer = V(q, "Vraag", "DOCUMENTVERIFICATIESYSTEEM", "RIJBEWIJSNUMMER");
                var geboren = D(q, "Vraag", "DOCUMENTVERIFICATIESYSTEEM", "GEBOORTEDATUM") ?? DateTime.MinValue;
                var (geldig, melding) = Rdw.Rijbewijscheck(nummer, geboren);
                return new XElement(Dvs + "documentVerificatieSysteemResponse", Obj(Dvs + "DOCUMENTVERIFICATIESYSTEEMANTWOORD", new
                {
                    ALGEMENEGEGEVENS = new { RDCNUMMER = V(q, "Vraag", "DOCUMENTVERIFICATIESYSTEEM", "ALGEMENEGEGEVENS", "RDCNUMMER"), REFERENTIE = V(q, "Vraag", "DOCUMENTVERIFICATIESYSTEEM", "ALGEMENEGEGEVENS", "REFERENTIE") },
                    MELDING = new { MELDINGTEXT = melding }, RIJBEWIJSNUMMER = nummer, GEBOORTEDATUM = Rdw.Ymd(geboren), RIJBEWIJSGELDIG = geldig ? "J" : "N", KORTEMELDINGRDW = melding,
                }));
            },
        });
    }

    /// <summary>Maps an RDC service on its acceptance path and its production path (without "/acc"); each call needs the WS-Security username token.</summary>
    static void Rdc(WebApplication app, string path, Dictionary<string, Func<XElement, object>> ops)
    {
        var guarded = ops.ToDictionary(o => o.Key, o => (Func<XElement, object>)(q =>
        {
            // Only a non-empty Username element somewhere in the message is required here. Its
            // value and any password are ignored, so every username passes, whereas a service
            // enforcing a WS-Security UsernameToken rejects wrong credentials.
            if (string.IsNullOrEmpty(q.Document.Descendants().FirstOrDefault(e => e.Name.LocalName == "Username")?.Value))
                throw new RdwFout(1, "Authenticatie mislukt: WS-Security UsernameToken ontbreekt");
            lock (Rdw.Sync) return o.Value(q);
        }));
        Soap.Map(app, path, R, guarded);
        Soap.Map(app, path[..^4], R, guarded);
    }

    static XElement Melding(XElement q, bool goed)
    {
        var gebreken = All(q, "VoertuigGebrek").Select(g => new Rdw.Gebrek { Code = V(g, "GebrekIdentificatie"), Actie = V(g, "GebrekActie"), Aantal = I(g, "GebrekAantal") ?? 1, Toelichting = V(g, "GebrekToelichting") });
        var a = Rdw.Meld(goed, V(q, "Kenteken"), V(q, "Meldcode"), V(q, "KINummerMelding"), V(q, "PasnummerKeurmeester"), V(q, "PincodeKeurmeester"), I(q, "Tellerstand"),
                         El(q, "Tellerstand")?.Attribute("Eenheid")?.Value, gebreken, V(q, "SoortErkenningKeuringsinstantie"));
        return Echo(q, R + (goed ? "opvoerenMeldingGoedkeuringAPKAntw" : "opvoerenMeldingAfkeuringAPKAntw"), new
        {
            MeldingsdatumKeuringsinstantie = DateOnly.FromDateTime(a.Tijd), MeldingstijdKeuringsinstantie = TimeOnly.FromDateTime(a.Tijd),
            VervaldatumKeuring = a.Vervaldatum.HasValue ? DateOnly.FromDateTime(a.Vervaldatum.Value) : (DateOnly?)null,
            TransactiecodeErkenning = a.Id, KINummerInrichting = a.Ki, SteekproefKIIndicator = goed ? (a.Steekproef ? "J" : "N") : null,
            EindeQuarantaineTijd = a.Steekproef ? TimeOnly.FromDateTime(Rdw.EindeQuarantaine(a)) : (TimeOnly?)null, RDWMelding = a.Melding,
        });
    }

    static XElement Opvragen(XElement q, bool goed)
    {
        var a = Rdw.Laatste(V(q, "Kenteken"), goed);
        var v = Rdw.Zoek(a.Kenteken);
        return Obj(R + (goed ? "opvragenMeldingGoedkeuringAntw" : "opvragenMeldingAfkeuringAntw"), new
        {
            a.Kenteken, a.Meldcode, Chassisnummer = v.Vin, SoortErkenningKeuringsinstantie = a.Erkenning, MeldingsdatumKeuringsinstantie = DateOnly.FromDateTime(a.Tijd),
            MeldingstijdKeuringsinstantie = TimeOnly.FromDateTime(a.Tijd), KINummerMelding = a.Ki, RDCNummer = V(q, "RDCNummer"),
            VervaldatumKeuring = a.Vervaldatum.HasValue ? DateOnly.FromDateTime(a.Vervaldatum.Value) : (DateOnly?)null, TransactiecodeErkenning = a.Id,
            Tellerstand = a.Stand.HasValue ? new { _Eenheid = a.Eenheid, __ = a.Stand } : null,
            VoertuigGebreken = new { VoertuigGebrek = a.Gebreken.Select(g => new { GebrekIdentificatie = g.Code, GebrekActie = g.Actie, GebrekAantal = g.Aantal, GebrekToelichting = g.Toelichting,
                GebrekOmschrijving = Rdw.Controlepunten.FirstOrDefault(c => c.Code == g.Code)?.Omschrijving }) },
            PasnummerKeurmeester = a.Pas, PincodeKeurmeester = goed ? null : "", KINummerInrichting = a.Ki, SteekproefKIIndicator = a.Steekproef ? "J" : "N",
            EindeQuarantaineTijd = a.Steekproef ? TimeOnly.FromDateTime(Rdw.EindeQuarantaine(a)) : (TimeOnly?)null, RDWMelding = a.Melding,
        });
    }

    static XElement Techniek(XElement q)
    {
        var v = Rdw.Zoek(V(q, "Kenteken"), V(q, "Meldcode"));
        return Echo(q, R + "opvragenTechnischeGegevensTbvKeuringsinstantieAntw", new
        {
            Chassisnummer = v.Vin, PlaatsChassisnummerOmschrijving = "Rechts in motorruimte", MerkRDW = v.Merk, TypeBeschrijving = $"{v.Model} {v.Uitvoering}", VoertuigsoortRDW = v.Soort,
            VervaldatumKeuring = DateOnly.FromDateTime(v.ApkVervaldatum),
            AsGegevensRDW = new { AstypeRDW = v.Aslasten.Select((l, i) => new { Asvolgnummer = i + 1, MaximumLastAs = l }) },
            CarrosserieGegevensRDW = new { CarrosserieRDW = new[] { new { EegCarrosserieType = v.Carrosserie } } },
            BrandstofGegevens = new { Brandstof = new[] { new { Brandstofcode = v.Brandstof, Geluidsniveau = "70", ToerentalGeluidsniveau = "3000", MaximumConstructieSnelheid = v.MaxSnelheid } } },
            UitgebreideVoertuigGegevens = new { AfstandHartKoppelingEnVoorzijdeVoertuig = "0", Cilinders = v.Cilinders, DatumEersteToelating = DateOnly.FromDateTime(v.Det), EegVoertuigCategorie = v.Categorie,
                InrichtingsOmschrijving = v.Inrichting, MassaBedrijfsklaar = v.MassaRijklaar, MassaLeegVoertuig = v.MassaLeeg, MaximumMassaVoertuig = v.MaxMassa, MaximumMassaVoertuigTechnisch = v.MaxMassa,
                Wielbasis = v.Wielbasis, RoetfilterVerplicht = v.Brandstof == "D" ? "J" : "N" },
            RDWMelding = v.Wok ? "Voertuig wacht op keuren" : "",
        });
    }

    static XElement Keurmeester(XElement q, Rdw.Keurmeester k, string naam, string melding)
    {
        object Adres() => new { k.Straat, k.Huisnummer, k.Postcode, k.Woonplaats, Landcode = "NL", LocatieAdresKeurmeester = k.Locatie };
        return Echo(q, R + naam, new
        {
            GeslachtsnaamKeurmeester = k.Naam, VoorvoegselsKeurmeester = k.Voorvoegsels, VoorlettersKeurmeester = k.Voorletters, OpgemaakteNaamKeurmeester = k.VolledigeNaam,
            EinddatumKeurmeester = new DateOnly(2030, 12, 31), AdresKeurmeester = Adres(), CorrespondentieAdresKeurmeester = Adres(),
            BevoegdhedenKeurmeester = new { BevoegdheidKeurmeester = k.Bevoegdheden.Select(b => new { SoortBevoegdheidKeurmeester = b, BegindatumBevoegdheidKeurmeester = new DateOnly(2015, 1, 1),
                EinddatumBevoegdheidKeurmeester = new DateOnly(2030, 12, 31), CusumstandKeuringsinstantie = k.Cusum }) },
            MobieleTelefoonnummer = k.Mobiel, EmailAdres = k.Email, RDWMelding = melding,
        });
    }

    static object Km(Rdw.Stand s) => new { KilometerStand = s.Waarde, DatumMutatie = DateOnly.FromDateTime(s.Datum), Tellervervanging = false, EigenStand = s.Bron == "NAP" };

    static object Aansprakelijk(Rdw.Voertuig v) => new { registratiedatumtijd = v.VoorraadDatum ?? DateTime.Now, transactiecode = v.VoorraadTransactie, soortVoorraad = "BV" };

    /// <summary>An ORX answer: rdwMelding in the base namespace, the rest in the answer's own.</summary>
    static XElement Antwoord(XName naam, string melding, object rest)
    {
        var e = Obj(naam, rest);
        e.AddFirst(new XElement(Rw + "rdwMelding", melding));
        return e;
    }

    static XElement Export(XElement q, string naam)
    {
        var v = Rdw.Zoek(V(q, "kentekenbewijs", "kenteken") ?? V(q, "kentekencard", "kenteken"), V(q, "kentekenbewijs", "meldcode"));
        var melding = Rdw.Export(v, V(q, "exporteur", "naamExporteur"), I(q, "tellerstand"), El(q, "tellerstand")?.Attribute("eenheid")?.Value);
        return Antwoord(Exp + naam, melding, new
        {
            voertuig = new { chassisnummer = v.Vin, datumEersteToelating = DateOnly.FromDateTime(v.Det), registratiedatumtijd = DateTime.Now, voertuigstatus = 3, soortMeldendeInstantie = "BED",
                meldendeInstantie = V(q, "rdwBedrijfsnummer"), transactiecode = v.VoorraadTransactie },
            vervaldatumExportKenteken = DateOnly.FromDateTime(v.ExportVervaldatum.Value), exportkentekenbewijs = v.Vrijwaringsbewijs,
            lamineerCodes = El(q, "lamineerCodes") == null ? null : new { lamineerCode = All(q, "lamineerCode").Select(l => l.Value).ToList() },
            kenteken = naam.Contains("Dienstverlening") ? v.Kenteken : null, toelichtingVrijwaringsbewijs = naam.Contains("Dienstverlening") ? "Exportverklaring aangemaakt" : null,
        });
    }
}
