' Jobs of part 028 PrineviaRDW: each RDW service through Diensten, with each provider it offers, against the stand-ins of App.config.
Imports Prinevia.Generic
Imports Prinevia.RDW

Partial Public Class HostJobs

    ''' <summary>
    ''' The order of this array matters: several jobs use Array.IndexOf(RdwProviders, k) as a
    ''' per-provider offset, giving RDC 0, VWE 1 and A2SP 2. RdwKeuze returns elements taken from
    ''' this array. Value tuples compare by value, so IndexOf finds them. Each Naam is what a user
    ''' types in args to pick that provider.
    ''' </summary>
    Private Shared ReadOnly RdwProviders As (Naam As String, P As RDW_Provider)() = {("RDC", RDW_Provider.RDC), ("VWE", RDW_Provider.VWE), ("A2SP", RDW_Provider.A2SP)}
    ''' <summary>
    ''' Every service call passes RdwUser and RdwPassword. RdwKlant fills each RDCNummer and is also
    ''' stored as the user number in the RdcVast row. RdwKi is the KI number used in the APK
    ''' requests and in the inspection-body lookup.
    ''' </summary>
    Private Const RdwUser As String = "garage", RdwPassword As String = "geheim", RdwKlant As String = "4711", RdwKi As String = "K1234"

    ''' <summary>Diensten in production mode (args contain "test": test mode), logging to the temp folder.</summary>
    Private Shared Function RdwDiensten(args As String()) As Diensten
        ' Enumerable.Contains on the string array needs a whole argument equal to "test", with
        ' case counting. So "TEST" or "test=1" leave production mode on. Each job builds its own
        ' Diensten and then reuses it for every provider it loops over.
        Return New Diensten(args.Contains("test"), IO.Path.GetTempPath())
    End Function

    ''' <summary>The providers named in args (RDC, VWE, A2SP), or all.</summary>
    Private Shared Function RdwKeuze(args As String()) As (Naam As String, P As RDW_Provider)()
        ' An argument must equal a provider name exactly, though case is ignored. Unknown
        ' arguments such as "test" or a connection string are skipped. The result keeps the order
        ' of RdwProviders, not the order of args. For example, args {"a2sp", "rdc"} yields RDC
        ' first, then A2SP.
        Dim gekozen = RdwProviders.Where(Function(p) args.Contains(p.Naam, StringComparer.OrdinalIgnoreCase)).ToArray()
        ' An empty selection falls back to all three providers, so no argument set can select
        ' none. Passing only "test" runs every provider.
        Return If(gekozen.Length > 0, gekozen, RdwProviders)
    End Function

    ''' <summary>Prints the result, the named answer fields and AlleVelden.</summary>
    Private Shared Sub RdwToon(titel As String, r As Diensten.Result, antwoord As Object, ParamArray velden As String())
        ' The header shows OK, or FOUT with the result's code and message. The answer fields below
        ' are printed either way, so a failed call still shows whatever the answer object holds.
        Console.WriteLine("--- {0}: {1}", titel, If(r.OK, "OK", $"FOUT {r.Code}: {r.Message}"))
        For Each veld In velden
            ' Property lookup by reflection is case-sensitive and uses the answer's runtime type.
            ' Each name in velden must therefore be spelled exactly as a public property; for
            ' example, "referentieidhen" is written in lower case. The GetProperty result is used
            ' without a check.
            Dim waarde = antwoord.GetType().GetProperty(veld).GetValue(antwoord)
            ' Byte arrays, which are the PDFs, are not printed whole. Only their length and the
            ' first eight bytes, read as ASCII text, are shown.
            If TypeOf waarde Is Byte() Then waarde = $"PDF {CType(waarde, Byte()).Length} bytes, {Text.Encoding.ASCII.GetString(CType(waarde, Byte()), 0, 8)}"
            Console.WriteLine("  {0} = {1}", veld, waarde)
        Next
        ' AlleVelden is optional. The null-conditional lookup skips answer types without that
        ' property. TryCast gives Nothing when the value is not a List(Of PropertyList), and then
        ' nothing extra is printed.
        Dim alle = TryCast(antwoord.GetType().GetProperty("AlleVelden")?.GetValue(antwoord), List(Of PropertyList))
        If alle IsNot Nothing Then
            For Each p In alle
                Console.WriteLine("    {0}: {1}", p.Name, p.Value)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds one defect row for an APK request. The count defaults to 1 and the remark to an empty
    ''' string. The actions used in this file are AFK on the rejection, and REP and ADV on the
    ''' approvals.
    ''' </summary>
    Private Shared Function Gebrek(actie As String, code As String, Optional aantal As Integer = 1, Optional toelichting As String = "") As RDW_VoertuigGebrek
        Return New RDW_VoertuigGebrek With {.GebrekActie = actie, .GebrekIdentificatie = code, .GebrekAantal = aantal, .GebrekToelichting = toelichting}
    End Function
    ''' <summary>An APK rejection (AFK 205 and 410) of VGK23B at 160,000 km by inspector 123456.</summary>
    Private Shared Function ApkAfkeuren(rdw As Diensten, provider As RDW_Provider, ByRef data As dataEKIAPK_MeldingAfkeuringAPK) As Diensten.Result
        ' The request object is created here and handed back ByRef, so the caller can read
        ' data.Antwoord after the call. The returned Result only carries the status and error.
        ' Callers pass in a variable set to Nothing.
        data = New dataEKIAPK_MeldingAfkeuringAPK
        With data.Aanvraag
            ' VGK23B with meldcode 7788 is the same pair that J028_1 later approves and J028_2
            ' queries. Those later requests must match these values to refer to the same vehicle.
            .RDCNummer = RdwKlant : .Kenteken = "VGK23B" : .Meldcode = "7788" : .KINummerMelding = RdwKi : .IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Licht
            .SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AL : .SoortMeldingKeuringsinstantie = RDW_SoortMeldingKeuringsinstantie.IB
            ' The reading of 160000 km is the base for the approval in J028_1, which reports
            ' 160010, ten kilometres later.
            .Tellerstand = 160000 : .TellerEenheid = RDW_TellerstandEenheid.Kilometer : .PasnummerKeurmeester = "123456" : .PincodeKeurmeester = "1234"
            ' Defect 205, with a count of 2, is answered in J028_1 by a REP row for the same code
            ' and count. The same code is the one J028_19 looks up in the stored catalogue.
            .VoertuigGebreken.Add(Gebrek("AFK", "205", 2, "remschijven voor"))
            .VoertuigGebreken.Add(Gebrek("AFK", "410", 1, "band linksvoor"))
        End With
        ' The provider and credentials are passed on each call, which lets one Diensten instance
        ' serve all three providers in turn.
        Return rdw.dienstEKIAPK_MeldingAfkeuringAPK(data, provider, RdwUser, RdwPassword)
    End Function

    ''' <summary>An APK approval by inspector 123456 with one defect.</summary>
    Private Shared Function ApkGoedkeuren(rdw As Diensten, provider As RDW_Provider, kenteken As String, meldcode As String, stand As Integer, gebrek As RDW_VoertuigGebrek, ByRef data As dataEKIAPK_MeldingGoedkeuringAPK) As Diensten.Result
        ' Same ByRef pattern as ApkAfkeuren. Here the plate, meldcode, reading and single defect
        ' come from the caller, so J028_1 and J028_2 can report different vehicles.
        data = New dataEKIAPK_MeldingGoedkeuringAPK
        With data.Aanvraag
            .RDCNummer = RdwKlant : .Kenteken = kenteken : .Meldcode = meldcode : .KINummerMelding = RdwKi : .IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Licht
            .SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AL : .SoortMeldingKeuringsinstantie = RDW_SoortMeldingKeuringsinstantie.IB
            .Tellerstand = stand : .TellerEenheid = RDW_TellerstandEenheid.Kilometer : .PasnummerKeurmeester = "123456" : .PincodeKeurmeester = "1234"
            ' The customer reference is built from the plate; for example, 61ZXN8 gives
            ' "WO-61ZXN8". Only the one defect passed in is added.
            .Klantreferentie = "WO-" & kenteken : .VoertuigGebreken.Add(gebrek)
            .AdresSteekproef = New RDW_Adres With {.Straat = "Industrieweg", .Huisnummer = "5", .Postcode = "5678CD", .Woonplaats = "Werkdorp"}
            ' Every field of the sample data is filled with an empty string rather than left
            ' unset.
            .SteekproefGegevens = New dataEKIAPK_MeldingGoedkeuringAPK.SteekproefGegevensClass With {.SteekproefKeuzeOmschrijving = "", .Letter = "", .Protocol = ""}
        End With
        Return rdw.dienstEKIAPK_MeldingGoedkeuringAPK(data, provider, RdwUser, RdwPassword)
    End Function

    ''' <summary>J028-1 [RDC|VWE|A2SP] [test]: per provider a rejection of VGK23B, its approval after repair and an approval of 61ZXN8; a sample drawn on an approval is confirmed.</summary>
    Public Shared Sub J028_1(args As String())
        Dim rdw = RdwDiensten(args)
        For Each k In RdwKeuze(args)
            ' It starts as Nothing and is set inside ApkAfkeuren through ByRef.
            Dim afkeur As dataEKIAPK_MeldingAfkeuringAPK = Nothing
            ' Visual Basic evaluates arguments left to right. ApkAfkeuren therefore runs and fills
            ' afkeur before afkeur.Antwoord is read as the next argument. Putting the Antwoord
            ' argument before the call would read from Nothing.
            RdwToon($"{k.Naam} afkeuring VGK23B", ApkAfkeuren(rdw, k.P, afkeur), afkeur.Antwoord, "TransactiecodeErkenning", "MeldingsdatumKeuringsinstantie", "RDWMelding")
            ' Two approvals per provider. VGK23B comes at 160010 km, with a REP row mirroring
            ' rejected defect 205 with a count of 2. 61ZXN8 comes at 90000 km, with one ADV defect
            ' that takes Gebrek's default count of 1.
            For Each goed In {("VGK23B", "7788", 160010, Gebrek("REP", "205", 2, "remschijven vervangen")), ("61ZXN8", "4321", 90000, Gebrek("ADV", "AC1"))}
                Dim data As dataEKIAPK_MeldingGoedkeuringAPK = Nothing
                ' The Result is kept in r, because the sample check below needs r.OK as well as
                ' the answer.
                Dim r = ApkGoedkeuren(rdw, k.P, goed.Item1, goed.Item2, goed.Item3, goed.Item4, data)
                RdwToon($"{k.Naam} goedkeuring {goed.Item1}", r, data.Antwoord, "TransactiecodeErkenning", "VervaldatumKeuring", "SteekproefKIIndicator", "EindeQuarantaineTijd", "RDWMelding")
                ' A sample is confirmed only after a successful approval that signals one. That
                ' means the indicator is True, where GetValueOrDefault reads Nothing as False, or
                ' a quarantine end other than Date.MinValue. For example, an indicator of Nothing
                ' with EindeQuarantaineTijd at MinValue skips the confirmation.
                If r.OK AndAlso (data.Antwoord.SteekproefKIIndicator.GetValueOrDefault() OrElse data.Antwoord.EindeQuarantaineTijd <> Date.MinValue) Then
                    Dim steekproef As New dataEKIAPK_BevestigenSteekproef
                    With steekproef.Aanvraag
                        ' The transaction code comes from this approval's answer, which ties the
                        ' confirmation to the approval just reported for the same plate.
                        .RDCNummer = RdwKlant : .KINummerMelding = RdwKi : .Kenteken = goed.Item1 : .TransactieCodeErkenning = data.Antwoord.TransactiecodeErkenning
                        ' Date and time are separate fields. Date.Today carries midnight as its
                        ' time, while Date.Now carries the current time.
                        .BevestigingsDatum = Date.Today : .BevestigingsTijd = Date.Now
                    End With
                    RdwToon($"{k.Naam} steekproef bevestigen {goed.Item1}", rdw.dienstEKIAPK_BevestigenSteekproef(steekproef, k.P, RdwUser, RdwPassword), steekproef.Antwoord, "SteekproefBevestigd")
                End If
            Next
        Next
    End Sub

    ''' <summary>J028-2 [RDC|VWE|A2SP]: per provider reports a rejection of VGK23B and an approval of 61ZXN8, then queries both and fetches the APK report (PDF saved in the temp folder).</summary>
    Public Shared Sub J028_2(args As String())
        Dim rdw = RdwDiensten(args)
        For Each k In RdwKeuze(args)
            Dim afkeur As dataEKIAPK_MeldingAfkeuringAPK = Nothing, goed As dataEKIAPK_MeldingGoedkeuringAPK = Nothing
            ' Both reports run inside the WriteLine arguments, in order: the rejection of VGK23B
            ' first, then the approval of 61ZXN8. Only their OK flags are printed. The goed object
            ' is kept because the APK report request below needs its transaction code.
            Console.WriteLine("=== {0}: afkeuring gemeld {1}, goedkeuring gemeld {2}", k.Naam, ApkAfkeuren(rdw, k.P, afkeur).OK, ApkGoedkeuren(rdw, k.P, "61ZXN8", "4321", 90000, Gebrek("ADV", "AC1"), goed).OK)
            Dim og As New dataEKIAPK_OpvragenGoedkeuringAPK
            With og.Aanvraag
                ' The approval is looked up by plate, meldcode and chassis number together. These
                ' must match the 61ZXN8 approval reported just above.
                .RDCNummer = RdwKlant : .Kenteken = "61ZXN8" : .Meldcode = "4321" : .Chassisnummer = "WVWZZZAUZJW214321" : .KINummerMelding = RdwKi
                .SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AL
            End With
            RdwToon($"{k.Naam} opvragen goedkeuring 61ZXN8", rdw.dienstEKIAPK_opvragenMeldingGoedkeuringAPK(og, k.P, RdwUser, RdwPassword), og.Antwoord, "Kenteken", "TransactiecodeErkenning", "VervaldatumKeuring", "Tellerstand")
            Dim oa As New dataEKIAPK_OpvragenAfkeuringAPK
            With oa.Aanvraag
                ' Unlike the approval query, the rejection query also sends the inspector's pass
                ' number and PIN. These are the same values ApkAfkeuren used.
                .RDCNummer = RdwKlant : .Kenteken = "VGK23B" : .Meldcode = "7788" : .Chassisnummer = "WF0YXXTTGYKR57788" : .KINummerMelding = RdwKi
                .SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AL : .PasnummerKeurmeester = "123456" : .PincodeKeurmeester = "1234"
            End With
            RdwToon($"{k.Naam} opvragen afkeuring VGK23B", rdw.dienstEKIAPK_opvragenMeldingAfkeuringAPK(oa, k.P, RdwUser, RdwPassword), oa.Antwoord, "Kenteken", "TransactiecodeErkenning", "Tellerstand")
            ' Prints the defects returned with the rejection, as action, code and count. For a
            ' successful query these should echo the two AFK rows reported earlier.
            For Each g In oa.Antwoord.VoertuigGebreken
                Console.WriteLine("  gebrek {0} {1} x{2}", g.GebrekActie, g.GebrekIdentificatie, g.GebrekAantal)
            Next
            Dim rapport As New dataEKIAPK_opvragenAPKrapport
            With rapport.Aanvraag
                .RDCNummer = RdwKlant : .Kenteken = "61ZXN8" : .KINummerMelding = RdwKi : .SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AL
                ' The report is requested with the transaction code from this iteration's approval
                ' answer, so it depends on that approval having been reported through the same
                ' provider.
                .TransactiecodeErkenning = goed.Antwoord.TransactiecodeErkenning
            End With
            Dim r = rdw.dienstEKIAPK_opvragenAPKrapport(rapport, k.P, RdwUser, RdwPassword)
            RdwToon($"{k.Naam} APK-rapport 61ZXN8", r, rapport.Antwoord, "APKrapport")
            ' The PDF is written only on success, as one file per provider; for example,
            ' APK_61ZXN8_VWE.pdf in the temp folder. File.WriteAllBytes replaces a file left by an
            ' earlier run.
            If r.OK Then IO.File.WriteAllBytes(IO.Path.Combine(IO.Path.GetTempPath(), $"APK_61ZXN8_{k.Naam}.pdf"), rapport.Antwoord.APKrapport)
        Next
    End Sub

    ''' <summary>J028-3 [RDC|VWE|A2SP]: technical data of 61ZXN8 and VGK23B for the inspection; prints the short field list.</summary>
    Public Shared Sub J028_3(args As String())
        Dim rdw = RdwDiensten(args)
        For Each k In RdwKeuze(args)
            ' The two plate and meldcode pairs match the vehicles reported in J028_1 and J028_2.
            For Each v In {("61ZXN8", "4321"), ("VGK23B", "7788")}
                Dim data As New dataEKIAPK_OpvragenTechnischeGegevensTbvKeuringsinstantie
                With data.Aanvraag
                    .RDCNummer = RdwKlant : .KINummerMelding = RdwKi : .Kenteken = v.Item1 : .Meldcode = v.Item2
                End With
                Dim r = rdw.dienstEKIAPK_OpvragenTechnischeGegevensTbvKeuringsinstantie(data, k.P, RdwUser, RdwPassword)
                ' The status line is written here instead of through RdwToon, because only the
                ' BeknopteVelden list is wanted, not named fields or AlleVelden.
                Console.WriteLine("--- {0} technische gegevens {1}: {2}", k.Naam, v.Item1, If(r.OK, "OK", $"FOUT {r.Code}: {r.Message}"))
                For Each p In data.Antwoord.BeknopteVelden
                    Console.WriteLine("    {0}: {1}", p.Name, p.Value)
                Next
            Next
        Next
    End Sub

    ''' <summary>J028-4 [RDC|VWE|A2SP]: the APK defect list (whole, and changed since 1-1-2025) as a tree.</summary>
    Public Shared Sub J028_4(args As String())
        Dim rdw = RdwDiensten(args)
        For Each k In RdwKeuze(args)
            ' Two requests per provider. Date.MinValue as DatumLaatstBijgewerkt asks for the whole
            ' list, and 1-1-2025 asks for the changes since then.
            For Each sinds In {Date.MinValue, New Date(2025, 1, 1)}
                Dim data As New dataEKIAPK_OpvragenTechnischeControlepunten
                data.Aanvraag.RDCNummer = RdwKlant : data.Aanvraag.KINummer = RdwKi : data.Aanvraag.DatumLaatstBijgewerkt = sinds
                Dim r = rdw.dienstEKIAPK_OpvragenTechnischeControlepunten(data, k.P, RdwUser, RdwPassword)
                ' The suffix " sinds dd-MM-yyyy" appears only for the second request. For example,
                ' the line reads "--- RDC gebrekenlijst sinds 01-01-2025: OK, 12 knopen" when
                ' twelve nodes come back.
                Console.WriteLine("--- {0} gebrekenlijst{1}: {2}, {3} knopen", k.Naam, If(sinds = Date.MinValue, "", $" sinds {sinds:dd-MM-yyyy}"), If(r.OK, "OK", $"FOUT {r.Code}: {r.Message}"), data.Antwoord.APKGebreken.Count)
                For Each n In data.Antwoord.APKGebreken
                    ' Each node is printed with its parent id, so the tree can be read from the
                    ' flat list. Only nodes that carry GebrekInfo get the bracket with code,
                    ' actions and vehicle kinds.
                    Console.WriteLine("    {0} <- {1}: {2}{3}", n.NodeId, n.ParentNodeId, n.Omschrijving, If(n.GebrekInfo Is Nothing, "", $" [code {n.GebrekInfo.Code}, goedkeur {n.GebrekInfo.ActieBijGoedkeur}, afkeur {n.GebrekInfo.ActieBijAfkeur}, soorten {n.GebrekInfo.Voertuigsoorten}]"))
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Shared by J028_5 and J028_6. It looks up pass number 123456 with the given PIN, prints the
    ''' result and returns the request object, so the caller can read further answer fields such as
    ''' powers or address.
    ''' </summary>
    Private Shared Function Keurmeester(rdw As Diensten, provider As RDW_Provider, pincode As String) As dataEKIAPK_opvragenKeurmeester
        Dim data As New dataEKIAPK_opvragenKeurmeester
        data.Aanvraag.RDCNummer = RdwKlant : data.Aanvraag.PasnummerKeurmeester = "123456" : data.Aanvraag.PincodeKeurmeester = pincode
        RdwToon($"keurmeester 123456 (pincode {pincode})", rdw.dienstEKIAPK_opvragenKeurmeester(data, provider, RdwUser, RdwPassword), data.Antwoord, "GeslachtsnaamKeurmeester", "EindDatumKeurmeester")
        Return data
    End Function

    ''' <summary>J028-5 [RDC|VWE|A2SP]: looks up inspector 123456 with the right PIN and with a wrong one.</summary>
    Public Shared Sub J028_5(args As String())
        Dim rdw = RdwDiensten(args)
        For Each k In RdwKeuze(args)
            Console.WriteLine("=== {0}", k.Naam)
            ' The correct PIN, 1234, is used first, and only this lookup's powers are listed.
            Dim data = Keurmeester(rdw, k.P, "1234")
            For Each b In data.Antwoord.BevoegdhedenKeurmeester
                Console.WriteLine("  bevoegdheid {0} {1:dd-MM-yyyy} t/m {2:dd-MM-yyyy}", b.SoortBevoegdheidKeurmeester, b.BegindatumBevoegdheidKeurmeester, b.EinddatumBevoegdheidKeurmeester)
            Next
            ' The second lookup, with PIN 9999, is only printed. Its returned object is not used.
            Keurmeester(rdw, k.P, "9999")
        Next
    End Sub

    ''' <summary>J028-6 [RDC|VWE|A2SP]: changes the address of inspector 123456, then the PIN to 5678 and back to 1234.</summary>
    Public Shared Sub J028_6(args As String())
        Dim rdw = RdwDiensten(args)
        For Each k In RdwKeuze(args)
            Console.WriteLine("=== {0}", k.Naam)
            Dim adres As New dataEKIAPK_wijzigenAdresKeurmeester
            With adres.Aanvraag
                ' The address change authenticates with PIN 1234. It must run before the PIN
                ' changes below, which leave 1234 in place only when both succeed.
                .RDCNummer = RdwKlant : .PasnummerKeurmeester = "123456" : .PincodeKeurmeester = "1234" : .EMailAdres = "j.devries@example.nl" : .MobielNummer = "0698765432"
                .AdresKeurmeester.Straat = "Nieuwe Gracht" : .AdresKeurmeester.Huisnummer = "21" : .AdresKeurmeester.Postcode = "3512LC" : .AdresKeurmeester.Woonplaats = "Utrecht"
                .CorrespondentieAdresKeurmeester.Straat = "Postbus" : .CorrespondentieAdresKeurmeester.Huisnummer = "100" : .CorrespondentieAdresKeurmeester.Postcode = "3500AA" : .CorrespondentieAdresKeurmeester.Woonplaats = "Utrecht"
            End With
            RdwToon("adres keurmeester wijzigen", rdw.dienstEKIAPK_wijzigenAdresKeurmeester(adres, k.P, RdwUser, RdwPassword), adres.Antwoord, "RDWMelding")
            ' Each step's current PIN is the previous step's new PIN: 1234 becomes 5678, then 5678
            ' becomes 1234 again. This ends on 1234, which the lookup below and later runs expect.
            For Each pins In {("1234", "5678"), ("5678", "1234")}
                Dim pin As New dataEKIAPK_wijzigenPincode
                pin.Aanvraag.RDCNummer = RdwKlant : pin.Aanvraag.PasnummerKeurmeester = "123456" : pin.Aanvraag.WachtwoordActueel = pins.Item1 : pin.Aanvraag.WachtwoordNieuw = pins.Item2
                RdwToon($"pincode {pins.Item1} -> {pins.Item2}", rdw.dienstEKIAPK_wijzigenPincode(pin, k.P, RdwUser, RdwPassword), pin.Antwoord, "RDWMelding")
            Next
            ' Reads the inspector back with PIN 1234, to show the address as it now stands after
            ' the change.
            Dim data = Keurmeester(rdw, k.P, "1234")
            Console.WriteLine("  adres nu: {0} {1}, {2} {3}", data.Antwoord.AdresKeurmeester.Straat, data.Antwoord.AdresKeurmeester.Huisnummer, data.Antwoord.AdresKeurmeester.Postcode, data.Antwoord.AdresKeurmeester.Woonplaats)
        Next
    End Sub

    ''' <summary>J028-7 [RDC|VWE|A2SP]: looks up inspection body K1234 and the unknown K9999.</summary>
    Public Shared Sub J028_7(args As String())
        Dim rdw = RdwDiensten(args)
        For Each k In RdwKeuze(args)
            ' The configured KI number comes first, then K9999 as a number the summary calls
            ' unknown.
            For Each ki In {RdwKi, "K9999"}
                Dim data As New dataEKIAPK_opvragenKeuringsinstantie
                data.Aanvraag.RDCNummer = RdwKlant : data.Aanvraag.KINummer = ki
                RdwToon($"{k.Naam} keuringsinstantie {ki}", rdw.dienstEKIAPK_opvragenKeuringsinstantie(data, k.P, RdwUser, RdwPassword), data.Antwoord, "NaamKeuringsinstantie")
                For Each e In data.Antwoord.Erkenningen
                    ' StatusCusumstandOK prints as "in orde" when True, and "gevarenzone"
                    ' otherwise.
                    Console.WriteLine("  erkenning {0} status {1} cusum {2} ({3})", e.SoortErkenningKeuringsinstantie, e.StatusErkenningKeuringsinstantie, e.CusumstandKeuringsinstantie, If(e.StatusCusumstandOK, "in orde", "gevarenzone"))
                Next
            Next
        Next
    End Sub

    ''' <summary>J028-8 [RDC|VWE]: NAP odometer readings: a plausible one and a lower one (trend break) per provider.</summary>
    Public Shared Sub J028_8(args As String())
        Dim rdw = RdwDiensten(args)
        ' A2SP is filtered out even when named. Passing only A2SP therefore runs nothing in this
        ' job.
        For Each k In RdwKeuze(args).Where(Function(x) x.P <> RDW_Provider.A2SP)
            ' Each provider gets its own plates. RDC gets 61ZXN8 at 95000 and HX404T at 50000. VWE
            ' gets VGK23B at 175000 and KLM019 at 1000.
            For Each stand In If(k.P = RDW_Provider.RDC, {("61ZXN8", 95000), ("HX404T", 50000)}, {("VGK23B", 175000), ("KLM019", 1000)})
                Dim data As New dataNAP_opvoerenKilometerstand
                ' The reading is sent as a string. Integer ToString gives plain digits without
                ' group separators; for example, 95000 becomes "95000".
                data.Aanvraag.RDCNummer = RdwKlant : data.Aanvraag.Kenteken = stand.Item1 : data.Aanvraag.Kilometerstand = stand.Item2.ToString()
                RdwToon($"{k.Naam} NAP {stand.Item1} {stand.Item2} km", rdw.dienstNAP_opvoerenKilometerstand(data, k.P, RdwUser, RdwPassword), data.Antwoord, "ReturnCode", "Trendbreuk")
            Next
        Next
    End Sub

    ''' <summary>J028-9: NAP judgement (RDC) of 61ZXN8 with a higher and a lower reading, and of an unknown plate.</summary>
    Public Shared Sub J028_9(args As String())
        Dim rdw = RdwDiensten(args)
        ' Only RDC is called here, so RdwKeuze is not used and provider arguments have no effect.
        ' Unlike the other requests, no RDCNummer is set.
        For Each stand In {("61ZXN8", 120000), ("61ZXN8", 50000), ("ZZ999Z", 1000)}
            Dim data As New dataNAP_opvragenNAPBepaling
            data.Aanvraag.Kenteken = stand.Item1 : data.Aanvraag.Kilometerstand = stand.Item2.ToString()
            RdwToon($"RDC NAP-oordeel {stand.Item1} {stand.Item2} km", rdw.dienstNAP_opvragenNAPBepaling(data, RDW_Provider.RDC, RdwUser, RdwPassword), data.Antwoord, "NAPStatus", "Merk", "Model")
        Next
    End Sub

    ''' <summary>J028-10 [RDC|VWE|A2SP]: OKR readings at maintenance: a plausible one on KLM020 and a lower one on 61ZXN8 (damage repair) per provider.</summary>
    Public Shared Sub J028_10(args As String())
        Dim rdw = RdwDiensten(args)
        For Each k In RdwKeuze(args)
            ' KLM020's reading rises with the provider's index: 171000 for RDC, 172000 for VWE and
            ' 173000 for A2SP. Each provider in one run therefore reports a higher reading than
            ' the one before. 61ZXN8 is always sent at 1000 with source code SCH.
            For Each stand In {("KLM020", 171000 + 1000 * Array.IndexOf(RdwProviders, k), RDW_OKRBroncode.ROB), ("61ZXN8", 1000, RDW_OKRBroncode.SCH)}
                Dim data As New dataOKR_opvoerenTellerstandOnderhoud
                With data.Aanvraag
                    ' The company number "12345" is the same one used for every ORX request.
                    ' KentekenFormaat is sent empty.
                    .RDCNummer = RdwKlant : .RDWBedrijfsnummer = "12345" : .Kenteken = stand.Item1 : .KentekenFormaat = "" : .Tellerstand = stand.Item2
                    .TellerEenheid = RDW_TellerstandEenheid.Kilometer : .Broncode = stand.Item3 : .DatumTijdRegistratie = Date.Now
                End With
                RdwToon($"{k.Naam} OKR {stand.Item1} {stand.Item2} km", rdw.dienstOKR_opvoerenTellerstandOnderhoud(data, k.P, RdwUser, RdwPassword), data.Antwoord, "RDWMelding")
            Next
        Next
    End Sub

    ''' <summary>
    ''' Each call builds a new exporter, so the export-plate and export-declaration requests do not
    ''' share one object.
    ''' </summary>
    Private Shared Function Exporteur() As RDW_Exporteur
        Return New RDW_Exporteur With {.VoornaamExporteur = "Karel", .AchternaamExporteur = "Janssens", .GeboorteDatum = New Date(1970, 3, 3), .SoortLegitimatie = RDW_SoortLegitimatie.P,
            .NummerLegitimatie = "EH1234567", .LandVanHerkomstLegitimatie = "BEL", .PlaatsVanHerkomstLegitimatie = "Antwerpen", .DatumLegitimatie = New Date(2020, 1, 1),
            .AdresExporteur = New RDW_Adres With {.Straat = "Meir", .Huisnummer = "10", .Postcode = "2000", .Woonplaats = "Antwerpen", .Landcode = "B"}}
    End Function

    ''' <summary>J028-11 [RDC|VWE|A2SP]: per provider scraps one vehicle (indemnity), requests an export plate for a second and an export declaration for a third (KLM001-009).</summary>
    Public Shared Sub J028_11(args As String())
        Dim rdw = RdwDiensten(args)
        For Each k In RdwKeuze(args)
            ' Three plates per provider: i is 0 for RDC, 3 for VWE and 6 for A2SP. With the ":000"
            ' format, VWE uses KLM004, KLM005 and KLM006, with meldcodes 5004, 5005 and 5006.
            Dim i = Array.IndexOf(RdwProviders, k) * 3
            Dim sloop As New dataORX_aanvragenAutodemontage
            With sloop.Aanvraag
                .RDCNummer = RdwKlant : .RDWBedrijfsnummer = "12345" : .Kenteken = $"KLM{i + 1:000}" : .Meldcode = $"{5001 + i}" : .AantalIngeleverdeKentekenplaten = 2
                .Tellerstand = 190000 : .TellerEenheid = RDW_TellerstandEenheid.Kilometer
            End With
            ' The title takes the plate from the request, not the answer, so it is filled even
            ' when the call fails.
            RdwToon($"{k.Naam} autodemontage {sloop.Aanvraag.Kenteken}", rdw.dienstORX_aanvragenAutodemontage(sloop, k.P, RdwUser, RdwPassword), sloop.Antwoord, "Kenteken", "RDWMelding", "ToelichtingVrijwaringsbewijs")
            Dim ek As New dataORX_aanvragenExportKenteken
            With ek.Aanvraag
                .RDCNummer = RdwKlant : .RDWBedrijfsnummer = "12345" : .Kenteken = $"KLM{i + 2:000}" : .Meldcode = $"{5002 + i}" : .Exporteur = Exporteur()
                .Tellerstand = 191000 : .TellerEenheid = RDW_TellerstandEenheid.Kilometer
            End With
            ' The export-plate answer holds a PDF field, which RdwToon summarises by size rather
            ' than printing in full.
            RdwToon($"{k.Naam} exportkenteken {ek.Aanvraag.Kenteken}", rdw.dienstORX_aanvragenExportKenteken(ek, k.P, RdwUser, RdwPassword), ek.Antwoord, "Kenteken", "VervaldatumExportKenteken", "ExportKentekenBewijsPdf", "RDWMelding")
            Dim ev As New dataORX_aanvragenExportVerklaring
            With ev.Aanvraag
                .RDCNummer = RdwKlant : .RDWBedrijfsnummer = "12345" : .Kenteken = $"KLM{i + 3:000}" : .Meldcode = $"{5003 + i}" : .Exporteur = Exporteur()
                .Tellerstand = 192000 : .TellerEenheid = RDW_TellerstandEenheid.Kilometer
            End With
            ' The same field names as for the export plate are read here from the
            ' export-declaration answer. Each must exist on that answer type.
            RdwToon($"{k.Naam} exportverklaring {ev.Aanvraag.Kenteken}", rdw.dienstORX_aanvragenExportVerklaring(ev, k.P, RdwUser, RdwPassword), ev.Antwoord, "Kenteken", "VervaldatumExportKenteken", "ExportKentekenBewijsPdf", "RDWMelding")
        Next
    End Sub

    ''' <summary>
    ''' Shared by J028_12, J028_13 and J028_14. It returns the request object so the caller can pass
    ''' referentieidhen, from the answer, on to the certificate requests.
    ''' </summary>
    Private Shared Function InVoorraad(rdw As Diensten, provider As RDW_Provider, kenteken As String, meldcode As String, stand As Integer) As dataORX_opnemenInBedrijfsvoorraad
        Dim data As New dataORX_opnemenInBedrijfsvoorraad
        With data.Aanvraag
            .RDCNummer = RdwKlant : .RDWBedrijfsnummer = "12345" : .Kenteken = kenteken : .Meldcode = meldcode : .Tellerstand = stand : .TellerEenheid = RDW_TellerstandEenheid.Kilometer
        End With
        ' "referentieidhen" is spelled in lower case to match the answer property, because
        ' RdwToon's reflection lookup is case-sensitive.
        RdwToon($"opnemen in bedrijfsvoorraad {kenteken}", rdw.dienstORX_opnemenInBedrijfsvoorraad(data, provider, RdwUser, RdwPassword), data.Antwoord, "Kenteken", "RDWMelding", "referentieidhen", "ToelichtingVrijwaringsbewijs")
        Return data
    End Function

    ''' <summary>J028-12 [RDC|VWE|A2SP]: per provider takes a vehicle into company stock (KLM010-012), fetches the stock certificate and the stock status; HX404T (awaiting inspection) is refused.</summary>
    Public Shared Sub J028_12(args As String())
        Dim rdw = RdwDiensten(args)
        For Each k In RdwKeuze(args)
            Console.WriteLine("=== {0}", k.Naam)
            ' One plate per provider, from KLM010 to KLM012, with meldcode 5010 + i. For example,
            ' A2SP uses KLM012 and 5012.
            Dim i = Array.IndexOf(RdwProviders, k), kenteken = $"KLM{10 + i:000}"
            Dim voorraad = InVoorraad(rdw, k.P, kenteken, $"{5010 + i}", 200000)
            Dim bewijs As New dataORX_opvragenBedrijfsvoorraadbewijs
            With bewijs.Aanvraag
                ' The certificate request carries the reference from the intake answer, so it only
                ' refers to something if the intake above succeeded.
                .RDCNummer = RdwKlant : .RDWBedrijfsnummer = "12345" : .Kenteken = kenteken : .Referentieidhen = voorraad.Antwoord.referentieidhen
            End With
            RdwToon("bedrijfsvoorraadbewijs", rdw.dienstORX_opvragenBedrijfsvoorraadbewijs(bewijs, k.P, RdwUser, RdwPassword), bewijs.Antwoord, "BedrijfsvoorraadbewijsPdf")
            Dim status As New dataORX_opvragenVoorraadstatus
            ' The stock status request sends only the company number and plate.
            status.Aanvraag.RDWBedrijfsnummer = "12345" : status.Aanvraag.Kenteken = kenteken
            RdwToon("voorraadstatus", rdw.dienstORX_opvragenVoorraadstatus(status, k.P, RdwUser, RdwPassword), status.Antwoord, "Melding", "VoorraadOptiecode", "VoorraadOptietekst")
            ' HX404T is offered for stock in every provider iteration. The result is only printed.
            InVoorraad(rdw, k.P, "HX404T", "1122", 99000)
        Next
    End Sub

    ''' <summary>J028-13 [RDC|VWE|A2SP]: indemnity certificate after taking a vehicle into stock (KLM013-015); WOK status of HX404T and 61ZXN8 (RDC).</summary>
    Public Shared Sub J028_13(args As String())
        Dim rdw = RdwDiensten(args)
        For Each k In RdwKeuze(args)
            Console.WriteLine("=== {0}", k.Naam)
            ' One plate per provider, from KLM013 to KLM015, with meldcode 5013 + i. Each is taken
            ' into stock first, because the certificate request needs that intake's reference.
            Dim i = Array.IndexOf(RdwProviders, k), kenteken = $"KLM{13 + i:000}"
            Dim voorraad = InVoorraad(rdw, k.P, kenteken, $"{5013 + i}", 201000)
            Dim vwb As New dataORX_opvragenVrijwaringsbewijs
            With vwb.Aanvraag
                .RDCNummer = RdwKlant : .RDWBedrijfsnummer = "12345" : .Kenteken = kenteken : .Referentieidhen = voorraad.Antwoord.referentieidhen
            End With
            RdwToon("vrijwaringsbewijs", rdw.dienstORX_opvragenVrijwaringsbewijs(vwb, k.P, RdwUser, RdwPassword), vwb.Antwoord, "Kenteken", "VrijwaringsbewijsPdf")
        Next
        ' The WOK status check runs once after the provider loop, always on RDC, whichever
        ' providers were selected.
        For Each kenteken In {"HX404T", "61ZXN8"}
            Dim wok As New dataORX_opvragenWokstatus
            wok.Aanvraag.Kenteken = kenteken
            RdwToon($"RDC WOK-status {kenteken}", rdw.dienstORX_opvragenWokstatus(wok, RDW_Provider.RDC, RdwUser, RdwPassword), wok.Antwoord, "Wokstatus")
        Next
    End Sub

    ''' <summary>J028-14 [RDC|VWE|A2SP]: takes a vehicle into stock (KLM016-018), records its sale to company 67890 and withdraws the sale (twice: the second is refused).</summary>
    Public Shared Sub J028_14(args As String())
        Dim rdw = RdwDiensten(args)
        For Each k In RdwKeuze(args)
            Console.WriteLine("=== {0}", k.Naam)
            ' One plate per provider, from KLM016 to KLM018, with meldcode 5016 + i. The meldcode
            ' is kept because both the sale and its withdrawal must repeat it.
            Dim i = Array.IndexOf(RdwProviders, k), kenteken = $"KLM{16 + i:000}", meldcode = $"{5016 + i}"
            InVoorraad(rdw, k.P, kenteken, meldcode, 202000)
            Dim verkoop As New dataORX_invoerenVerkoop
            With verkoop.Aanvraag
                ' The seller here is the number 12345, the same value the intake sent as the
                ' string RDWBedrijfsnummer. The sale's reading of 202010 is ten kilometres above
                ' the intake's 202000.
                .RDCNummer = RdwKlant : .Kenteken = kenteken : .Meldcode = meldcode : .BedrijfsnummerVerkoper = 12345 : .BedrijfsnummerAankoper = 67890
                .Tellerstand = 202010 : .TellerEenheid = RDW_TellerstandEenheid.Kilometer
            End With
            RdwToon($"verkoop {kenteken} aan 67890", rdw.dienstORX_invoerenVerkoop(verkoop, k.P, RdwUser, RdwPassword), verkoop.Antwoord, "BedrijfsnummerAankoper", "Melding", "TellerrapportPdf")
            Dim intrekken As New dataORX_intrekkenVerkoop
            With intrekken.Aanvraag
                ' The withdrawal names the sale through the Referentie from the sale's answer.
                .RDCNummer = RdwKlant : .Kenteken = kenteken : .Meldcode = meldcode : .BedrijfsnummerVerkoper = 12345 : .Referentie = verkoop.Antwoord.Referentie
            End With
            RdwToon($"verkoop {kenteken} intrekken", rdw.dienstORX_intrekkenVerkoop(intrekken, k.P, RdwUser, RdwPassword), intrekken.Antwoord, "Melding")
            ' The same request object is sent a second time, unchanged, to show the answer for a
            ' sale that was already withdrawn.
            RdwToon("nogmaals intrekken", rdw.dienstORX_intrekkenVerkoop(intrekken, k.P, RdwUser, RdwPassword), intrekken.Antwoord, "Melding")
        Next
    End Sub

    ''' <summary>J028-15 [RDC|VWE]: the rest-BPM of 61ZXN8 and VGK23B today and of 61ZXN8 on its first registration date.</summary>
    Public Shared Sub J028_15(args As String())
        Dim rdw = RdwDiensten(args)
        ' A2SP is filtered out, so only RDC and VWE are asked for BPM.
        For Each k In RdwKeuze(args).Where(Function(x) x.P <> RDW_Provider.A2SP)
            ' The third request repeats 61ZXN8 with a fixed past date as Inruildatum, instead of
            ' today.
            For Each v In {("61ZXN8", "4321", Date.Today), ("VGK23B", "7788", Date.Today), ("61ZXN8", "4321", New Date(2018, 3, 15))}
                Dim data As New dataBPM
                data.Aanvraag.RDCNummer = RdwKlant : data.Aanvraag.Kenteken = v.Item1 : data.Aanvraag.Meldcode = v.Item2 : data.Aanvraag.Inruildatum = v.Item3
                RdwToon($"{k.Naam} BPM {v.Item1} op {v.Item3:dd-MM-yyyy}", rdw.dienstBPM(data, k.P, RdwUser, RdwPassword), data.Antwoord, "Kenteken", "OpenstaandBPMBedrag")
            Next
        Next
    End Sub

    ''' <summary>J028-16 [RDC|A2SP]: driving-licence checks: valid, wrong birth date, licence not valid.</summary>
    Public Shared Sub J028_16(args As String())
        Dim rdw = RdwDiensten(args)
        ' VWE is filtered out, so only RDC and A2SP run the licence check.
        For Each k In RdwKeuze(args).Where(Function(x) x.P <> RDW_Provider.VWE)
            ' The first two checks differ only by one day in the birth date, so the second one
            ' tests a mismatch for an otherwise identical licence number.
            For Each rb In {("5012345678", New Date(1980, 5, 17)), ("5012345678", New Date(1980, 5, 18)), ("4098765432", New Date(1975, 11, 2))}
                Dim data As New dataDVS
                data.Aanvraag.RDCNummer = RdwKlant : data.Aanvraag.Rijbewijsnummer = rb.Item1 : data.Aanvraag.Geboortedatum = rb.Item2
                RdwToon($"{k.Naam} rijbewijs {rb.Item1} geboren {rb.Item2:dd-MM-yyyy}", rdw.dienstDVS(data, k.P, RdwUser, RdwPassword), data.Antwoord, "RijbewijsGeldig")
            Next
        Next
    End Sub

    ''' <summary>
    ''' The ROB settings are set on the Diensten instance, not passed per call, because the ROB
    ''' service methods take neither a provider nor credentials. Each ROB job builds its own
    ''' instance, so a change such as clearing the bearer stays within that job.
    ''' </summary>
    Private Shared Function Rob(args As String()) As Diensten
        Dim rdw = RdwDiensten(args)
        rdw.ROB_Bearer = "rob-token-12345" : rdw.ROB_Klantnummer = 12345 : rdw.ROB_Contactpersoon = "J. de Vries" : rdw.ROB_ContactTelefoonnummer = "0101234567"
        Return rdw
    End Function

    Private Shared Sub RobToon(titel As String, ok As Boolean, fout As String, rob As ROB_ErrorResponse)
        ' Every part of the error response is read through null-conditionals, so a missing
        ' response or error list prints as blanks. Only the first error's code and description are
        ' shown.
        Console.WriteLine("--- {0}: {1}", titel, If(ok, "OK", $"FOUT {fout} {rob?.status} {rob?.errors?.FirstOrDefault()?.code} {rob?.errors?.FirstOrDefault()?.description}"))
    End Sub

    ''' <summary>J028-17: ROB-net service requests: the list, one request, a new draft request read back, an unknown request and a call without bearer token.</summary>
    Public Shared Sub J028_17(args As String())
        Dim rdw = Rob(args)
        Dim lijst = rdw.dienstROB_EF_GetServiceRequests_V2()
        RobToon("servicerequests", lijst.IsOK, lijst.ErrorMessage, lijst.ROB_ErrorResponse)
        For Each v In lijst.Data.serviceRequests
            ' invoicing?. prints an empty amount for requests that have no invoicing block.
            Console.WriteLine("  {0} {1} {2} werkorder {3} status {4} goedgekeurd {5:0.00}", v.serviceRequestNumber, v.id, v.licensePlate, v.workOrderNumber, v.status, v.invoicing?.totalAmountApproved)
        Next
        ' Indexing with (0) requires the list call to have returned at least one request. The id
        ' of that first entry is used for the single fetch.
        Dim een = rdw.dienstROB_EF_GetServiceRequest_V2(lijst.Data.serviceRequests(0).id)
        RobToon("servicerequest " & lijst.Data.serviceRequests(0).serviceRequestNumber, een.IsOK, een.ErrorMessage, een.ROB_ErrorResponse)
        ' Lists each component of the fetched request, with its code, operation, reason and price.
        For Each c In een.Data.data.components
            Console.WriteLine("  onderdeel {0} {1} / {2} / {3}: {4:0.00}", c.rob.code, c.rob.description, c.operation.description, c.reason.description, c.price)
        Next
        ' The plate is given in lower case with hyphens. The other arguments are the work order,
        ' meldcode 1122, reading 99500, tomorrow's date, the number 2 and a remark.
        Dim nieuw = rdw.dienstROB_EF_AddDraftServiceRequest_V2("WO-2025-0042", "hx-404-t", "1122", 99500, Date.Today.AddDays(1), 2, "Kilometerstand doorgeven")
        RobToon("nieuwe concept-aanvraag", nieuw.IsOK, nieuw.ErrorMessage, nieuw.ROB_ErrorResponse)
        ' The id from the creation answer is used to read the new draft back, so this step depends
        ' on the creation having returned data.
        Dim terug = rdw.dienstROB_EF_GetServiceRequest_V2(nieuw.Data.data.id)
        RobToon("teruggelezen " & nieuw.Data.data.id, terug.IsOK, terug.ErrorMessage, terug.ROB_ErrorResponse)
        ' Reads components(0), which requires the draft read back to hold at least one component.
        Console.WriteLine("  status {0}, kenteken {1}, werkorder {2}, opmerking {3}, contact {4}, {5} = {6}", terug.Data.data.status, terug.Data.data.licensePlate, terug.Data.data.appointment.workOrderNumber,
                          terug.Data.data.remarks.supplier, terug.Data.data.appointment.contact.name, terug.Data.data.components(0).rob.description, terug.Data.data.components(0).value)
        Dim onbekend = rdw.dienstROB_EF_GetServiceRequest_V2("bestaat-niet")
        RobToon("onbekende aanvraag", onbekend.IsOK, onbekend.ErrorMessage, onbekend.ROB_ErrorResponse)
        ' The bearer is cleared only at the end, so that every earlier call in this job still
        ' carries the token.
        rdw.ROB_Bearer = ""
        Dim zonder = rdw.dienstROB_EF_GetServiceRequests_V2()
        RobToon("zonder token", zonder.IsOK, zonder.ErrorMessage, zonder.ROB_ErrorResponse)
    End Sub

    ''' <summary>J028-18: ROB-net invoices: the approved request (WO-2024-0815) in two parts with an attempt in between that exceeds what is left; the request not yet approved is refused.</summary>
    Public Shared Sub J028_18(args As String())
        Dim rdw = Rob(args)
        ' Draft requests are skipped; the summary says the not-yet-approved request is the one
        ' refused.
        For Each v In rdw.dienstROB_EF_GetServiceRequests_V2().Data.serviceRequests.Where(Function(x) x.status <> "draft")
            Dim goedgekeurd = v.invoicing.totalAmountApproved
            ' An approved request gets three attempts: 210, the full approved amount, and then the
            ' remainder. For example, with 500 approved that means 210, then 500, which is more
            ' than the 290 left, then 290. Any other status gets one attempt for the full amount.
            For Each bedrag In If(v.status = "approved", {210D, goedgekeurd, goedgekeurd - 210D}, {goedgekeurd})
                ' The invoice number ends in the amount rounded to whole units, so each attempt
                ' gets its own number. For example, 210 gives "F<number>-210".
                Dim factuur As New ROB_ServiceCreateInvoiceData With {.RequestId = v.id, .Factuurnummer = $"F{v.serviceRequestNumber}-{bedrag:0}", .Factuurdatum = Date.Today, .LeveranciersROBNummer = "12345",
                    .KvkNummerLeverancier = "12345678", .BTWNummerLeverancier = "NL001234567B01", .IBANLeverancier = "NL91ABNA0417164300", .BICLeverancier = "ABNANL2A",
                    .TotaalBedragFactuurExBTW = bedrag, .TotaalBedragBTW = Math.Round(bedrag * 0.21D, 2)}
                ' The total including VAT is set after the initializer, because it is the sum of
                ' two values set inside it; for example, 210 + 44.10 = 254.10.
                factuur.TotaalBedragFactuurInBTW = factuur.TotaalBedragFactuurExBTW + factuur.TotaalBedragBTW
                factuur.NAWGegevens = New ROB_NAW With {.Bedrijfsnaam = "GARAGE DE VRIES B.V.", .Straat = "Industrieweg", .Huisnummer = 5, .Postcode = "5678CD", .Woonplaats = "Werkdorp"}
                ' A single VAT row at 21 percent. Its base is the amount excluding VAT and its
                ' total is the amount including VAT, so the row matches the invoice totals.
                factuur.BTWRegels.Add(New ROB_ServiceCreateInvoiceData.cBTW With {.Percentage = 21, .Grondslag = factuur.TotaalBedragFactuurExBTW, .TotaalBedrag = factuur.TotaalBedragFactuurInBTW})
                Dim r = rdw.dienstROB_EF_CreateInvoiceServiceRequest_V2(factuur)
                RobToon($"factuur {factuur.Factuurnummer} ({bedrag:0.00} excl. btw) voor {v.licensePlate}", r.IsOK, r.ErrorMessage, r.ROB_ErrorResponse)
                If r.IsOK Then Console.WriteLine("  factuur-id {0}", r.Data.id)
            Next
        Next
        ' The list is fetched again after invoicing, so the printed statuses and amounts still to
        ' invoice reflect the attempts above.
        For Each v In rdw.dienstROB_EF_GetServiceRequests_V2().Data.serviceRequests
            Console.WriteLine("  {0} {1}: status {2}, facturatie {3}, nog te factureren {4:0.00}", v.serviceRequestNumber, v.licensePlate, v.status, v.invoicing.status, v.invoicing.totalAmountToInvoice)
        Next
    End Sub

    ''' <summary>J028-19 [connection string]: the APK defect catalogue from RDC saved in the database, loaded back as a tree, searched ("rem", passenger car, approval) and one defect looked up.</summary>
    Public Shared Sub J028_19(args As String())
        ' The first argument containing "=" is taken as the connection string. When there is none,
        ' FirstOrDefault gives Nothing and If falls back to the EasyWork setting.
        Dim conn = If(args.FirstOrDefault(Function(a) a.Contains("=")), Setting("EasyWork"))
        Dim data As New dataEKIAPK_OpvragenTechnischeControlepunten
        data.Aanvraag.RDCNummer = RdwKlant : data.Aanvraag.KINummer = RdwKi
        ' The catalogue is always fetched from RDC, with no update date set, so the request
        ' carries the property's default value.
        Dim r = RdwDiensten(args).dienstEKIAPK_OpvragenTechnischeControlepunten(data, RDW_Provider.RDC, RdwUser, RdwPassword)
        Console.WriteLine("gebrekenlijst RDC: {0}, {1} knopen", If(r.OK, "OK", r.Message), data.Antwoord.APKGebreken.Count)
        Dim service As New ApkGebrekService(conn)
        ' The nodes just fetched are stored through ApkGebrekService and then loaded back from the
        ' database. Counting the loaded tree shows what the round trip kept.
        service.BewaarGebreken(data.Antwoord.APKGebreken)
        Dim boom = service.GetGebrekTreeFromDb()
        ' Nodes that carry GebrekInfo are counted as defects. The rest are counted only as nodes.
        Console.WriteLine("uit de database: {0} knopen, {1} gebreken", boom.Count, boom.Where(Function(n) n.GebrekInfo IsNot Nothing).Count())
        ' The search passes the passenger-car vehicle kind, True, today's date and "rem".
        For Each n In service.SearchGebrekTree(boom, ApkGebrekVoertuigsoort.Personenauto, True, Date.Today, "rem")
            Console.WriteLine("  zoek 'rem': {0} {1}{2}", n.NodeId, n.Omschrijving, If(n.GebrekInfo Is Nothing, "", $" [code {n.GebrekInfo.Code}, bij goedkeur {n.GebrekInfo.ActieBijGoedkeur}]"))
        Next
        Dim info = service.GetGebrekInfo("205")
        ' The null-conditionals print blanks when code 205 is not found in the stored catalogue.
        Console.WriteLine("gebrek 205: {0}, artikel {1}, voertuigsoorten {2}, bij afkeur {3}", info?.Omschrijving, info?.Artikelnummer, info?.Voertuigsoorten, info?.ActieBijAfkeur)
    End Sub

    ''' <summary>J028-20 [connection string]: RDW settings (a RdcVast row is inserted), the services active per provider, DienstenDirect with those settings (BPM, OKR and the NAPXML check) and the call log.</summary>
    Public Shared Sub J028_20(args As String())
        Dim conn = If(args.FirstOrDefault(Function(a) a.Contains("=")), Setting("EasyWork"))
        ' The positional parameters @p0 to @p16 take the 17 values below in order. The allowed
        ' providers are RDC, VWE and A2SP combined with Or and stored as an integer, and the
        ' preference is RDC alone. The update date is set to yesterday. Each run inserts another
        ' RdcVast row.
        Dim insert = Prinevia.QuickORM.ExtSqlCommand.CreateWithParams("INSERT INTO RdcVast (Rdc_ProviderAllowed, Rdc_ProviderPreference, Rdc_Deelnemersnr, Rdc_Gateway_Username, Rdc_Gateway_Password, " &
            "Rdc_VWE_UserName, Rdc_VWE_UserNumber, Rdc_VWE_UserPassword, Rdc_A2SP_UserName, Rdc_A2SP_UserNumber, Rdc_A2SP_UserPassword, Rdc_BedrijfsnrOrb, Rdc_KeuringsInstantienr, Rdc_CertificateName, " &
            "Rdc_DatumBijgewerkt, Rdc_DatumWijzWachtw, Rdc_ROB_Bearer) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16)",
            CInt(RDW_Provider.RDC Or RDW_Provider.VWE Or RDW_Provider.A2SP), CInt(RDW_Provider.RDC), RdwKlant, RdwUser, RdwPassword, RdwUser, RdwKlant, RdwPassword, RdwUser, RdwKlant, RdwPassword,
            "12345", "k1234", "RDW Diensten", Date.Today.AddDays(-1), New Date(2025, 1, 1), "rob-token-12345")
        insert.ConnectionString = conn
        insert.ExecuteNonQuery()
        ' cRDWVast reads the settings through the connection string.
        Dim vast As New cRDWVast(conn)
        Console.WriteLine("RdcVast: actief {0}, toegestaan {1}, voorkeur {2}, RDC {3}/{4}, VWE {5} ({6}), A2SP {7}, KI {8}, bedrijf {9}, moet bijwerken {10}",
                          vast.Actief, CInt(vast.ProvidersAllowed), vast.ProviderPreference, vast.RDC_Gateway_Username, vast.RDC_Deelnemersnr, vast.VWE_UserName, vast.VWE_UserNumber, vast.A2SP_UserName,
                          vast.RDW_KeuringsInstantienr, vast.RDW_BedrijfsnrOrb, vast.MoetUpdaten)
        ' After SetUpdated, a new cRDWVast is read so that MoetUpdaten shows the stored state
        ' rather than this instance's fields.
        vast.SetUpdated()
        Console.WriteLine("na SetUpdated: moet bijwerken {0}", New cRDWVast(conn).MoetUpdaten)
        Dim rdw = RdwDiensten(args)
        For Each k In RdwProviders
            Console.WriteLine("actieve diensten {0}: {1}", k.Naam, rdw.GetActieveDienstenVoorProvider(k.P))
        Next
        Dim direct As New DienstenDirect(conn, IO.Path.GetTempPath())
        Dim bedrag As Decimal
        ' The amount comes back through the ByRef bedrag, and the Result only carries the status.
        Dim bpm = direct.GetBPM(Date.Today, "VGK23B", "7788", bedrag)
        Console.WriteLine("DienstenDirect BPM VGK23B: {0} {1:0.00}", If(bpm.OK, "OK", bpm.Message), bedrag)
        ' bedrag is passed again here, so the amount written to the log at the end is whatever
        ' this second call leaves in it.
        Console.WriteLine("DienstenDirect BPM met meldcode 12: {0}", direct.GetBPM(Date.Today, "VGK23B", "12", bedrag).Message)
        Dim okr = direct.OKR("KLM021", 172500, RDW_TellerstandEenheid.Kilometer, False, Date.Now)
        Console.WriteLine("DienstenDirect OKR KLM021: {0} {1} {2}", If(okr.Result.OK, "OK", okr.Result.Message), okr.Kenteken, okr.OpmerkingRDW)
        ' Inserts a NAPXML row for KLM021 with today's date, 172500 km, no counter replacement and
        ' EigenStand set to True. The checks below then have a stored reading to compare against.
        Dim nap = Prinevia.QuickORM.ExtSqlCommand.CreateWithParams("INSERT INTO NAPXML (nap_Kentekenverkort, nap_Datum, nap_Kilometerstand, nap_TellerVervangen, nap_EigenStand) VALUES (@p0, @p1, @p2, @p3, @p4)",
                                                                   "KLM021", Date.Today, 172500, False, True)
        nap.ConnectionString = conn
        nap.ExecuteNonQuery()
        ' The three checks use the stored reading with a hyphenated plate, a higher reading of
        ' 172600 and a reading of 0.
        Console.WriteLine("OKR al verstuurd: KLM-021 172500 {0}, 172600 {1}, 0 {2}", direct.checkOKRIsUpdated("KLM-021", 172500), direct.checkOKRIsUpdated("KLM021", 172600), direct.checkOKRIsUpdated("KLM021", 0))
        Dim logger As New DienstenLogger(conn)
        ' Writes one log entry directly through DienstenLogger, using the bedrag left by the BPM
        ' calls above.
        logger.LogDienst("BPM_opvragenBpmGegevens", "http://127.0.0.1:15080/bpm/2.0", "<opvragenBpmGegevens><Kenteken>61ZXN8</Kenteken></opvragenBpmGegevens>", $"<OpenstaandBPMBedrag>{bedrag}</OpenstaandBPMBedrag>", Date.Now)
        ' Reads back every RdwLog row, not only the one just written.
        For Each row As DataRow In New Prinevia.QuickORM.ExtSqlCommand("SELECT rdw_LogId, rdw_Dienst, rdw_Url, rdw_AntwoordXml FROM RdwLog", False, conn).GetDataTable().Rows
            Console.WriteLine("RdwLog {0}: {1} {2} {3}", row("rdw_LogId"), row("rdw_Dienst"), row("rdw_Url"), row("rdw_AntwoordXml"))
        Next
    End Sub

End Class
