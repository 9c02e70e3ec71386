// Stand-in for the VWE "xmlMode" RDW services (reseller and end-user login in the message): APK, RV, NAP, BPM, OKR, ORAD, OREH, EDD, ORV and ORV_B2B, answered from the RDW register.
using System.Xml.Linq;
using static X;

public class RdwVwe : IService
{
    record Op(string Uit, Func<XElement, object> Doe, Func<RdwFout, object> Fout = null);

    public void Map(WebApplication app)
    {
        Vwe(app, "/wsAPK/wsAPK.asmx", new()
        {
            ["process"] = new("xml_out", Melding),
            ["apkafstandsopvragen"] = new("xml_out", i =>
            {
                var o = El(i, "transactieopvragingrdw");
                var a = Rdw.Laatste(V(o, "kenteken"), V(o, "goedgekeurd") == "true");
                if (!string.Equals(V(o, "chassisnummer"), Rdw.Zoek(a.Kenteken).Vin, StringComparison.OrdinalIgnoreCase)) throw new RdwFout(31, "Chassisnummer komt niet overeen met het kenteken");
                return Apk(a);
            }),
            ["Transactie_Opvraging_SteekproefV5"] = new("xml_out", i =>
            {
                var a = Rdw.Transactie(V(i, "transactieopvraging", "referentieidhen"));
                Rdw.Bevestig(a);
                return new { transactie = Transactie(a, "Steekproef bevestigd") };
            }),
            ["opvragenGebreken"] = new("xml_out", i => new { gebrekenlijst = new { niveau0items = new { niveau0item = Gebrekenlijst() } } }),
            ["OpvragenKmGegevensV2"] = new("xml_out", i =>
            {
                var k = Rdw.Km(V(i, "opvragenkmgegevens", "keurmeesterpasnummer"), V(i, "opvragenkmgegevens", "keurmeesterpincode"));
                return new
                {
                    opvragenkmgegevensresult = new { transactieok = true, foutomschrijving = "" },
                    keurmeestergegevens = new { keurmeesterpasnummer = k.Pas, keurmeesternaam = k.VolledigeNaam, einddatum = new DateTime(2030, 12, 31), straat = k.Straat, huisnummer = k.Huisnummer,
                        postcode = k.Postcode, woonplaats = k.Woonplaats, loc_regel = k.Locatie },
                    kmbevoegdheden = new { kmbevoegdheid = k.Bevoegdheden.Select(b => new { soortbevoegdheid = b, begindatum = new DateTime(2015, 1, 1), einddatum = new DateTime(2030, 12, 31),
                        einddatumblokkade = DateTime.MinValue, herorientatiedatum = new DateTime(2028, 1, 1), cusumstand = k.Cusum }) },
                };
            }, f => new { opvragenkmgegevensresult = new { transactieok = false, foutomschrijving = f.Message } }),
            ["wsAPK_wijzigenKmGegevens"] = new("xml_out", i =>
            {
                var g = El(i, "keurmeestergegevens");
                var k = Rdw.Km(V(g, "keurmeesterpasnummer"), V(g, "keurmeesterpincode"));
                k.Straat = V(g, "straat"); k.Huisnummer = V(g, "huisnummer"); k.Postcode = V(g, "postcode"); k.Woonplaats = V(g, "woonplaats"); k.Locatie = V(g, "loc_regel") ?? "";
                return new { wijzigenkmgegevensresult = new { transactieok = true, foutomschrijving = "" }, keurmeestergegevens = g };
            }, f => new { wijzigenkmgegevensresult = new { transactieok = false, foutomschrijving = f.Message } }),
            ["wsAPK_wijzigKmPincode"] = new("xml_out", i =>
            {
                var p = El(i, "wijzigkmpincode");
                var k = Rdw.Km(V(p, "keurmeesterpasnummer"), V(p, "keurmeesterpincode"));
                var nieuw = V(p, "keurmeesterpincodenieuw") ?? "";
                if (nieuw.Length < 4 || nieuw == k.Pin) throw new RdwFout(13, "Nieuwe pincode ongeldig");
                k.Pin = nieuw;
                return new { transactie = new { statuscode = "00", kortemelding = "Pincode gewijzigd" }, wijzigkmpincoderesult = new { transactieok = true, foutomschrijving = "" }, wijzigkmpincode = p };
            }, f => new { wijzigkmpincoderesult = new { transactieok = false, foutomschrijving = f.Message } }),
            ["opvragenKeuringsrapport"] = new("xml_out", i => new
            {
                opvragenkeuringsrapportresult = new { transactieok = true, foutomschrijving = "" },
                pdfkeuringsrapport = Rdw.B64(Rdw.Rapport(Rdw.Transactie(V(i, "opvragenkeuringsrapport", "referentieidhen")))),
            }, f => new { opvragenkeuringsrapportresult = new { transactieok = false, foutomschrijving = f.Message } }),
            ["opvragenKiGegevens"] = new("xml_out", i => new
            {
                opvragenkigegevensresult = new { transactieok = true, foutomschrijving = "" },
                kibevoegdheden = new { kibevoegdheid = Rdw.Instantie(V(i, "opvragenkigegevens", "kinummer")).Erkenningen.Select(e => new { soortbevoegdheid = e.Soort, status = e.Status,
                    cusumstand = e.Cusum, statuscusumstand = e.Cusum > 25 ? "G" : "V", merktekenwerkplaats = "MW" + V(i, "opvragenkigegevens", "kinummer") }) },
            }, f => new { opvragenkigegevensresult = new { transactieok = false, foutomschrijving = f.Message } }),
        });

        Vwe(app, "/wsRV/wsRV.asmx", new()
        {
            ["Versturen"] = new("xml_out", i =>
            {
                var v = Rdw.Zoek(V(i, "voertuig", "kenteken"), V(i, "voertuig", "meldcode"));
                return new
                {
                    voertuig = new { kenteken = v.Kenteken, meldcode = v.Meldcode }, transactie = new { statuscode = "00", kortemelding = v.Wok ? "Voertuig wacht op keuren" : "Raadpleging gelukt" },
                    technischegegevens = new { merk = v.Merk, model = $"{v.Model} {v.Uitvoering}", soort = v.Soort, inrichting = v.Inrichting, chassisnummer = v.Vin, plaatschassisnummer = "Rechts in motorruimte",
                        datumeerstetoelating = v.Det, aantalcilinders = v.Cilinders, afstandvoorzhartkoppeling = 0, massabedrijfsklaar = v.MassaRijklaar, massaleegvoertuig = v.MassaLeeg, maxmassa = v.MaxMassa,
                        maxmassatechnisch = v.MaxMassa, wielbasis = v.Wielbasis, eegvoertuigcategorieomschrijving = v.Categorie, samengesteldevoertuigcategorie = v.Categorie,
                        roetfilterverplicht = v.Brandstof == "D" ? "J" : "N", keuring = new { vervaldatumapk = v.ApkVervaldatum },
                        assen = new { @as = v.Aslasten.Select((l, n) => new { nummer = n + 1, maxlast = l }) },
                        brandstofsoorten = new { brandstof = new[] { new { brandstofcode = v.Brandstof, geluidsniveau = "70", toerentalgeluidsniveau = "3000", opgegevenmaximumsnelheid = v.MaxSnelheid } } },
                        carrosserieen = new { carrosserie = new[] { new { nummer = 1, carrosseriecode = v.Carrosserie } } } },
                };
            }),
        });

        Vwe(app, "/wsNAP/wsNAP.asmx", new()
        {
            ["OpvoerenKMStand"] = new("xml_out", i =>
            {
                var (code, stand) = Rdw.NapOpvoeren(V(i, "voertuig", "kenteken"), I(i, "voertuig", "kilometerstand") ?? 0);
                if (code is not ("F00" or "I02")) throw new RdwFout(code == "S02" ? 2 : 40, $"{code} kilometerstand niet geregistreerd");
                var v = Rdw.Zoek(V(i, "voertuig", "kenteken"));
                return new
                {
                    transactie = new { statuscode = "00", kortemelding = stand.Plausibel ? "Kilometerstand geregistreerd" : "Kilometerstand geregistreerd: trendbreuk" },
                    voertuig = new { kenteken = v.Kenteken, merk = v.Merk, modeltype = v.Model, bouwjaar = v.Det.Year, datumdeel1 = v.Det },
                    nap = new { aantalkilometerstanden = v.Standen.Count, trendbreukaanwezig = !stand.Plausibel,
                        kilometerhistorie = new { kilometerstand = v.Standen.OrderBy(s => s.Datum).Select(s => new { datum = s.Datum, kmstand = s.Waarde, vervangenteller = false }) } },
                };
            }),
        });

        Vwe(app, "/wsBPM/wsBPM.asmx", new()
        {
            ["getBPMDoorverkoopComplete"] = new("xml_out_BPMDoorverkoopComplete", i =>
            {
                var v = Rdw.Zoek(V(i, "doorverkoop_complete_input", "kenteken"));
                var datum = D(i, "doorverkoop_complete_input", "datumopvragen") ?? DateTime.Today;
                var (rest, pct, _) = Rdw.RestBpm(v, datum);
                return new
                {
                    voertuig = El(i, "doorverkoop_complete_input"),
                    doorverkoop_complete_output = new { Resultaat = new { Code = "Ok", CodeNumber = 0, Omschrijving = "" }, BrutoBPM = v.Bpm, DatumEersteToelating = v.Det, DatumOpvragen = datum,
                        RestBPM = rest, AfschrijvingsPercentage = pct, Bestelauto = v.Bestel, BPMVanToepassing = v.Bpm > 0 },
                };
            }, f => new { doorverkoop_complete_output = new { Resultaat = new { Code = "Fout", CodeNumber = f.Nummer, Omschrijving = f.Message } } }),
        });

        Vwe(app, "/wsOKR/wsOKR.asmx", new()
        {
            ["versturentellerstandrdwv2"] = new("response", i =>
            {
                var d = El(i, "tellerstanddata");
                var s = Rdw.Registreer(Rdw.Zoek(V(d, "kenteken")), I(d, "tellerstand") ?? 0, V(d, "afstandseenheidtellerstand"), V(d, "broncodetellerstand"));
                return new { transactie = new { statuscode = "00", melding = s.Plausibel ? "Tellerstand geregistreerd" : Rdw.StandMelding(s), datumtijdregistratierdw = s.Datum }, tellerstanddata = d };
            }, f => new { transactie = new { statuscode = f.Nummer.ToString("00"), melding = f.Message } }),
        });

        Vwe(app, "/wsORAD/wsORAD.asmx", new()
        {
            ["versturenV3"] = new("xml_out", i =>
            {
                var v = Voertuig(i);
                var melding = Rdw.Autodemontage(v, 0, I(i, "voertuig", "tellerstand"), V(i, "voertuig", "afstandseenheidtellerstand"), I(i, "voertuig", "aantalkentekenplateningeleverd") ?? 0);
                return new { voertuig = El(i, "voertuig"), transactie = VoorraadTransactie(v, melding) };
            }),
            ["OpvragenVrijwaringsbewijspdf"] = new("xml_out", i => Document(i, v => Rdw.Vrijwaring(v))),
        });

        foreach (var (pad, ns) in new[] { ("/wsOREH/wsOREH.asmx", "oreh"), ("/wsEDD/wsEDD.asmx", "edd") })
            Vwe(app, pad, new()
            {
                ["VersturenV3"] = new("xml_out_versturen", i =>
                {
                    var v = Voertuig(i);
                    var melding = Rdw.Export(v, $"{V(i, "koper", "voornaam")} {V(i, "koper", "achternaam")}", I(i, "voertuig", "tellerstand"), V(i, "voertuig", "afstandseenheidtellerstand"));
                    return new
                    {
                        voertuig = El(i, "voertuig"), koper = El(i, "koper"),
                        transactie = new { statuscode = "00", kortemelding = melding, extramelding = $"Exportkenteken {v.Exportkenteken}", referentieidhen = v.VoorraadTransactie, datumtijdregistratierdw = DateTime.Now,
                            datumtijdeerstetoelating = DateOnly.FromDateTime(v.Det), transactiecoderdw = v.VoorraadTransactie, exportkentekenbewijsdeel2document = Rdw.B64(v.Vrijwaringsbewijs),
                            vervaldatumexportkenteken = DateOnly.FromDateTime(v.ExportVervaldatum.Value) },
                    };
                }),
            });

        Vwe(app, "/wsORV/wsORV.asmx", new()
        {
            ["VersturenV3"] = new("xml_out_versturen", i =>
            {
                var v = Voertuig(i);
                var melding = Rdw.OpnemenInVoorraad(v, Rdw.Bedrijf(V(i, "client", "authenticatie", "eindgebruiker", "klantnummer")), I(i, "voertuig", "tellerstand"),
                                                    V(i, "voertuig", "afstandseenheidtellerstand"), V(i, "voertuig", "technischeeisafhandelcode") == "A");
                var t = VoorraadTransactie(v, melding);
                return new
                {
                    voertuig = new { kenteken = v.Kenteken, meldcode = v.Meldcode, tellerstand = v.Laatste?.Waarde, afstandseenheidtellerstand = v.Laatste?.Eenheid, merk = v.Merk, model = v.Model },
                    transactie = new { t.statuscode, t.kortemelding, t.referentieidhen, t.datumtijdregistratierdw, t.transactiecoderdw, t.toelichtingvrijwaringsbewijs,
                        toelichtingverslagopnamebedrijfsvoorraad = "Verslag opname bedrijfsvoorraad aangemaakt",
                        tellerrapportdocument = V(i, "voertuig", "tellerrapportopvragen") == "true" ? Rdw.B64(Rdw.Pdf($"Tellerrapport {v.Kenteken}", v.Standen.Select(s => $"{s.Datum:dd-MM-yyyy} {s.Waarde}"))) : null },
                };
            }),
            ["OpvragenVrijwaringsbewijsV2"] = new("xml_out_opvragendocumentdata", i => Document(i, v => Rdw.Vrijwaring(v))),
            ["OpvragenVerslagOpnameVoorraad"] = new("xml_out_opvragendocumentdata", i => Document(i, v => Rdw.Voorraadbewijs(v, null))),
            ["RaadplegenInVoorraadOpTeNemenVoertuig"] = new("raadplegingvoorraadoutput", i =>
            {
                var v = Rdw.Zoek(V(i, "kenteken"));
                bool eigen = v.Voorraad == Rdw.Bedrijf(V(i, "client", "authenticatie", "eindgebruiker", "klantnummer"));
                return new
                {
                    transactiemeldingen = new { statuscode = "00", kortemelding = eigen ? "Voertuig staat in uw bedrijfsvoorraad" : v.Voorraad.HasValue ? "Voertuig staat in een andere bedrijfsvoorraad" : "Voertuig staat niet in een bedrijfsvoorraad" },
                    voorraad = new { soortvoorraad = "BV", registratietypecode = eigen ? "N" : "J", registratietype = eigen ? "Al in voorraad" : "Opnemen in voorraad mogelijk" },
                };
            }, f => new { transactiemeldingen = new { statuscode = f.Nummer.ToString("00"), kortemelding = f.Message } }),
        });

        Vwe(app, "/wsORV/wsORV_B2B.asmx", new()
        {
            ["VastleggenOverdrachtDoorErkendBedrijf"] = new("overdrachtgegevens", i =>
            {
                var v = Rdw.Zoek(V(i, "voertuig", "kenteken"), V(i, "voertuig", "meldcode"));
                int verkoper = Rdw.Bedrijf(V(i, "client", "authenticatie", "eindgebruiker", "klantnummer"));
                var melding = Rdw.Verkoop(v, verkoper, I(i, "koopintentiegegevens", "rdwbedrijfsnummerkoper") ?? 0, I(i, "tellerstandgegevens", "tellerstand"), V(i, "tellerstandgegevens", "afstandseenheidtellerstand"));
                return Overdracht(v, melding, verkoper);
            }, f => new { transactieresultaat = new { statuscode = f.Nummer.ToString("00"), kortemelding = f.Message } }),
            ["IntrekkenOverdrachtDoorErkendBedrijf"] = new("overdrachtgegevens", i =>
            {
                var v = Rdw.Zoek(V(i, "voertuig", "kenteken"), V(i, "voertuig", "meldcode"));
                int verkoper = Rdw.Bedrijf(V(i, "client", "authenticatie", "eindgebruiker", "klantnummer"));
                var koper = v.Koper;
                var melding = Rdw.IntrekkenVerkoop(v, verkoper);
                return Overdracht(v, melding, verkoper, koper);
            }, f => new { transactieresultaat = new { statuscode = f.Nummer.ToString("00"), kortemelding = f.Message } }),
        });
    }

    /// <summary>Maps a VWE service: the answer echoes the client, carries the login result and, when the login holds, the operation's fields or its refusal.</summary>
    static void Vwe(WebApplication app, string path, Dictionary<string, Op> ops) =>
        Soap.Map(app, path, "", ops.ToDictionary(o => o.Key, o => (Func<XElement, object>)(q =>
        {
            var ns = q.Name.Namespace;
            var invoer = q.Elements().First();
            var gebruiker = El(invoer, "client", "authenticatie", "eindgebruiker");
            // Any login with a non-empty name and password counts as logged in here, whatever its
            // values, where the real service checks the credentials against its accounts before
            // answering.
            bool ingelogd = !string.IsNullOrEmpty(V(gebruiker, "inlognaam")) && !string.IsNullOrEmpty(V(gebruiker, "wachtwoord"));
            object rest;
            lock (Rdw.Sync)
                try { rest = ingelogd ? o.Value.Doe(invoer) : null; }
                catch (RdwFout f) { rest = o.Value.Fout?.Invoke(f) ?? new { transactie = new { statuscode = f.Nummer.ToString("00"), kortemelding = f.Message } }; }
            var uit = Obj(ns + o.Value.Uit, rest);
            uit.AddFirst(El(invoer, "client"), Obj(ns + "loginresult", new { code = ingelogd ? 0 : 2, melding = ingelogd ? "" : "Onbekende gebruiker of wachtwoord" }));
            return new XElement(ns + (q.Name.LocalName + "Response"), uit);
        }), StringComparer.OrdinalIgnoreCase));

    /// <summary>The defect catalogue in three levels: main group, a level 1 of its own, subgroups with their defects.</summary>
    static object Gebrekenlijst() => Rdw.Niveaus.Keys.Where(k => k.Length == 2).Select(n0 => new
    {
        coderdw = n0, omschrijving = Rdw.Niveaus[n0],
        niveau1items = new { niveau1item = new[] { new { coderdw = n0 + ".0", omschrijving = Rdw.Niveaus[n0], niveau2items = new { niveau2item = Rdw.Niveaus.Keys.Where(k => k.StartsWith(n0 + ".")).Select(n2 => new
        {
            coderdw = n2, omschrijving = Rdw.Niveaus[n2],
            gebreken = new { gebrek = Rdw.Punten(null).Where(c => c.Niveau == n2).Select(c => new { code = c.Code, coderdw = n2 + "." + c.Code, artikelnr = c.Artikel, omschrijving = c.Omschrijving,
                soort = c.Acties.Contains("REP") ? "reparatiepunt" : c.Acties.Contains("ADV") ? "adviespunt" : c.Acties.Contains("OPM") ? "opmerking" : c.Acties.Contains("RAP") ? "reparatieadviespunt" : "afkeurpunt", datumingang = new DateTime(2020, 1, 1), datumexpiratie = new DateTime(2099, 12, 31), isvooraanhanger = c.Soorten.Contains('A'),
                isvoorbedrijfsvoertuig = c.Soorten.Contains('B'), isvoordriewieligvoertuig = false, isvoorpersonenauto = c.Soorten.Contains('P'), isvoorlandbosbouwvoertuig = false }) },
        }) } } } },
    }).ToList();

    static object Melding(XElement i)
    {
        var apk = El(i, "apk");
        var gebreken = new[] { ("adviespunt", "ADV"), ("opmerking", "OPM"), ("reparatieadviespunt", "RAP"), ("reparatiepunt", "REP"), ("afkeurpunt", "AFK") }
            .SelectMany(s => All(apk, s.Item1).Select(g => new Rdw.Gebrek { Code = V(g, "code"), Actie = s.Item2, Aantal = I(g, "aantal") ?? 1, Toelichting = V(g, "toelichting") })).ToList();
        bool geenTeller = V(i, "voertuig", "statuscodetellerstand") == "X";
        var a = Rdw.Meld(V(apk, "goedgekeurd") == "true", V(i, "voertuig", "kenteken"), V(i, "voertuig", "meldcode"), Rdw.Instanties[0].Nummer, V(apk, "keurmeesterpasnummer"),
                         V(apk, "keurmeesterpincode"), geenTeller ? null : I(i, "voertuig", "tellerstand"), V(i, "voertuig", "afstandseenheidtellerstand"), gebreken, V(apk, "soorterkenning"));
        return Apk(a, apk);
    }

    /// <summary>An APK report in VWE form: transaction, vehicle and apk part (the request's, or rebuilt from the register).</summary>
    static object Apk(Rdw.Apk a, XElement apk = null)
    {
        object Punten(string actie, bool metAantal) => a.Gebreken.Where(g => g.Actie == actie || actie == "REP" && g.Actie == "AFK").Select(g => metAantal ? (object)new { code = g.Code, aantal = g.Aantal, toelichting = g.Toelichting } : new { code = g.Code, toelichting = g.Toelichting }).ToList();
        return new
        {
            transactie = Transactie(a, a.Melding),
            voertuig = new { kenteken = a.Kenteken, meldcode = a.Meldcode, statuscodetellerstand = a.Stand.HasValue ? "00" : "X", tellerstand = a.Stand, afstandseenheidtellerstand = a.Eenheid },
            apk = (object)apk ?? new { goedgekeurd = a.Goed, soorterkenning = a.Erkenning, keurmeesterpasnummer = a.Pas, adviespunten = new { adviespunt = Punten("ADV", false) },
                opmerkingen = new { opmerking = Punten("OPM", false) }, reparatieadviespunten = new { reparatieadviespunt = Punten("RAP", false) },
                reparatiepunten = new { reparatiepunt = Punten("REP", true) }, kinummerinrichting = a.Ki },
        };
    }

    static object Transactie(Rdw.Apk a, string melding) => new
    {
        statuscode = "00", kortemelding = melding, referentieidhen = a.Id, isteruggemeldrdw = a.Bevestigd, datumtijdregistratierdw = a.Tijd, vervaldatumkeuring = a.Vervaldatum,
        wachttijd = a.Steekproef && !a.Bevestigd ? Rdw.Hm(Rdw.EindeQuarantaine(a)) : "00:00",
    };

    static Rdw.Voertuig Voertuig(XElement i) => Rdw.Zoek(V(i, "voertuig", "kenteken"), V(i, "voertuig", "meldcode"));

    static dynamic VoorraadTransactie(Rdw.Voertuig v, string melding) => new
    {
        statuscode = "00", kortemelding = melding, referentieidhen = v.VoorraadTransactie, datumtijdregistratierdw = v.VoorraadDatum ?? DateTime.Now, transactiecoderdw = v.VoorraadTransactie,
        toelichtingvrijwaringsbewijs = "Vrijwaringsbewijs aangemaakt",
    };

    static object Document(XElement i, Func<Rdw.Voertuig, byte[]> document)
    {
        var t = El(i, "transactieopvraging");
        var v = string.IsNullOrEmpty(V(t, "referentieidhen")) ? Rdw.Zoek(V(t, "kenteken")) : Rdw.PerTransactie(V(t, "referentieidhen"));
        return new
        {
            voertuig = new { kenteken = v.Kenteken, meldcode = v.Meldcode }, transactie = VoorraadTransactie(v, "Document opgevraagd"),
            opvragendocumentdataresultaat = new { succes = true, statusmelding = "", documentdata = Rdw.B64(document(v)) },
        };
    }

    static object Overdracht(Rdw.Voertuig v, string melding, int verkoper, int? koper = null) => new
    {
        transactieresultaat = new { statuscode = "00", kortemelding = melding, referentieidhen = v.VoorraadTransactie },
        voertuig = new { kenteken = v.Kenteken, meldcode = v.Meldcode, merk = v.Merk, model = v.Model },
        koopintentiegegevens = new { rdwbedrijfsnummerkoper = koper ?? v.Koper, rdwbedrijfsnummerverkoper = verkoper, transactiecodebedrijfsvoorraad = v.VoorraadTransactie, registratiedatumtijdoverdracht = DateTime.Now },
        tellerstandgegevens = new { tellerstand = v.Laatste?.Waarde, afstandseenheidtellerstand = v.Laatste?.Eenheid },
    };
}
