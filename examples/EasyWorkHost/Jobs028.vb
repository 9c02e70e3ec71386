' Jobs of part 028 PrineviaRDW: each RDW service through Diensten, with each provider it offers, against the stand-ins of App.config.
Imports Prinevia.Generic
Imports Prinevia.RDW

Partial Public Class HostJobs

    Private Shared ReadOnly RdwProviders As (Naam As String, P As RDW_Provider)() = {("RDC", RDW_Provider.RDC), ("VWE", RDW_Provider.VWE), ("A2SP", RDW_Provider.A2SP)}
    Private Const RdwUser As String = "garage", RdwPassword As String = "geheim", RdwKlant As String = "4711", RdwKi As String = "K1234"

    ''' <summary>Diensten in production mode (args contain "test": test mode), logging to the temp folder.</summary>
    Private Shared Function RdwDiensten(args As String()) As Diensten
        Return New Diensten(args.Contains("test"), IO.Path.GetTempPath())
    End Function

    ''' <summary>The providers named in args (RDC, VWE, A2SP), or all.</summary>
    Private Shared Function RdwKeuze(args As String()) As (Naam As String, P As RDW_Provider)()
        Dim gekozen = RdwProviders.Where(Function(p) args.Contains(p.Naam, StringComparer.OrdinalIgnoreCase)).ToArray()
        Return If(gekozen.Length > 0, gekozen, RdwProviders)
    End Function

    ''' <summary>Prints the result, the named answer fields and AlleVelden.</summary>
    Private Shared Sub RdwToon(titel As String, r As Diensten.Result, antwoord As Object, ParamArray velden As String())
        Console.WriteLine("--- {0}: {1}", titel, If(r.OK, "OK", $"FOUT {r.Code}: {r.Message}"))
        For Each veld In velden
            Dim waarde = antwoord.GetType().GetProperty(veld).GetValue(antwoord)
            If TypeOf waarde Is Byte() Then waarde = $"PDF {CType(waarde, Byte()).Length} bytes, {Text.Encoding.ASCII.GetString(CType(waarde, Byte()), 0, 8)}"
            Console.WriteLine("  {0} = {1}", veld, waarde)
        Next
        Dim alle = TryCast(antwoord.GetType().GetProperty("AlleVelden")?.GetValue(antwoord), List(Of PropertyList))
        If alle IsNot Nothing Then
            For Each p In alle
                Console.WriteLine("    {0}: {1}", p.Name, p.Value)
            Next
        End If
    End Sub

    Private Shared Function Gebrek(actie As String, code As String, Optional aantal As Integer = 1, Optional toelichting As String = "") As RDW_VoertuigGebrek
        Return New RDW_VoertuigGebrek With {.GebrekActie = actie, .GebrekIdentificatie = code, .GebrekAantal = aantal, .GebrekToelichting = toelichting}
    End Function

    ''' <summary>J028-1 [RDC|VWE|A2SP] [test]: per provider a rejection of VGK23B, its approval after repair and an approval of 61ZXN8; a sample drawn on an approval is confirmed.</summary>
    Public Shared Sub J028_1(args As String())
        Dim rdw = RdwDiensten(args)
        For Each k In RdwKeuze(args)
            Dim provider = k.P
            Dim afkeur As New dataEKIAPK_MeldingAfkeuringAPK
            With afkeur.Aanvraag
                .RDCNummer = RdwKlant : .Kenteken = "VGK23B" : .Meldcode = "7788" : .KINummerMelding = RdwKi : .IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Licht
                .SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AL : .SoortMeldingKeuringsinstantie = RDW_SoortMeldingKeuringsinstantie.IB
                .Tellerstand = 160000 : .TellerEenheid = RDW_TellerstandEenheid.Kilometer : .PasnummerKeurmeester = "123456" : .PincodeKeurmeester = "1234"
                .VoertuigGebreken.Add(Gebrek("AFK", "205", 2, "remschijven voor"))
                .VoertuigGebreken.Add(Gebrek("AFK", "410", 1, "band linksvoor"))
            End With
            RdwToon($"{k.Naam} afkeuring VGK23B", rdw.dienstEKIAPK_MeldingAfkeuringAPK(afkeur, provider, RdwUser, RdwPassword), afkeur.Antwoord, "TransactiecodeErkenning", "MeldingsdatumKeuringsinstantie", "RDWMelding")

            For Each goed In {("VGK23B", "7788", 160010, Gebrek("REP", "205", 2, "remschijven vervangen")), ("61ZXN8", "4321", 90000, Gebrek("ADV", "AC1"))}
                Dim data As New dataEKIAPK_MeldingGoedkeuringAPK
                With data.Aanvraag
                    .RDCNummer = RdwKlant : .Kenteken = goed.Item1 : .Meldcode = goed.Item2 : .KINummerMelding = RdwKi : .IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Licht
                    .SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AL : .SoortMeldingKeuringsinstantie = RDW_SoortMeldingKeuringsinstantie.IB
                    .Tellerstand = goed.Item3 : .TellerEenheid = RDW_TellerstandEenheid.Kilometer : .PasnummerKeurmeester = "123456" : .PincodeKeurmeester = "1234"
                    .Klantreferentie = "WO-" & goed.Item1 : .VoertuigGebreken.Add(goed.Item4)
                    .AdresSteekproef = New RDW_Adres With {.Straat = "Industrieweg", .Huisnummer = "5", .Postcode = "5678CD", .Woonplaats = "Werkdorp"}
                    .SteekproefGegevens = New dataEKIAPK_MeldingGoedkeuringAPK.SteekproefGegevensClass With {.SteekproefKeuzeOmschrijving = "", .Letter = "", .Protocol = ""}
                End With
                Dim r = rdw.dienstEKIAPK_MeldingGoedkeuringAPK(data, provider, RdwUser, RdwPassword)
                RdwToon($"{k.Naam} goedkeuring {goed.Item1}", r, data.Antwoord, "TransactiecodeErkenning", "VervaldatumKeuring", "SteekproefKIIndicator", "EindeQuarantaineTijd", "RDWMelding")
                If r.OK AndAlso (data.Antwoord.SteekproefKIIndicator.GetValueOrDefault() OrElse data.Antwoord.EindeQuarantaineTijd <> Date.MinValue) Then
                    Dim steekproef As New dataEKIAPK_BevestigenSteekproef
                    With steekproef.Aanvraag
                        .RDCNummer = RdwKlant : .KINummerMelding = RdwKi : .Kenteken = goed.Item1 : .TransactieCodeErkenning = data.Antwoord.TransactiecodeErkenning
                        .BevestigingsDatum = Date.Today : .BevestigingsTijd = Date.Now
                    End With
                    RdwToon($"{k.Naam} steekproef bevestigen {goed.Item1}", rdw.dienstEKIAPK_BevestigenSteekproef(steekproef, provider, RdwUser, RdwPassword), steekproef.Antwoord, "SteekproefBevestigd")
                End If
            Next
        Next
    End Sub

End Class
