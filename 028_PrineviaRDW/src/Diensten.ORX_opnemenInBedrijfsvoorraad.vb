' Registers a vehicle into a business stock through one of three providers (VWE, RDC or A2SP) and
' copies the reply back into the same data object. For the chosen provider, the method builds that
' provider's own request from data.Aanvraag, attaches security headers, and runs the web call
' through a Threader helper. On success it fills data.Antwoord and sets the Result to OK. Each
' branch disposes its service proxy in a Finally block. Exceptions from each call, and from
' building the request, are turned into a Result by HandleException.
Imports Prinevia.Generic

Partial Public Class Diensten

#Region "DienstORX_opnemenInBedrijfsvoorraad"
    ''' <summary>
    ''' Results are written into data.Antwoord, and a Result is returned to describe success or
    ''' failure. A provider outside the three Select cases leaves r as it was created on the next
    ''' line, so the caller gets a Result built with False and no message.
    ''' </summary>
    Public Function dienstORX_opnemenInBedrijfsvoorraad(ByRef data As dataORX_opnemenInBedrijfsvoorraad, ByVal provider As RDW_Provider, ByVal username As String, ByVal password As String) As Result

        ' This value is replaced in each provider branch by the AddSecurityHeaders result. A
        ' failed header step is therefore returned as is, and no web call is made.
        Dim r As New Result(False)

#Region "Header/exceptions to result"
        ' This outer Try catches failures that happen outside a provider's inner Try, such as an
        ' exception while reading data.Aanvraag to build a request. Those failures are reported
        ' with ErrorCodes.Dienst instead of DienstOpvraag.
        Try
            Select Case provider
                Case RDW_Provider.VWE
#Region "VWE"
                    Dim versturen As New VWE.ORV.VersturenInputV3

                    With data.Aanvraag
                        Dim v3 As New VWE.ORV.VoertuigInputV3

                        ' The flag is sent as a code letter: "A" when waiting for inspection is
                        ' allowed, "B" otherwise.
                        If .WachtOpKeurenToestaan Then
                            v3.technischeeisafhandelcode = "A"
                        Else
                            v3.technischeeisafhandelcode = "B"
                        End If

                        ' When there is no meter, only the status code "X" is sent, and
                        ' tellerstand and its unit stay unset. Otherwise the reading is sent with
                        ' its unit converted to the provider's string form.
                        If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                            v3.statuscodetellerstand = "X"
                        Else
                            v3.tellerstand = .Tellerstand
                            v3.afstandseenheidtellerstand = ConversieFuncties.TellerstandEenheidToString(.TellerEenheid)
                        End If

                        ' Each known identification type fills only the fields it uses and sets
                        ' the other identification fields to Nothing explicitly. This keeps the
                        ' request from mixing registration-certificate fields with card fields.
                        If .KentekenType = RDW_KentekenType.Kenteken Then
                            v3.meldcode = .Meldcode
                            v3.duplicaatcode = .KentekenDuplicaatcode
                            v3.controleletter = .KentekenControleLetter
                            v3.kenteken = .Kenteken
                            v3.kentekendocumentnummer = Nothing
                            v3.tenaamstellingscodedeel1 = Nothing
                            v3.tenaamstellingscodedeel2 = Nothing
                        ' For a card, the plate number is optional. An empty string is sent as
                        ' Nothing rather than as an empty value.
                        ElseIf .KentekenType = RDW_KentekenType.Kentekencard Then
                            v3.meldcode = Nothing
                            v3.duplicaatcode = Nothing
                            v3.controleletter = Nothing
                            v3.kentekendocumentnummer = .CardDocumentnummer
                            v3.tenaamstellingscodedeel1 = .CardTenaamstellingscode1
                            v3.tenaamstellingscodedeel2 = .CardTenaamstellingscode2
                            If Not String.IsNullOrEmpty(.Kenteken) Then
                                v3.kenteken = .Kenteken
                            Else
                                v3.kenteken = Nothing
                            End If

                        ElseIf .KentekenType = RDW_KentekenType.Overdracht Then
                            v3.meldcode = Nothing
                            v3.duplicaatcode = Nothing
                            v3.controleletter = Nothing
                            v3.kentekendocumentnummer = Nothing
                            v3.tenaamstellingscodedeel1 = Nothing
                            v3.tenaamstellingscodedeel2 = Nothing
                            v3.kenteken = .Kenteken
                        ' Eigen_Voertuig sends the plate number together with the meldcode and
                        ' clears every other identification field.
                        ElseIf .KentekenType = RDW_KentekenType.Eigen_Voertuig Then
                            v3.duplicaatcode = Nothing
                            v3.controleletter = Nothing
                            v3.kentekendocumentnummer = Nothing
                            v3.tenaamstellingscodedeel1 = Nothing
                            v3.tenaamstellingscodedeel2 = Nothing
                            v3.kenteken = .Kenteken
                            v3.meldcode = .Meldcode
                        Else
                            If Not String.IsNullOrEmpty(.Meldcode) Then
                                v3.meldcode = .Meldcode
                            End If
                            If Not String.IsNullOrEmpty(.KentekenDuplicaatcode) Then v3.duplicaatcode = .KentekenDuplicaatcode
                            If Not String.IsNullOrEmpty(.KentekenControleLetter) Then v3.controleletter = .KentekenControleLetter
                            If Not String.IsNullOrEmpty(.Kenteken) Then v3.kenteken = .Kenteken
                            If Not String.IsNullOrEmpty(.CardDocumentnummer) Then v3.kentekendocumentnummer = .CardDocumentnummer
                            If Not String.IsNullOrEmpty(.CardTenaamstellingscode1) Then v3.tenaamstellingscodedeel1 = .CardTenaamstellingscode1
                            If Not String.IsNullOrEmpty(.CardTenaamstellingscode2) Then v3.tenaamstellingscodedeel2 = .CardTenaamstellingscode2
                        End If

                        v3.kentekenkaartaanvragen = .NieuweKentekenCardAanvragen
                        v3.tellerrapportopvragen = .VoertuigRapportOpvragen

                        versturen.voertuig = v3

                        ' Client credentials for the request are built from the same username and
                        ' password, the caller's RDCNummer, and an empty last argument.
                        versturen.client = VWEClientORB(username, password, .RDCNummer, "")

                    End With

                    Dim o As New VWE.ORV.wsORV
                    ' Headers are added to the proxy before the call. If this reports failure, the
                    ' rest of the VWE branch is skipped and r carries that failure back.
                    r = AddSecurityHeaders(o, username, password, provider, "RDW Diensten", Nothing)

                    If r.ToBoolean Then
                        Try
                            Dim threadRunner As New Threader

                            ' The request object is passed in as the lambda's input and cast back
                            ' inside it. The result is cast to VersturenOutputV3, so a different
                            ' return type would throw here and end up in the Catch below.
                            Dim uitvoer = DirectCast(threadRunner.ThreadedFunctionBlocking(
                                                         Function(input As Object) As Object
                                                             Return DirectCast(o, VWE.ORV.wsORV).VersturenV3(DirectCast(input, VWE.ORV.VersturenInputV3))
                                                         End Function, {versturen}), VWE.ORV.VersturenOutputV3)

                            ' Both a missing response and a response rejected by
                            ' CheckVWEAntwoordORB lead to the same "Geen antwoord ontvangen." SOAP
                            ' error.
                            If uitvoer IsNot Nothing AndAlso CheckVWEAntwoordORB(uitvoer.loginresult, uitvoer.transactie) Then

                                With data.Antwoord
                                    ' The customer number comes from the response's end-user
                                    ' authentication data. The plate number and this number are
                                    ' both used for the follow-up request further down.
                                    .RDCNummer = uitvoer.client.authenticatie.eindgebruiker.klantnummer

                                    ' FixDBNullString turns a null status into "", so the meter
                                    ' reading is copied unless the status is "X" in any letter
                                    ' case.
                                    If uitvoer.voertuig IsNot Nothing AndAlso MainLib.FixDBNullString(uitvoer.voertuig.statuscodetellerstand, "").ToUpper <> "X" Then
                                        .Tellerstand = uitvoer.voertuig.tellerstand
                                        ' Only the unit "K" (any case) maps to Kilometer. Any
                                        ' other value, including an empty one, becomes Miles. For
                                        ' example, "k" gives Kilometer and "M" or "" gives Miles.
                                        .TellerEenheid = IIf(MainLib.FixDBNullString(uitvoer.voertuig.afstandseenheidtellerstand, "").ToUpper = "K", RDW_TellerstandEenheid.Kilometer, RDW_TellerstandEenheid.Miles)
                                    End If

                                    If uitvoer.voertuig IsNot Nothing Then
                                        .Kenteken = uitvoer.voertuig.kenteken
                                        .KentekenDuplicaatcode = uitvoer.voertuig.duplicaatcode
                                        .Meldcode = uitvoer.voertuig.meldcode
                                        .KentekenControleLetter = uitvoer.voertuig.controleletter
                                        .CardDocumentnummer = uitvoer.voertuig.kentekendocumentnummer
                                        .CardTenaamstellingscode1 = uitvoer.voertuig.tenaamstellingscodedeel1
                                        .CardTenaamstellingscode2 = uitvoer.voertuig.tenaamstellingscodedeel2
                                        .Merk = uitvoer.voertuig.merk
                                        .Model = uitvoer.voertuig.model
                                    End If

                                    ' Text explanations and the two PDF documents are taken only
                                    ' when a transactie block is present. The documents arrive as
                                    ' base64 text and are decoded into data.Antwoord.
                                    If uitvoer.transactie IsNot Nothing Then
                                        .RDWMelding = uitvoer.transactie.kortemelding
                                        .ToelichtingBedrijfsvoorraadbewijs = uitvoer.transactie.toelichtingverslagopnamebedrijfsvoorraad
                                        .ToelichtingVrijwaringsbewijs = uitvoer.transactie.toelichtingvrijwaringsbewijs
                                        .KentekencardOverdrachtsVerklaringPdf = Base64Decode(uitvoer.transactie.kentekenkaartoverdrachtsverklaringdocument)
                                        .TellerrapportPdf = Base64Decode(uitvoer.transactie.tellerrapportdocument)
                                    End If

                                    ' AlleVelden gets a property list of the whole response
                                    ' object, not just the fields mapped above.
                                    .AlleVelden = CreatePropertyList(uitvoer, provider, Nothing, True, "", False)

                                    .referentieidhen = uitvoer.transactie.referentieidhen

                                    ' This second call uses the plate number just read from the
                                    ' response, the transaction reference and the RDCNummer set
                                    ' above, and receives .VrijwaringsbewijsPDF as its last
                                    ' argument. Its return value is not assigned to r, so it does
                                    ' not change the outcome reported here.
                                    VWEdienstORB_opvragenVrijwaringsbewijs(.Kenteken, uitvoer.transactie.referentieidhen, username, password, .RDCNummer, .VrijwaringsbewijsPDF)
                                End With

                                r.OK = True
                            Else
                                r.OK = False
                                r.Message = "Geen antwoord ontvangen."
                                r.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            ' The request is serialised with ToXML and handed to HandleException
                            ' together with the proxy as context for the error.
                            r = HandleException(ex, o, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_opnemenInBedrijfsvoorraad, ToXML(versturen))
                        Finally
                            ' Runs on success, on failure and on exception, so the proxy is
                            ' released in every case once the headers were added.
                            o.Dispose()
                            o = Nothing
                        End Try
                    End If
#End Region
                Case RDW_Provider.RDC
#Region "RDC"
                    ' RDC uses a typed request in which optional elements are controlled by
                    ' matching *Specified flags.
                    Dim vraag As New RDC.ORX.opnemenInVoorraadVraag
                    With data.Aanvraag
                        vraag.rdwBedrijfsnummer = .RDWBedrijfsnummer

                        ' No meter is expressed by an empty GeenTeller element. Otherwise a
                        ' Tellerstand element holds the reading as text.
                        If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                            vraag.geenTeller = New RDC.ORX.GeenTeller
                        Else
                            Dim tellerstand As New RDC.ORX.Tellerstand
                            ' CType between enums converts by underlying numeric value. The RDC
                            ' unit therefore depends on the two enums having matching numbers.
                            tellerstand.eenheid = CType(.TellerEenheid, RDC.ORX.TellerstandEenheid)
                            ' Without eenheidSpecified set to True, the unit would be left out of
                            ' the serialised request.
                            tellerstand.eenheidSpecified = True
                            tellerstand.Value = .Tellerstand.ToString()
                            vraag.tellerstand = tellerstand
                        End If

                        ' Item holds exactly one identification object, chosen by type. For a
                        ' KentekenType outside these four values, Item is left unset.
                        If .KentekenType = RDW_KentekenType.Kenteken Then
                            Dim kentekenbewijs As New RDC.ORX.Kentekenbewijs
                            kentekenbewijs.controleletter = .KentekenControleLetter
                            kentekenbewijs.duplicaatcode = .KentekenDuplicaatcode
                            kentekenbewijs.kenteken = .Kenteken
                            kentekenbewijs.meldcode = .Meldcode
                            vraag.Item = kentekenbewijs
                        ElseIf .KentekenType = RDW_KentekenType.Kentekencard Then
                            Dim kentekencard As New RDC.ORX.Kentekencard
                            kentekencard.documentnummer = .CardDocumentnummer
                            kentekencard.tenaamstellingscode1 = .CardTenaamstellingscode1
                            kentekencard.tenaamstellingscode2 = .CardTenaamstellingscode2
                            vraag.Item = kentekencard
                        ' Overdracht and Eigen_Voertuig both use InVoorraadIdentificatie.
                        ' Overdracht fills only a non-empty plate number; Eigen_Voertuig also adds
                        ' a non-empty meldcode.
                        ElseIf .KentekenType = RDW_KentekenType.Overdracht Then
                            Dim overdracht As New RDC.ORX.InVoorraadIdentificatie
                            If Not String.IsNullOrEmpty(.Kenteken) Then
                                overdracht.kenteken = .Kenteken
                            End If
                            vraag.Item = overdracht
                        ElseIf .KentekenType = RDW_KentekenType.Eigen_Voertuig Then
                            Dim eigenVoertuig As New RDC.ORX.InVoorraadIdentificatie
                            If Not String.IsNullOrEmpty(.Kenteken) Then eigenVoertuig.kenteken = .Kenteken
                            If Not String.IsNullOrEmpty(.Meldcode) Then eigenVoertuig.meldcode = .Meldcode
                            vraag.Item = eigenVoertuig
                        End If

                        ' The Specified flag follows the value itself. A False request for a new
                        ' card is left out of the message instead of being sent as False.
                        vraag.nieuweKentekenkaartAanvragenSpecified = .NieuweKentekenCardAanvragen
                        vraag.nieuweKentekenkaartAanvragen = .NieuweKentekenCardAanvragen

                        vraag.voertuigrapportAanvragen = .VoertuigRapportOpvragen
                        ' The option to ignore the status is sent only when waiting for inspection
                        ' is allowed. Otherwise both fields keep their defaults and the element is
                        ' not sent.
                        If .WachtOpKeurenToestaan Then
                            vraag.negeerVrwEnOkrStatusSpecified = True
                            vraag.negeerVrwEnOkrStatus = True
                        End If
                    End With

                    Dim o As New RDC.ORX.OrxService
                    r = AddSecurityHeaders(o, username, password, provider, "RDW Diensten", Nothing)

                    If r.ToBoolean Then
                        Try
                            Dim threadRunner As New Threader

                            Dim antwoord = DirectCast(threadRunner.ThreadedFunctionBlocking(
                                                         Function(input As Object) As Object
                                                             Return DirectCast(o, RDC.ORX.OrxService).opnemenInVoorraad(DirectCast(input, RDC.ORX.opnemenInVoorraadVraag))
                                                         End Function, {vraag}), RDC.ORX.opnemenInVoorraadAntwoord)

                            ' Unlike VWE, this branch accepts any non-null response without a
                            ' separate answer check.
                            If antwoord IsNot Nothing Then
                                With data.Antwoord
                                    If antwoord.aansprakelijkheid IsNot Nothing Then
                                        ' The registration moment is stored twice: once as its
                                        ' date part only (time set to midnight) and once as the
                                        ' full date and time. For example, a registration at 14:30
                                        ' gives that day at 00:00 and that day at 14:30.
                                        .Aansprakelijkheid.RegistratiedatumAansprakelijkheid = antwoord.aansprakelijkheid.registratiedatumtijd.Date
                                        .Aansprakelijkheid.RegistratietijdAansprakelijkheid = antwoord.aansprakelijkheid.registratiedatumtijd
                                        .Aansprakelijkheid.TransactieBedrijfsvoorraad = antwoord.aansprakelijkheid.transactiecode
                                    End If

                                    .RDWVoertuigStatusTekst = antwoord.voertuigstatusTekst

                                    ' The meter reading and unit are copied back from the request,
                                    ' not read from the response.
                                    .Tellerstand = data.Aanvraag.Tellerstand
                                    .TellerEenheid = data.Aanvraag.TellerEenheid

                                    .Kenteken = antwoord.kenteken
                                    .Meldcode = antwoord.meldcode

                                    .RDWMelding = antwoord.rdwMelding
                                    .ToelichtingVrijwaringsbewijs = antwoord.toelichtingVrijwaringsbewijs

                                    ' This branch has no transfer declaration, so that field is
                                    ' cleared. The vehicle report is assigned directly, without
                                    ' the Base64Decode step the other branches use.
                                    .KentekencardOverdrachtsVerklaringPdf = Nothing
                                    .TellerrapportPdf = antwoord.voertuigrapport

                                    ' Recall information is copied only when the response contains
                                    ' it. Otherwise the previous values in data.Antwoord remain.
                                    If antwoord.terugroepinformatie IsNot Nothing Then
                                        .TerugroepinformatieStatus = antwoord.terugroepinformatie.status
                                        .TerugroepinformatieDefectonderdeel = antwoord.terugroepinformatie.defectOnderdeel
                                    End If

                                    .AlleVelden = CreatePropertyList(antwoord, provider, Nothing, True, "", False)
                                End With

                                r.OK = True
                            Else
                                r.OK = False
                                r.Message = "Geen antwoord ontvangen."
                                r.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            ' On exception the serialised request goes to HandleException, as in
                            ' the VWE branch.
                            r = HandleException(ex, o, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_opnemenInBedrijfsvoorraad, ToXML(vraag))
                        Finally
                            o.Dispose()
                            o = Nothing
                        End Try
                    End If
#End Region
                Case RDW_Provider.A2SP
#Region "ORV"
                    ' For A2SP the proxy is created and given headers before the request values
                    ' are gathered. This is the reverse of the order in the other two branches.
                    Dim proxy As New A2SP.ORV.Backend_OrvService()

                    r = AddSecurityHeaders(proxy, username, password, provider, "RDW Diensten", Nothing)

                    If r.ToBoolean() Then
                        Try
                            Dim retval As A2SP.ORV.Backend_Orv_Result_Opvoeren = Nothing
                            Dim aanvraag = data.Aanvraag

                            Dim teller As New A2SP.ORV.Cls_Backend_DataTypes_Rdw_Teller
                            ' As in the VWE branch, no meter is sent as status code "X" without a
                            ' reading or unit.
                            If aanvraag.TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                                teller.statuscode = "X"
                            Else
                                teller.stand = aanvraag.Tellerstand
                                teller.eenheid = ConversieFuncties.TellerstandEenheidToString(aanvraag.TellerEenheid)
                            End If

                            ' All identification values start as Nothing, so the call below passes
                            ' Nothing for every field the chosen KentekenType does not fill. An
                            ' unknown type sends only the meter and the two flags.
                            Dim kentekenbewijsSerie As String = Nothing
                            Dim kentekenbewijsMeldcode As String = Nothing
                            Dim kentekenbewijsDuplicaatcode As String = Nothing
                            Dim kentekenbewijsControleletter As String = Nothing
                            Dim kentekendocumentnummer As String = Nothing
                            Dim kentekenCardTenaamstellingsCode1 As String = Nothing
                            Dim kentekenCardTenaamstellingsCode2 As String = Nothing
                            Dim negeerStatusVrijwaringsbewijs As Boolean = False
                            Dim nieuweKentekenCardAanvragen As Boolean = False

                            If aanvraag.KentekenType = RDW_KentekenType.Kenteken Then
                                kentekenbewijsSerie = aanvraag.Kenteken
                                kentekenbewijsMeldcode = aanvraag.Meldcode
                                kentekenbewijsDuplicaatcode = aanvraag.KentekenDuplicaatcode
                                kentekenbewijsControleletter = aanvraag.KentekenControleLetter
                            ElseIf aanvraag.KentekenType = RDW_KentekenType.Kentekencard Then
                                kentekenbewijsSerie = aanvraag.Kenteken
                                kentekendocumentnummer = aanvraag.CardDocumentnummer
                                kentekenCardTenaamstellingsCode1 = aanvraag.CardTenaamstellingscode1
                                kentekenCardTenaamstellingsCode2 = aanvraag.CardTenaamstellingscode2
                            ElseIf aanvraag.KentekenType = RDW_KentekenType.Overdracht Then
                                kentekenbewijsSerie = aanvraag.Kenteken
                            ElseIf aanvraag.KentekenType = RDW_KentekenType.Eigen_Voertuig Then
                                kentekenbewijsSerie = aanvraag.Kenteken
                                kentekenbewijsMeldcode = aanvraag.Meldcode
                            End If

                            nieuweKentekenCardAanvragen = aanvraag.NieuweKentekenCardAanvragen
                            ' WachtOpKeurenToestaan is passed as the flag to ignore the
                            ' indemnity-certificate status.
                            negeerStatusVrijwaringsbewijs = aanvraag.WachtOpKeurenToestaan

                            ' ThreaderV2 is typed to the result, so no cast is needed. The lambda
                            ' reads the local variables above directly instead of taking an input
                            ' argument.
                            Dim uitvoerder As New ThreaderV2(Of A2SP.ORV.Backend_Orv_Result_Opvoeren)
                            Try
                                retval = uitvoerder.ThreadedFunctionBlocking(
                                    Function()

                                        ' The arguments are positional. The three Nothing values
                                        ' and the final False are fixed, so any change to the
                                        ' service signature has to keep this order.
                                        Return proxy.Backend_Orv_Opvoeren_Voertuig_Op_Tellerstand(
                                             teller,
                                             Nothing,
                                             Nothing,
                                             Nothing,
                                             kentekenbewijsSerie,
                                             kentekenbewijsMeldcode,
                                             kentekenbewijsDuplicaatcode,
                                             kentekenbewijsControleletter,
                                             kentekendocumentnummer,
                                             kentekenCardTenaamstellingsCode1,
                                             kentekenCardTenaamstellingsCode2,
                                             negeerStatusVrijwaringsbewijs,
                                             nieuweKentekenCardAanvragen,
                                             False)

                                    End Function)

                                If retval IsNot Nothing Then
                                    With data.Antwoord

                                        ' The RDC number is copied from the request because this
                                        ' response is not read for one. The business number is
                                        ' taken from the response.
                                        .RDCNummer = data.Aanvraag.RDCNummer
                                        .RDWBedrijfsnummer = retval.bedrijfsnummer
                                        ' The reading is taken when a teller block exists and its
                                        ' status is empty or anything other than "X" (any case). A
                                        ' missing block or status "X" gives Geen_Teller and leaves
                                        ' Tellerstand unchanged.
                                        If retval.teller IsNot Nothing AndAlso (String.IsNullOrEmpty(retval.teller.statuscode) OrElse retval.teller.statuscode.ToUpper <> "X") Then
                                            .Tellerstand = retval.teller.stand
                                            .TellerEenheid = ConversieFuncties.StringToTellerstandEenheid(retval.teller?.eenheid)
                                        Else
                                            .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                                        End If

                                        .Kenteken = retval.kenteken
                                        .KentekenDuplicaatcode = retval.duplicaatcode
                                        .Meldcode = retval.meldcode
                                        .KentekenControleLetter = retval.controleLetterKentekenbewijs
                                        .CardDocumentnummer = retval.kentekendocumentnummer
                                        .CardTenaamstellingscode1 = retval.tenaamstellingscode1
                                        .CardTenaamstellingscode2 = retval.tenaamstellingscode2
                                        .Merk = retval.voertuigMerk
                                        .Model = retval.voertuigType
                                        .ToelichtingBedrijfsvoorraadbewijs = retval.toelichting_aanspr_bvb
                                        .ToelichtingVrijwaringsbewijs = retval.toelichting_aanspr_vwb
                                        .KentekencardOverdrachtsVerklaringPdf = Base64Decode(retval.overdrachtsverklaring)
                                        ' The null-conditional operators pass Nothing to
                                        ' Base64Decode when a certificate object is missing,
                                        ' instead of throwing.
                                        .VrijwaringsbewijsPDF = Base64Decode(retval.vrijwaringsBewijs?.pdf)
                                        .BedrijfsvoorraadbewijsPDF = Base64Decode(retval.bedrijfsvoorraadBewijs?.pdf)
                                        .TellerrapportPdf = Base64Decode(retval.tellerrapport)

                                        ' The provider's orvId fills the same reference field the
                                        ' VWE branch fills from referentieidhen.
                                        .referentieidhen = retval.orvId

                                        ' AlleVelden and all fields above are filled before the
                                        ' message check. A rejected registration therefore still
                                        ' leaves the returned data in data.Antwoord.
                                        .AlleVelden = CreatePropertyList(retval, provider, Nothing, True, "", False)

                                        If Not String.IsNullOrEmpty(retval.meldingSoort) Then
                                            ' Only message kinds "F" and "S" count as failure, and
                                            ' the comparison is case-sensitive. For example, kind
                                            ' "F", number 12 and text "x" give the message "F.12 -
                                            ' x"; any other kind, or none, ends with OK.
                                            If retval.meldingSoort = "F" OrElse retval.meldingSoort = "S" Then
                                                r.OK = False
                                                r.Message = String.Format("{0}.{1} - {2}", retval.meldingSoort, retval.meldingNummer, retval.melding)
                                                r.Code = Result.ErrorCodes.DienstOpvraag
                                                ' Exit Try leaves the inner Try, so r.OK = True is
                                                ' skipped. The Finally below still disposes the
                                                ' runner, and the outer Finally disposes the proxy.
                                                Exit Try
                                            End If
                                        End If
                                        r.OK = True
                                    End With

                                Else
                                    r.OK = False
                                    r.Message = "Geen antwoord ontvangen."
                                    r.Code = Result.ErrorCodes.SOAP
                                End If
                            Finally
                                ' The runner is disposed whether the call succeeded, returned
                                ' Nothing or threw. Any exception then reaches the outer Catch.
                                If uitvoerder IsNot Nothing Then
                                    uitvoerder.Dispose()
                                End If
                            End Try

                        Catch ex As Exception
                            ' This branch passes no request context to HandleException, only the
                            ' proxy.
                            r = HandleException(ex, proxy, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_opnemenInBedrijfsvoorraad, "")
                        Finally
                            proxy.Dispose()
                            proxy = Nothing

                        End Try

                    End If 'AddSecurityHeaders
#End Region
            End Select

        Catch ex As Exception
            ' No proxy is passed here because the failure happened outside any provider call's own
            ' handler.
            r = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.ORX_opnemenInBedrijfsvoorraad, "")
        End Try
        ' r is returned from a single exit point for every provider and every failure path.
        Return r
#End Region

    End Function
#End Region

End Class
