' Sends a vehicle dismantling request to one of three web services, chosen by the provider
' argument, and writes the reply into data.Antwoord. Each branch maps data.Aanvraag onto that
' service's request type, adds security headers, and calls the service on a blocking worker thread
' only when the header step succeeds. A null reply, or a VWE reply that fails its check, gives a
' SOAP error saying "Geen antwoord ontvangen.". Exceptions from the call go through
' HandleException. Each service object is disposed in a Finally block.
Imports System.Xml.XPath
Imports Prinevia.Generic
Imports Prinevia.QuickORM
Imports Prinevia.Common

Partial Public Class Diensten


#Region "Opvoeren"

    ''' <summary>
    ''' Both success and failure are reported through the returned Result. The reply is written into
    ''' data.Antwoord and not returned. Fields of the reply that a branch does not set keep whatever
    ''' values they already had.
    ''' </summary>
    Public Function dienstORX_aanvragenAutodemontage(ByRef data As dataORX_aanvragenAutodemontage, provider As RDW_Provider, username As String, password As String) As Result

        ' Starts as a failure. If provider matches none of the three cases, this Result is
        ' returned unchanged and no service is called.
        Dim res As New Result(False)

        Try
            Select Case provider

                Case RDW_Provider.RDC
                    Dim inp As New RDC.ORX.aanvragenAutodemontageVraag
                    With data.Aanvraag
                        inp.aantalIngeleverdeKentekenplaten = .AantalIngeleverdeKentekenplaten
                        inp.rdwBedrijfsnummer = .RDWBedrijfsnummer
                        ' Without a counter, only an empty GeenTeller marker is sent and
                        ' tellerstand stays unset. The request carries one or the other, never
                        ' both.
                        If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                            inp.geenTeller = New RDC.ORX.GeenTeller
                        Else
                            Dim tls As New RDC.ORX.Tellerstand
                            ' The direct cast assumes the numeric values of RDW_TellerstandEenheid
                            ' line up with RDC.ORX.TellerstandEenheid. eenheidSpecified must be
                            ' True, or XML serialization leaves eenheid out.
                            tls.eenheid = CType(.TellerEenheid, RDC.ORX.TellerstandEenheid)
                            tls.eenheidSpecified = True
                            tls.Value = .Tellerstand.ToString
                            inp.tellerstand = tls
                        End If

                        ' Item holds either a registration certificate or a card. For any other
                        ' KentekenType, Item is left unset.
                        If .KentekenType = RDW_KentekenType.Kenteken Then
                            Dim ken As New RDC.ORX.KentekenbewijsAutodemontage
                            ken.controleletter = .KentekenControleLetter
                            ken.duplicaatcode = .KentekenDuplicaatcode
                            ken.kenteken = .Kenteken
                            ken.meldcode = .Meldcode
                            inp.Item = ken
                        ElseIf .KentekenType = RDW_KentekenType.Kentekencard Then
                            Dim kc As New RDC.ORX.Kentekencard()
                            kc.documentnummer = .CardDocumentnummer
                            kc.tenaamstellingscode1 = .CardTenaamstellingscode1
                            kc.tenaamstellingscode2 = .CardTenaamstellingscode2
                            inp.Item = kc
                        End If

                    End With


                    Dim orxService As New RDC.ORX.OrxService
                    ' The header Result replaces res. If it reports failure, that Result is
                    ' returned as is and the service is never called.
                    res = AddSecurityHeaders(orxService, username, password, provider, "RDW Diensten", Nothing)
                    If res.ToBoolean Then
                        Try
                            ' The call runs on a worker thread, and this line blocks until the
                            ' service answers or throws.
                            Dim oup As RDC.ORX.aanvragenAutodemontageAntwoord = New Threader().ThreadedFunctionBlocking(Function(vraag) orxService.aanvragenAutodemontage(vraag), inp)
                            If (oup IsNot Nothing) Then
                                With data.Antwoord
                                    If (oup.aansprakelijkheid IsNot Nothing) Then
                                        ' The date and the full timestamp are both taken from the
                                        ' single registratiedatumtijd value. Only the date part
                                        ' goes into RegistratiedatumAansprakelijkheid.
                                        .Aansprakelijkheid.RegistratiedatumAansprakelijkheid = oup.aansprakelijkheid.registratiedatumtijd.Date
                                        .Aansprakelijkheid.RegistratietijdAansprakelijkheid = oup.aansprakelijkheid.registratiedatumtijd
                                        .Aansprakelijkheid.TransactieBedrijfsvoorraad = oup.aansprakelijkheid.transactiecode
                                    End If
                                    .Kenteken = oup.kenteken
                                    .ToelichtingVrijwaringsbewijs = oup.toelichtingVrijwaringsbewijs
                                    .RDWMelding = oup.rdwMelding
                                    ' Nothing is passed as the starting list, so AlleVelden is
                                    ' replaced by the properties of this reply alone.
                                    .AlleVelden = CreatePropertyList(oup, provider, Nothing, True, "", False)
                                End With
                                res.OK = True
                            Else
                                res.OK = False
                                res.Message = "Geen antwoord ontvangen."
                                res.Code = Result.ErrorCodes.SOAP
                            End If

                        Catch ex As Exception
                            ' The serialized request is passed along for error handling. Any
                            ' Result set earlier is discarded.
                            res = HandleException(ex, orxService, Result.ErrorCodes.DienstOpvraag,
                                                  RDW_Dienst.ORX_aanvragenAutodemontage, ToXML(inp))
                        Finally
                            ' Runs after success, after the null-reply branch and after an
                            ' exception, so the service is disposed in every case.
                            orxService.Dispose()
                            orxService = Nothing
                        End Try
                    End If

                Case RDW_Provider.VWE

                    Dim v3Input As New VWE.ORAD.VersturenInputV3()

                    With data.Aanvraag
                        Dim voertuigInput3 As New VWE.ORAD.VoertuigInputV3()
                        If (.TellerEenheid = RDW_TellerstandEenheid.Geen_Teller) Then
                            ' Status code "X" means no counter, so tellerstand and its unit stay
                            ' unset. The reply is read back using the same code.
                            voertuigInput3.statuscodetellerstand = "X"
                        Else
                            voertuigInput3.tellerstand = .Tellerstand
                            ' The unit enum is converted to the service's unit string by
                            ' ConversieFuncties. The same helper is used in the A2SP branch.
                            voertuigInput3.afstandseenheidtellerstand = ConversieFuncties.TellerstandEenheidToString(.TellerEenheid)
                        End If

                        If .KentekenType = RDW_KentekenType.Kenteken Then
                            voertuigInput3.meldcode = .Meldcode
                            voertuigInput3.duplicaatcode = .KentekenDuplicaatcode
                            voertuigInput3.controleletter = .KentekenControleLetter
                            voertuigInput3.kenteken = .Kenteken

                        ElseIf .KentekenType = RDW_KentekenType.Kentekencard Then
                            voertuigInput3.kentekendocumentnummer = .CardDocumentnummer
                            voertuigInput3.tenaamstellingscodedeel1 = .CardTenaamstellingscode1
                            voertuigInput3.tenaamstellingscodedeel2 = .CardTenaamstellingscode2

                        Else
                            ' This branch is taken when KentekenType is neither Kenteken nor
                            ' Kentekencard. Every non-empty field of both groups is copied, so
                            ' registration fields and card fields can be sent together.
                            If (Not String.IsNullOrEmpty(.Meldcode)) Then voertuigInput3.meldcode = .Meldcode
                            If (Not String.IsNullOrEmpty(.KentekenDuplicaatcode)) Then voertuigInput3.duplicaatcode = .KentekenDuplicaatcode
                            If (Not String.IsNullOrEmpty(.KentekenControleLetter)) Then voertuigInput3.controleletter = .KentekenControleLetter
                            If (Not String.IsNullOrEmpty(.Kenteken)) Then voertuigInput3.kenteken = .Kenteken
                            If (Not String.IsNullOrEmpty(.CardDocumentnummer)) Then voertuigInput3.kentekendocumentnummer = .CardDocumentnummer
                            If (Not String.IsNullOrEmpty(.CardTenaamstellingscode1)) Then voertuigInput3.tenaamstellingscodedeel1 = .CardTenaamstellingscode1
                            If (Not String.IsNullOrEmpty(.CardTenaamstellingscode2)) Then voertuigInput3.tenaamstellingscodedeel2 = .CardTenaamstellingscode2
                        End If
                        ' CByte throws OverflowException for values above 255 or below 0. That
                        ' happens outside the inner Try, so for example 300 plates ends in the
                        ' outer handler with code Dienst.
                        voertuigInput3.aantalkentekenplateningeleverd = CByte(.AantalIngeleverdeKentekenplaten)

                        v3Input.voertuig = voertuigInput3
                        ' The client block is built from the credentials and the RDCNummer of the
                        ' request.
                        v3Input.client = VWEClientORAD(username, password, .RDCNummer, "")


                    End With

                    Dim vweService As New VWE.ORAD.wsORAD()
                    ' As in the RDC branch, a failed header Result is what gets returned.
                    res = AddSecurityHeaders(vweService, username, password, provider, "RDW Diensten", Nothing)
                    If res.ToBoolean Then
                        Try

                            Dim v3Antw As VWE.ORAD.VersturenOutputV3 = New Threader().ThreadedFunctionBlocking(Function(invoer) vweService.versturenV3(invoer), v3Input)
                            ' The reply counts only if it is non-null and CheckVWEAntwoordORAD
                            ' accepts its loginresult and transactie. A rejected reply gets the
                            ' same "no answer" message as a missing one.
                            If (v3Antw IsNot Nothing) AndAlso CheckVWEAntwoordORAD(v3Antw.loginresult, v3Antw.transactie) Then
                                With data.Antwoord
                                    .RDCNummer = v3Antw.client.authenticatie.eindgebruiker.klantnummer
                                    ' The status is passed through FixDBNullString with "" as the
                                    ' fallback and then upper-cased before the compare, so "x" and
                                    ' "X" both mean no counter.
                                    If Not MainLib.FixDBNullString(v3Antw.voertuig.statuscodetellerstand, "").ToUpper = "X" Then
                                        .Tellerstand = v3Antw.voertuig.tellerstand
                                        .TellerEenheid = ConversieFuncties.StringToTellerstandEenheid(v3Antw.voertuig.afstandseenheidtellerstand)
                                    Else
                                        .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                                    End If
                                    .Kenteken = v3Antw.voertuig.kenteken
                                    .KentekenDuplicaatcode = v3Antw.voertuig.duplicaatcode
                                    .Meldcode = v3Antw.voertuig.meldcode
                                    ' kortemelding is copied only when transactie is present.
                                    ' Otherwise RDWMelding keeps its earlier value.
                                    If (v3Antw.transactie IsNot Nothing) Then .RDWMelding = v3Antw.transactie.kortemelding
                                    .Referentieidhen = v3Antw.transactie.referentieidhen
                                    ' Unlike the A2SP branch, the list here is rebuilt from this
                                    ' reply, with Nothing as the start.
                                    .AlleVelden = CreatePropertyList(v3Antw, provider, Nothing, True, "", False)
                                End With

                                res.OK = True
                            Else
                                res.OK = False
                                res.Message = "Geen antwoord ontvangen."
                                res.Code = Result.ErrorCodes.SOAP
                            End If

                        Catch ex As Exception
                            res = HandleException(ex, vweService, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_aanvragenAutodemontage, ToXML(v3Input))
                        Finally
                            vweService.Dispose()
                            vweService = Nothing
                        End Try
                    End If

                Case RDW_Provider.A2SP

                    Dim service As New A2SP.ORAD.Backend_OradService()
                    res = AddSecurityHeaders(service, username, password, provider, "RDW Diensten", Nothing)
                    If res.ToBoolean Then
                        Try
                            ' Stays Nothing if the call throws. The Catch below then sets the
                            ' Result instead.
                            Dim rx As A2SP.ORAD.Backend_Orad_Result_Opvoeren

                            Dim aanvraag = data.Aanvraag
                            Dim teller As New A2SP.ORAD.Cls_Backend_DataTypes_Rdw_Teller()
                            If aanvraag.TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                                teller.statuscode = "X"
                            Else
                                teller.stand = aanvraag.Tellerstand
                                teller.eenheid = ConversieFuncties.TellerstandEenheidToString(aanvraag.TellerEenheid)
                            End If

                            ' These locals stay Nothing for the document kind not chosen, so only
                            ' one group reaches Opvoeren. For any other KentekenType, all seven
                            ' are Nothing.
                            Dim kentmeldcode As String = Nothing
                            Dim kentduplcode As String = Nothing
                            Dim kentcontrole As String = Nothing
                            Dim kentkenteken As String = Nothing

                            Dim cardnummer As String = Nothing
                            Dim cardcode1 As String = Nothing
                            Dim cardcode2 As String = Nothing

                            If (aanvraag.KentekenType = RDW_KentekenType.Kenteken) Then
                                kentmeldcode = aanvraag.Meldcode
                                kentduplcode = aanvraag.KentekenDuplicaatcode
                                kentcontrole = aanvraag.KentekenControleLetter
                                kentkenteken = aanvraag.Kenteken

                            ElseIf (aanvraag.KentekenType = RDW_KentekenType.Kentekencard) Then
                                cardnummer = aanvraag.CardDocumentnummer
                                cardcode1 = aanvraag.CardTenaamstellingscode1
                                cardcode2 = aanvraag.CardTenaamstellingscode2
                            End If

                            ' The Using block disposes the runner even when the call throws. The
                            ' service itself is disposed separately in the Finally below.
                            Using runner As New ThreaderV2(Of A2SP.ORAD.Backend_Orad_Result_Opvoeren)()

                                ' The lambda captures the locals built above. It runs on the
                                ' runner's worker thread while this thread waits.
                                rx = runner.ThreadedFunctionBlocking(Function() service.Opvoeren(teller, kentmeldcode, kentduplcode, kentcontrole, kentkenteken,
                                                                                                 cardnummer, cardcode1, cardcode2, aanvraag.AantalIngeleverdeKentekenplaten))

                                If (rx IsNot Nothing) Then
                                    With data.Antwoord
                                        .RDCNummer = rx.bedrijfsnummer
                                        ' Date and time arrive as separate strings, and each is
                                        ' converted with its own GenericFunctions helper.
                                        .Aansprakelijkheid.RegistratiedatumAansprakelijkheid =
                                            GenericFunctions.A2SPDatestringToDate(rx.registratieDatumAansprakelijkheid)
                                        .Aansprakelijkheid.RegistratietijdAansprakelijkheid =
                                            GenericFunctions.A2SPTimestringToDateTime(rx.registratieTijdAansprakelijkheid)
                                        .Aansprakelijkheid.TransactieBedrijfsvoorraad = rx.transactiecodeOrb

                                        .ToelichtingVrijwaringsbewijs = rx.toelichting_aanspr_vwb
                                        .Kenteken = rx.kenteken
                                        .KentekenDuplicaatcode = rx.duplicaatcode
                                        .Meldcode = rx.meldcode
                                        ' The counter values are copied from the request, not from
                                        ' the reply.
                                        .Tellerstand = data.Aanvraag.Tellerstand
                                        .TellerEenheid = data.Aanvraag.TellerEenheid

                                        ' Referentieidhen is overwritten only when the reply has
                                        ' an oradId. Otherwise the earlier value stays.
                                        If (rx.oradId IsNot Nothing) Then .Referentieidhen = rx.oradId

                                        ' The ?. operator yields Nothing when vrijwaringsBewijs is
                                        ' missing, so the PDF is decoded only when a non-empty
                                        ' string arrives.
                                        If Not String.IsNullOrEmpty(rx.vrijwaringsBewijs?.pdf) Then .VrijwaringsbewijsPdf = Base64Decode(rx.vrijwaringsBewijs.pdf)

                                        ' The current AlleVelden is passed in, not Nothing, and
                                        ' the last argument is True. The other branches pass
                                        ' Nothing and False here.
                                        .AlleVelden = CreatePropertyList(rx, provider, .AlleVelden, True, "", True)

                                        ' Only kinds "F" and "S" count as failure, and the answer
                                        ' fields above are still filled. For kind "F", number 12
                                        ' and text "abc" the message becomes "F.12 - abc".
                                        If Not String.IsNullOrEmpty(rx.meldingSoort) AndAlso (rx.meldingSoort = "F" OrElse rx.meldingSoort = "S") Then
                                            res.OK = False
                                            res.Message = $"{rx.meldingSoort}.{rx.meldingNummer} - {rx.melding}"
                                            res.Code = Result.ErrorCodes.DienstOpvraag
                                        Else
                                            res.OK = True
                                        End If
                                    End With

                                Else
                                    ' Reached only when the runner returns Nothing without
                                    ' throwing.
                                    res.OK = False
                                    res.Message = "Geen antwoord ontvangen."
                                    res.Code = Result.ErrorCodes.SOAP
                                End If

                            End Using

                        Catch ex As Exception
                            ' No request XML is passed here, only an empty string.
                            res = HandleException(ex, service, Result.ErrorCodes.DienstOpvraag,
                                RDW_Dienst.ORX_aanvragenAutodemontage, "")
                        Finally
                            service.Dispose()
                            service = Nothing
                        End Try
                    End If

            End Select

        Catch ex As Exception
            ' Catches failures outside the inner Try blocks, such as request mapping, CByte
            ' overflow or a throwing AddSecurityHeaders. They are reported with code Dienst rather
            ' than DienstOpvraag.
            res = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.ORX_aanvragenAutodemontage, "")
        End Try


        ' This single exit returns whichever Result was set last: the starting failure, the header
        ' result, the call outcome or the handled exception.
        Return res

    End Function

#End Region

End Class
