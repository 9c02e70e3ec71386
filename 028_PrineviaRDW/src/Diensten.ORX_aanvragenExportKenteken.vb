' Sends an export-registration request for a vehicle to one of three provider web services and
' copies the reply back into the caller's data object. The request is built from data.Aanvraag in
' a provider-specific shape. AddSecurityHeaders then prepares the service, and the call runs
' through a blocking thread helper. On success the reply fields are written into data.Antwoord,
' which is why data is passed ByRef, and a Result with OK set is returned. Each provider branch
' disposes its service in Finally, and every caught exception is turned into a Result by
' HandleException rather than rethrown.
Imports System.Web.Services.Protocols

Imports Prinevia.Common.StringFunctions

Imports Prinevia.Generic

Partial Public Class Diensten

#Region "RDC Diensten"
#Region "RDC Orx"

    ''' <summary>
    ''' Picks its branch by provider: RDC, VWE and A2SP are handled, and any other value falls
    ''' through the Select and returns the initial not-OK Result unchanged. username and password
    ''' feed AddSecurityHeaders in every branch, and VWE and A2SP also put them into the request
    ''' itself.
    ''' </summary>
    Public Function dienstORX_aanvragenExportKenteken(ByRef data As dataORX_aanvragenExportKenteken,
                                                      ByVal provider As RDW_Provider,
                                                      ByVal username As String, ByVal password As String) As Result
        ' Starts as a failure so that only an explicit OK = True, reached after a usable reply,
        ' marks success.
        Dim result As New Result(False)

        ' The outer Try catches failures while a request is being built, before any service
        ' exists. Examples are an Enum.Parse mismatch, or a Lamineercodes list that is Nothing
        ' when Count is read on it in the RDC branch.
        Try
            Select Case provider
                Case RDW_Provider.RDC

                    Dim vraag As New RDC.ORX.aanvragenExportKentekenbewijsHandelaarVraag
                    With data.Aanvraag
                        ' Exporteur
                        Dim exporteur As New RDC.ORX.Adres
                        exporteur.landcode = .Exporteur.AdresExporteur.Landcode.ToString()
                        ' The street passes through MaxLength with a limit of 24 in both the RDC
                        ' and VWE requests, while the A2SP call passes the street as it is.
                        exporteur.straat = MaxLength(.Exporteur.AdresExporteur.Straat, 24)
                        exporteur.woonplaats = .Exporteur.AdresExporteur.Woonplaats

                        Dim exp As New RDC.ORX.Exporteur
                        exp.adresExporteur = exporteur
                        exp.legitimatieLandVanHerkomst = .Exporteur.LandVanHerkomstLegitimatie.ToString
                        exp.naamExporteur = .Exporteur.NaamExporteur
                        exp.legitimatienummer = .Exporteur.NummerLegitimatie
                        ' The legitimation type is converted by name: its ToString must equal a
                        ' member name of RDC.ORX.Legitimatiesoort. Otherwise Enum.Parse throws
                        ' ArgumentException and the outer Catch returns the error.
                        exp.legitimatiesoort = CType([Enum].Parse(GetType(RDC.ORX.Legitimatiesoort), .Exporteur.SoortLegitimatie.ToString), RDC.ORX.Legitimatiesoort)
                        vraag.exporteur = exp

                        ' A Geen_Teller unit sends an empty GeenTeller element instead of a
                        ' reading, so this request sets either geenTeller or tellerstand, not
                        ' both.
                        If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                            vraag.geenTeller = New RDC.ORX.GeenTeller
                        Else
                            Dim teller As New RDC.ORX.Tellerstand
                            ' The unit is cast by its numeric value, not by name. The members of
                            ' RDW_TellerstandEenheid used here must therefore keep the same
                            ' underlying values as those of RDC.ORX.TellerstandEenheid.
                            teller.eenheid = CType(.TellerEenheid, RDC.ORX.TellerstandEenheid)
                            ' With XmlSerializer proxies an optional value element is only written
                            ' when its Specified flag is True; without this the unit would be left
                            ' out of the request.
                            teller.eenheidSpecified = True
                            teller.Value = .Tellerstand.ToString()
                            vraag.tellerstand = teller
                        End If

                        ' Item holds either the classic registration document (kenteken plus
                        ' meldcode) or the card variant, which also needs both
                        ' tenaamstellingscodes. Any KentekenType other than Kentekenbewijs is
                        ' treated as a card.
                        If .KentekenType = RDW_Kentekentype.Kentekenbewijs Then
                            Dim kenbew As New RDC.ORX.KentekenbewijsExportHandelaar
                            kenbew.kenteken = .Kenteken
                            kenbew.meldcode = .Meldcode
                            vraag.Item = kenbew
                        Else
                            Dim kentekcard As New RDC.ORX.KentekencardExportHandelaar
                            kentekcard.kenteken = .Kenteken
                            kentekcard.meldcode = .Meldcode
                            kentekcard.tenaamstellingscode1 = .CardTenaamstellingscode1
                            kentekcard.tenaamstellingscode2 = .CardTenaamstellingscode2
                            vraag.Item = kentekcard
                        End If

                        vraag.rdwBedrijfsnummer = .RDWBedrijfsnummer
                        vraag.nieuweKentekenkaartAanvragen = .NieuweKentekencardAanvragen
                        ' The Specified flag follows the value itself. The element is therefore
                        ' only sent when a new card is requested, and is omitted rather than sent
                        ' as False otherwise.
                        vraag.nieuweKentekenkaartAanvragenSpecified = .NieuweKentekencardAanvragen

                        ' The lamination-code container is created only when codes exist, which
                        ' leaves it out of the request when the list is empty.
                        If .Lamineercodes.Count > 0 Then
                            vraag.lamineerCodes = New RDC.ORX.LamineerCodes
                            vraag.lamineerCodes.lamineerCode = .Lamineercodes.ToArray()
                        End If
                        vraag.rdwBedrijfsnummer = .RDWBedrijfsnummer

                    End With

                    Dim orxService As New RDC.ORX.OrxService
                    ' If adding the headers fails, that Result is returned as is and no call is
                    ' made.
                    result = AddSecurityHeaders(orxService, username, password, provider, "RDW Diensten", Nothing)
                    If result.ToBoolean Then
                        Try

                            Dim t As New Threader
                            ' The call runs through Threader with the request as its only
                            ' argument. The Object it returns is cast to the reply type, and a
                            ' cast failure lands in the inner Catch.
                            Dim antwoord As RDC.ORX.aanvragenExportKentekenbewijsHandelaarAntwoord = CType(t.ThreadedFunctionBlocking(AddressOf orxService.aanvragenExportKentekenbewijsHandelaar, New Object() {vraag}), RDC.ORX.aanvragenExportKentekenbewijsHandelaarAntwoord)

                            ' A reply of Nothing is reported as a SOAP error with the message
                            ' below.
                            If antwoord IsNot Nothing Then
                                With data.Antwoord
                                    If antwoord.voertuig IsNot Nothing Then
                                        .Voertuig.Chassisnummer = antwoord.voertuig.chassisnummer
                                        .Voertuig.DatumEersteToelating = antwoord.voertuig.datumEersteToelating
                                        .Voertuig.MeldendeInstantie = antwoord.voertuig.meldendeInstantie
                                        .Voertuig.RDWVoertuigStatus = antwoord.voertuig.voertuigstatus
                                        ' registratiedatumtijd fills two fields. .Date keeps only
                                        ' the calendar day with the time at midnight, so 14:30 on
                                        ' a day becomes 00:00 that day, while the time field
                                        ' receives the full value.
                                        .Voertuig.RDWVoertuigStatusBeginDatum = antwoord.voertuig.registratiedatumtijd.Date
                                        .Voertuig.RDWVoertuigStatusBeginTijd = antwoord.voertuig.registratiedatumtijd
                                        ' Again cast by numeric value, so
                                        ' RDW_SoortMeldendeInstantie must mirror the values of the
                                        ' service's enum.
                                        .Voertuig.SoortMeldendeInstantie = CType(antwoord.voertuig.soortMeldendeInstantie, RDW_SoortMeldendeInstantie)
                                        .Voertuig.TransactiecodeExport = antwoord.voertuig.transactiecode
                                    End If

                                    .VervaldatumExportKenteken = antwoord.vervaldatumExportKenteken
                                    .ExportKentekenBewijsPdf = antwoord.exportkentekenbewijs

                                    ' Reply codes replace the Antwoord list only when the service
                                    ' returned some; otherwise the existing list is kept.
                                    If antwoord.lamineerCodes IsNot Nothing AndAlso antwoord.lamineerCodes.lamineerCode IsNot Nothing Then
                                        .Lamineercodes = antwoord.lamineerCodes.lamineerCode.ToList()
                                    End If

                                    ' The plate is taken from the request, not from the reply.
                                    .Kenteken = data.Aanvraag.Kenteken
                                    .RDWMelding = antwoord.rdwMelding
                                    ' AlleVelden is rebuilt from the whole reply object by
                                    ' CreatePropertyList, and its result replaces whatever list
                                    ' was there.
                                    .AlleVelden = CreatePropertyList(antwoord, provider, Nothing, True, "", False)

                                End With
                                result.OK = True
                            Else
                                result.OK = False
                                result.Message = "Geen antwoord ontvangen."
                                result.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            ' The request is serialised with ToXML and passed to HandleException
                            ' together with the service, so the error handling receives what was
                            ' sent.
                            result = HandleException(ex, orxService, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_aanvragenExportKenteken, ToXML(vraag))
                        Finally
                            ' Disposal runs on success, on failure and on exceptions alike; the
                            ' service is created anew for each call.
                            orxService.Dispose()
                            orxService = Nothing
                        End Try
                    End If

                Case RDW_Provider.VWE

                    ' VWE takes one VersturenInputV3 message holding a buyer (the exporter's
                    ' personal and identity data), the vehicle and the client credentials.
                    Dim v3Verstuur = New VWE.OREH.VersturenInputV3()

                    With data.Aanvraag
                        ' KOPER
                        Dim v3Koper As New VWE.OREH.cKoper()
                        Dim v3Voertuig = New VWE.OREH.VoertuigInputV3()

                        v3Koper.achternaam = .Exporteur.AchternaamExporteur
                        v3Koper.geboortedatum = .Exporteur.GeboorteDatum
                        ' CInt converts the house number, and a value it cannot convert throws and
                        ' is reported by the outer Catch. Additions to the number belong in
                        ' huisnummertoevoeging.
                        v3Koper.huisnummer = CInt(.Exporteur.AdresExporteur.Huisnummer)
                        v3Koper.huisnummertoevoeging = .Exporteur.AdresExporteur.HuisnummerToevoeging
                        v3Koper.landcode = .Exporteur.AdresExporteur.Landcode.ToString
                        v3Koper.legitimatiedatum = .Exporteur.DatumLegitimatie
                        v3Koper.legitimatielandcode = .Exporteur.LandVanHerkomstLegitimatie.ToString
                        v3Koper.legitimatiesoortcode = .Exporteur.SoortLegitimatie.ToString
                        v3Koper.legitimatienummer = .Exporteur.NummerLegitimatie
                        v3Koper.legitimatieplaats = .Exporteur.PlaatsVanHerkomstLegitimatie
                        v3Koper.postcode = .Exporteur.AdresExporteur.Postcode
                        v3Koper.straat = MaxLength(.Exporteur.AdresExporteur.Straat, 24)
                        v3Koper.tussenvoegsels = .Exporteur.TussenvoegselsExporteur
                        v3Koper.voornaam = .Exporteur.VoornaamExporteur
                        v3Koper.woonplaats = .Exporteur.AdresExporteur.Woonplaats

                        v3Voertuig.kenteken = .Kenteken

                        If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                            ' "X" marks a vehicle without a counter, and the reading and unit are
                            ' then left unset. The reply is read back with the same rule.
                            v3Voertuig.statuscodetellerstand = "X"
                        Else
                            v3Voertuig.tellerstand = .Tellerstand
                            v3Voertuig.afstandseenheidtellerstand = ConversieFuncties.TellerstandEenheidToString(.TellerEenheid)
                        End If

                        ' The plate is already set above. For a registration document the meldcode
                        ' is added, and for a card only the two tenaamstellingscodes are sent,
                        ' without a meldcode.
                        If .KentekenType = RDW_Kentekentype.Kentekenbewijs Then
                            v3Voertuig.meldcode = .Meldcode
                            v3Voertuig.kenteken = .Kenteken
                        Else
                            v3Voertuig.tenaamstellingscodedeel1 = .CardTenaamstellingscode1
                            v3Voertuig.tenaamstellingscodedeel2 = .CardTenaamstellingscode2
                        End If
                        v3Voertuig.kentekenkaartaanvragen = .NieuweKentekencardAanvragen

                        ' Only the first two lamination codes fit the gaiknr1 and gaiknr2 fields,
                        ' and further codes are not sent. With one code, only gaiknr1 is filled.
                        If .Lamineercodes.Count > 0 Then v3Voertuig.gaiknr1 = .Lamineercodes.Item(0)
                        If .Lamineercodes.Count > 1 Then v3Voertuig.gaiknr2 = .Lamineercodes.Item(1)

                        v3Verstuur.koper = v3Koper
                        v3Verstuur.voertuig = v3Voertuig

                        ' Client versie
                        v3Verstuur.client = Me.VWEClientOREH(username, password, .RDCNummer, "")
                    End With

                    Dim orehService As New VWE.OREH.xmlMode_OREH()
                    result = AddSecurityHeaders(orehService, username, password, provider, "RDW Diensten", Nothing)
                    If result.ToBoolean Then
                        Try
                            Dim t As New Threader
                            ' Same blocking pattern as the RDC branch, here calling VersturenV3.
                            Dim v3Antwoord As VWE.OREH.VersturenOutputV3 = CType(t.ThreadedFunctionBlocking(AddressOf orehService.VersturenV3, New Object() {v3Verstuur}), VWE.OREH.VersturenOutputV3)

                            ' A reply counts only if CheckVWEAntwoordOREH accepts its login result
                            ' and transaction. A rejected reply gets the same "no answer" message
                            ' and SOAP code as a missing one.
                            If v3Antwoord IsNot Nothing AndAlso CheckVWEAntwoordOREH(v3Antwoord.loginresult, v3Antwoord.transactie) Then
                                With data.Antwoord
                                    ' The customer number is read through
                                    ' client.authenticatie.eindgebruiker. If any link in that
                                    ' chain is Nothing, a NullReferenceException goes to the inner
                                    ' Catch.
                                    .RDCNummer = v3Antwoord.client.authenticatie.eindgebruiker.klantnummer

                                    If v3Antwoord.voertuig IsNot Nothing Then
                                        ' The reading is used unless the status code is "X",
                                        ' compared case-insensitively through ToUpper. An empty or
                                        ' missing status also counts as having a reading.
                                        If String.IsNullOrEmpty(v3Antwoord.voertuig.statuscodetellerstand) OrElse v3Antwoord.voertuig.statuscodetellerstand.ToUpper <> "X" Then
                                            .Tellerstand = v3Antwoord.voertuig.tellerstand
                                            .TellerEenheid = ConversieFuncties.StringToTellerstandEenheid(v3Antwoord.voertuig.afstandseenheidtellerstand)
                                        Else
                                            .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                                        End If

                                        .Kenteken = v3Antwoord.voertuig.kenteken
                                        .Meldcode = v3Antwoord.voertuig.meldcode
                                    End If

                                    ' Reply codes are appended, not assigned, so codes already in
                                    ' data.Antwoord.Lamineercodes stay ahead of them. The list is
                                    ' created first when it is Nothing.
                                    If .Lamineercodes Is Nothing Then
                                        .Lamineercodes = New List(Of String)
                                    End If
                                    If v3Antwoord.voertuig IsNot Nothing AndAlso Not String.IsNullOrEmpty(v3Antwoord.voertuig.gaiknr1) Then
                                        .Lamineercodes.Add(v3Antwoord.voertuig.gaiknr1)
                                    End If
                                    If v3Antwoord.voertuig IsNot Nothing AndAlso Not String.IsNullOrEmpty(v3Antwoord.voertuig.gaiknr2) Then
                                        .Lamineercodes.Add(v3Antwoord.voertuig.gaiknr2)
                                    End If

                                    If v3Antwoord.transactie IsNot Nothing Then
                                        .RDWMelding = v3Antwoord.transactie.kortemelding
                                        ' The short message is always taken, and a non-empty extra
                                        ' message is added on a new line, giving for example
                                        ' "short", CRLF, "extra".
                                        If Not String.IsNullOrEmpty(v3Antwoord.transactie.extramelding) Then .RDWMelding &= vbCrLf & v3Antwoord.transactie.extramelding
                                        ' vervaldatumexportkenteken is nullable and read with
                                        ' .Value, which throws when the reply has no expiry date;
                                        ' the inner Catch handles that exception.
                                        .VervaldatumExportKenteken = v3Antwoord.transactie.vervaldatumexportkenteken.Value
                                        .Voertuig.TransactiecodeExport = v3Antwoord.transactie.transactiecoderdw
                                        .Voertuig.DatumEersteToelating = v3Antwoord.transactie.datumtijdeerstetoelating
                                        ' The export document arrives as Base64 text and is
                                        ' decoded before being stored in the PDF field.
                                        .ExportKentekenBewijsPdf = Base64Decode(v3Antwoord.transactie.exportkentekenbewijsdeel2document)
                                    End If

                                    .AlleVelden = CreatePropertyList(v3Antwoord, provider, Nothing, True, "", False)
                                End With
                                result.OK = True
                            Else
                                result.OK = False
                                result.Message = "Geen antwoord ontvangen."
                                result.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            result = HandleException(ex, orehService, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_aanvragenExportKenteken, ToXML(v3Verstuur))
                        Finally
                            orehService.Dispose()
                            orehService = Nothing
                        End Try
                    End If

                ' A2SP takes the request as separate arguments to one service method instead of a
                ' message object, and the headers are added before those arguments are gathered.
                Case RDW_Provider.A2SP

                    Dim a2spService As New A2SP.OREH.Backend_OrehService
                    result = AddSecurityHeaders(a2spService, username, password, provider, "RDW Diensten", Nothing)
                    If result.ToBoolean Then
                        Try
                            Dim opdracht = data.Aanvraag

                            Dim meldcode As String = Nothing
                            Dim kenteken As String = Nothing
                            Dim Tenaamstellingscode1 As String = Nothing
                            Dim Tenaamstellingscode2 As String = Nothing

                            ' For a registration document only meldcode and kenteken are filled,
                            ' and for a card only the two codes. The card request therefore
                            ' carries no plate, and the unused arguments stay Nothing.
                            If opdracht.KentekenType = RDW_Kentekentype.Kentekenbewijs Then
                                meldcode = opdracht.Meldcode
                                kenteken = opdracht.Kenteken
                            Else
                                Tenaamstellingscode1 = opdracht.CardTenaamstellingscode1
                                Tenaamstellingscode2 = opdracht.CardTenaamstellingscode2
                            End If

                            Dim teller As New A2SP.OREH.Cls_Backend_DataTypes_Rdw_Teller
                            ' Same "X" convention as in the VWE branch, here set on the teller
                            ' object.
                            If opdracht.TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                                teller.statuscode = "X"
                            Else
                                teller.stand = opdracht.Tellerstand
                                teller.eenheid = ConversieFuncties.TellerstandEenheidToString(opdracht.TellerEenheid)
                            End If

                            Dim laminaatcode1 As String = Nothing
                            Dim laminaatcode2 As String = Nothing
                            ' As with VWE, only the first two codes are passed, and missing ones
                            ' stay Nothing.
                            If opdracht.Lamineercodes.Count > 0 Then laminaatcode1 = opdracht.Lamineercodes.Item(0)
                            If opdracht.Lamineercodes.Count > 1 Then laminaatcode2 = opdracht.Lamineercodes.Item(1)

                            ' VERZOEK verzenden
                            Dim antwoord As A2SP.OREH.Backend_Oreh_Result_Opvoeren
                            ' ThreaderV2 is generic over the reply type, so the lambda's result
                            ' needs no cast, and the Using block releases the helper.
                            Using t As New ThreaderV2(Of A2SP.OREH.Backend_Oreh_Result_Opvoeren)
                                antwoord = t.ThreadedFunctionBlocking(Function() a2spService.Incoming_OREH_Opvoeren(username, password, opdracht.Exporteur.AchternaamExporteur, opdracht.Exporteur.VoornaamExporteur,
                                                          opdracht.Exporteur.TussenvoegselsExporteur, opdracht.Exporteur.AdresExporteur.Straat, opdracht.Exporteur.AdresExporteur.Huisnummer, opdracht.Exporteur.AdresExporteur.HuisnummerToevoeging,
                                                          opdracht.Exporteur.AdresExporteur.Postcode, opdracht.Exporteur.AdresExporteur.Woonplaats, opdracht.Exporteur.AdresExporteur.Landcode.ToString(), opdracht.Exporteur.GeboorteDatum,
                                                          opdracht.Exporteur.LandVanHerkomstLegitimatie.ToString(), opdracht.Exporteur.SoortLegitimatie.ToString(), opdracht.Exporteur.NummerLegitimatie, opdracht.Exporteur.PlaatsVanHerkomstLegitimatie,
                                                          opdracht.Exporteur.DatumLegitimatie, opdracht.NieuweKentekencardAanvragen, teller, meldcode, kenteken, Tenaamstellingscode1, Tenaamstellingscode2, laminaatcode1, laminaatcode2))

                                If antwoord IsNot Nothing Then
                                    With data.Antwoord
                                        ' The RDC number is copied from the request because this
                                        ' reply is not read for it.
                                        .RDCNummer = data.Aanvraag.RDCNummer
                                        .RDWBedrijfsnummer = antwoord.bedrijfsnummer
                                        ' A reading requires a teller object whose status is not
                                        ' "X". stand is nullable and read with .Value, so a teller
                                        ' without a stand throws into the inner Catch.
                                        If antwoord.teller IsNot Nothing AndAlso (String.IsNullOrEmpty(antwoord.teller.statuscode) OrElse antwoord.teller.statuscode.ToUpper <> "X") Then
                                            .Tellerstand = antwoord.teller.stand.Value
                                            .TellerEenheid = ConversieFuncties.StringToTellerstandEenheid(antwoord.teller?.eenheid)
                                        Else
                                            .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                                        End If

                                        .Kenteken = antwoord.kenteken
                                        .Meldcode = antwoord.meldcode

                                        If .Lamineercodes Is Nothing Then
                                            .Lamineercodes = New List(Of String)
                                        End If
                                        If Not String.IsNullOrEmpty(antwoord.lamineercode1) Then
                                            .Lamineercodes.Add(antwoord.lamineercode1)
                                        End If

                                        If Not String.IsNullOrEmpty(antwoord.lamineercode2) Then
                                            .Lamineercodes.Add(antwoord.lamineercode2)
                                        End If

                                        ' Dates come back as strings and are converted by
                                        ' A2SPDatestringToDate.
                                        .VervaldatumExportKenteken = GenericFunctions.A2SPDatestringToDate(antwoord.vervaldatumexportkenteken)

                                        .Voertuig.TransactiecodeExport = antwoord.transactiecode
                                        .Voertuig.DatumEersteToelating = GenericFunctions.A2SPDatestringToDate(antwoord.datumEersteToelating)

                                        .ExportKentekenBewijsPdf = Base64Decode(antwoord.exportkentekenbewijsdeel2)

                                        .ExportKenteken = antwoord.exportkenteken
                                        ' These rows are added to the existing AlleVelden list,
                                        ' which therefore must already exist. A blank row and an
                                        ' "A2SP gegevens:" heading follow, and the whole list is
                                        ' then passed to CreatePropertyList, whose result becomes
                                        ' the new AlleVelden.
                                        .AlleVelden.Add(New PropertyList("Exportkenteken", .ExportKenteken))
                                        ' CStr formats the date using the current culture.
                                        .AlleVelden.Add(New PropertyList("Vervaldatum exportkenteken", CStr(.VervaldatumExportKenteken)))

                                        .AlleVelden.Add(New PropertyList("", ""))
                                        .AlleVelden.Add(New PropertyList("A2SP gegevens:", ""))
                                        .AlleVelden = CreatePropertyList(antwoord, provider, .AlleVelden, True, "", True)
                                    End With

                                    ' Soort "F" or "S" counts as a failure even though
                                    ' data.Antwoord has already been filled above. Exit Select
                                    ' skips OK = True below, while Using and Finally still dispose
                                    ' the thread helper and the service.
                                    If Not String.IsNullOrEmpty(antwoord.meldingSoort) Then
                                        If antwoord.meldingSoort = "F" OrElse antwoord.meldingSoort = "S" Then
                                            result.OK = False
                                            ' For example, meldingSoort "F", meldingNummer 12 and
                                            ' melding "text" give "F.12 - text".
                                            result.Message = String.Format("{0}.{1} - {2}", antwoord.meldingSoort, antwoord.meldingNummer, antwoord.melding)
                                            result.Code = Result.ErrorCodes.DienstOpvraag
                                            Exit Select
                                        End If
                                    End If

                                    ' Any other meldingSoort, or none at all, counts as success.
                                    result.OK = True
                                Else
                                    result.OK = False
                                    result.Message = "Geen antwoord ontvangen."
                                    result.Code = Result.ErrorCodes.SOAP
                                End If
                            End Using
                        Catch ex As Exception
                            ' No request XML is passed here, since the arguments were never
                            ' gathered into one object.
                            result = HandleException(ex, a2spService, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_aanvragenExportKenteken, "")
                        Finally
                            a2spService.Dispose()
                            a2spService = Nothing
                        End Try
                    End If

            End Select
        Catch ex As Exception
            ' Reached only for exceptions outside the inner Try blocks, so no service is passed
            ' and the code is Dienst rather than DienstOpvraag.
            result = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.ORX_aanvragenExportKenteken, "")
        End Try

        ' For an unlisted provider this is still the failed Result created at the start.
        Return result
    End Function

#End Region '// RDC Orx
#End Region '// RDC Services

End Class
