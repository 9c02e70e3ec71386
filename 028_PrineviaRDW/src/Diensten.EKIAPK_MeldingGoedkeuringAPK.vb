' Sends an approved APK (periodic vehicle inspection) report to one of three providers and fills
' the answer object with what comes back. dienstEKIAPK_MeldingGoedkeuringAPK picks a branch by
' provider: RDC, VWE or A2SP. Each branch first turns data.Aanvraag into that provider's request
' type and adds security headers to a new web service client. It then makes a blocking call
' through a Threader helper, copies the response into data.Antwoord and disposes the client. Every
' outcome is returned as a Result. OK is True only after a response has been fully mapped. A
' missing response gives a SOAP error, and exceptions are turned into a Result by HandleException.
Imports Prinevia
Imports Prinevia.Common
Imports Prinevia.Generic
Imports Prinevia.Generic.MainLib
Imports Prinevia.Generic.ConversionUtils
Imports Prinevia.RDW.GenericFunctions
Imports Prinevia.RDW.ConversieFuncties

Partial Public Class Diensten

#Region "Keurings Applicatie Planning Kantoor"
#Region "EKIAPK - Melding Goedkeuring APK"
    ''' <summary>
    ''' data is passed ByRef and the answer is written into data.Antwoord in place. Defects from a
    ''' response are appended to the existing Antwoord.VoertuigGebreken list, which is never cleared
    ''' here. username and password go to AddSecurityHeaders for every provider. VWE also puts them
    ''' in its client block, and A2SP also passes them as call arguments.
    ''' </summary>
    Public Function dienstEKIAPK_MeldingGoedkeuringAPK(ByRef data As dataEKIAPK_MeldingGoedkeuringAPK, provider As RDW_Provider, username As String, password As String) As Result
        ' Starts as a failed Result. If provider matches none of the three cases, this value is
        ' returned unchanged with OK False.
        Dim lResult As New Result(False)
        Try
            ' Each Case builds its own request and webservice variables, so the branches share no
            ' state besides data and lResult.
            Select Case provider
                Case RDW_Provider.RDC

                    ' In the RDC branch the request is built before the inner Try. An exception
                    ' while mapping data.Aanvraag goes to the outer Catch and gets
                    ' ErrorCodes.Dienst instead of DienstOpvraag.
                    Dim rdc_request As New RDC.EKIAPK.opvoerenMeldingGoedkeuringAPK
                    With data.Aanvraag
                        rdc_request.IndicatieLichtZwaar = .IndicatieLichtZwaar
                        rdc_request.SoortErkenningKeuringsinstantie = .SoortErkenningKeuringsinstantie
                        ' The serializer writes an optional value element only when its matching
                        ' Specified flag is True. So both kinds of recognition and report are
                        ' always sent, even at their default values.
                        rdc_request.SoortErkenningKeuringsinstantieSpecified = True
                        rdc_request.SoortMeldingKeuringsinstantie = .SoortMeldingKeuringsinstantie
                        rdc_request.SoortMeldingKeuringsinstantieSpecified = True
                        rdc_request.RDCNummer = .RDCNummer
                        rdc_request.KINummerMelding = .KINummerMelding
                        rdc_request.Kenteken = .Kenteken
                        rdc_request.Meldcode = .Meldcode
                        ' Only A, E and T have an RDC counterpart. Any other value, such as NVT,
                        ' sets Specified False so the element is left out of the request.
                        Select Case .RedenNietUitlezenVerbruik
                            Case RDW_RedenNietUitlezenVerbruik.A
                                rdc_request.RedenNietUitlezenVerbruikSpecified = True
                                rdc_request.RedenNietUitlezenVerbruik = RDC.EKIAPK.RedenNietUitlezenVerbruik.A

                            Case RDW_RedenNietUitlezenVerbruik.E
                                rdc_request.RedenNietUitlezenVerbruikSpecified = True
                                rdc_request.RedenNietUitlezenVerbruik = RDC.EKIAPK.RedenNietUitlezenVerbruik.E

                            Case RDW_RedenNietUitlezenVerbruik.T
                                rdc_request.RedenNietUitlezenVerbruikSpecified = True
                                rdc_request.RedenNietUitlezenVerbruik = RDC.EKIAPK.RedenNietUitlezenVerbruik.T

                            Case Else
                                rdc_request.RedenNietUitlezenVerbruikSpecified = False
                        End Select
                        ' A vehicle without a meter gets an empty Void GeenTeller element and no
                        ' Tellerstand. Otherwise the reading goes out as a TellerstandSpecificatie
                        ' holding the unit and the reading as text.
                        If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                            rdc_request.GeenTeller = New RDC.EKIAPK.Void
                        Else
                            Dim tstand As New RDC.EKIAPK.TellerstandSpecificatie With {
                                .Eenheid = data.Aanvraag.TellerEenheid,
                                .Value = data.Aanvraag.TellerstandAsString
                            }
                            rdc_request.Tellerstand = tstand
                        End If
                        rdc_request.PasnummerKeurmeester = .PasnummerKeurmeester
                        rdc_request.PincodeKeurmeester = .PincodeKeurmeester
                        ' The sample address is copied field by field into the RDC address type.
                        ' The country code is sent as the text of its value.
                        Dim adres As New RDC.EKIAPK.Adres
                        adres.Huisnummer = .AdresSteekproef.Huisnummer
                        adres.HuisnummerToevoeging = .AdresSteekproef.HuisnummerToevoeging
                        adres.Landcode = .AdresSteekproef.Landcode.ToString
                        adres.Postcode = .AdresSteekproef.Postcode
                        ' The street is passed through MaxLength with a limit of 24 before it is
                        ' sent. For example, a 30-character street name is capped to fit that
                        ' limit.
                        adres.Straat = Common.StringFunctions.MaxLength(.AdresSteekproef.Straat, 24)
                        adres.Woonplaats = .AdresSteekproef.Woonplaats
                        ' The caravan or houseboat reference and its Specified flag are copied
                        ' only when the source marks it as specified. Otherwise the RDC address
                        ' keeps its default and the element is omitted.
                        If .AdresSteekproef.WoonwagenAanBoordVerwijzingSpecified Then
                            adres.WoonwagenAanBoordVerwijzingSpecified = .AdresSteekproef.WoonwagenAanBoordVerwijzingSpecified
                            adres.WoonwagenAanBoordVerwijzing = .AdresSteekproef.WoonwagenAanBoordVerwijzing
                        End If
                        rdc_request.AdresSteekproef = adres

                        ' The array's upper bound is Count - 1, so it has exactly one slot per
                        ' defect. Three defects give indexes 0 to 2. An empty list gives upper
                        ' bound -1, which is a zero-length array.
                        Dim VoertuigGebreken((.VoertuigGebreken.Count - 1)) As RDC.EKIAPK.VoertuigGebrek
                        Dim idx As Integer = 0
                        For Each gebrek As RDW_VoertuigGebrek In .VoertuigGebreken
                            Dim item As New RDC.EKIAPK.VoertuigGebrek
                            ' RDC takes the defect count as text, so an integer count of 2 is sent
                            ' as "2". Action, code and explanation are copied unchanged.
                            item.GebrekAantal = gebrek.GebrekAantal.ToString
                            item.GebrekActie = gebrek.GebrekActie
                            item.GebrekIdentificatie = gebrek.GebrekIdentificatie
                            item.GebrekToelichting = gebrek.GebrekToelichting
                            VoertuigGebreken(idx) = item
                            ' idx advances in step with the For Each, so slot idx holds the defect
                            ' at the same position in the source list.
                            idx = idx + 1
                        Next
                        ' The VoertuigGebreken wrapper is attached only when at least one defect
                        ' exists. With none, the request carries no defects element at all.
                        If VoertuigGebreken.Count > 0 Then
                            Dim gebreken As New RDC.EKIAPK.VoertuigGebreken
                            gebreken.VoertuigGebrek = VoertuigGebreken
                            rdc_request.VoertuigGebreken = gebreken
                        End If
                    End With
                    Dim webservice As New RDC.EKIAPK.EKI
                    ' Security headers are added before the call. If AddSecurityHeaders reports
                    ' failure, its Result is returned at once and no request is sent.
                    lResult = AddSecurityHeaders(webservice, username, password, provider, "RDW Diensten", Nothing)
                    If Not lResult.ToBoolean Then Return lResult
                    Try
                        With data.Antwoord
                            Dim thread As New Threader
                            ' The web method is called through ThreadedFunctionBlocking with
                            ' rdc_request as its only argument. The returned value is assigned to
                            ' the RDC answer type, and the response SOAP envelope is then logged.
                            Dim rdc_response As RDC.EKIAPK.opvoerenMeldingGoedkeuringAPKAntw = thread.ThreadedFunctionBlocking(AddressOf webservice.opvoerenMeldingGoedkeuringAPK, {rdc_request})
                            ' Het antwoord zou niet null mogen zijn, maar is het soms wel. Duidt op een probleem
                            WriteToLog("RDC - dienstEKIAPK_MeldingGoedkeuringAPK", webservice.ResponseSoapContext.Envelope.InnerXml)
                            ' A Nothing response is reported as a SOAP error with the message
                            ' "Geen antwoord ontvangen." and nothing is written to data.Antwoord.
                            If rdc_response IsNot Nothing Then
                                .VervaldatumKeuring = rdc_response.VervaldatumKeuring
                                .IndicatieLichtZwaar = rdc_response.IndicatieLichtZwaar
                                .SoortErkenningKeuringsinstantie = rdc_response.SoortErkenningKeuringsinstantie
                                .SoortMeldingKeuringsinstantie = rdc_response.SoortMeldingKeuringsinstantie
                                .RDCNummer = rdc_response.RDCNummer
                                .KINummerMelding = rdc_response.KINummerMelding
                                .KINummerInrichting = rdc_response.KINummerInrichting
                                .Kenteken = rdc_response.Kenteken
                                .Meldcode = rdc_response.Meldcode
                                ' The fuel-use reason is overwritten only when RDC marks it as
                                ' specified. Otherwise Antwoord keeps whatever value it already
                                ' had.
                                If rdc_response.RedenNietUitlezenVerbruikSpecified Then
                                    .RedenNietUitlezenVerbruik = rdc_response.RedenNietUitlezenVerbruik
                                End If
                                ' The meter reading comes back as text and is converted with
                                ' TellerstandFromString. When RDC returns no Tellerstand,
                                ' Antwoord's reading and unit are left untouched.
                                If rdc_response.Tellerstand IsNot Nothing Then
                                    .Tellerstand = dataEKIAPK_MeldingAfkeuringAPK.antwoordClass.TellerstandFromString(rdc_response.Tellerstand.Value)
                                    .TellerEenheid = rdc_response.Tellerstand.Eenheid
                                End If
                                .PasnummerKeurmeester = rdc_response.PasnummerKeurmeester
                                .PincodeKeurmeester = rdc_response.PincodeKeurmeester
                                .TransactiecodeErkenning = rdc_response.TransactiecodeErkenning
                                .MeldingsdatumKeuringsinstantie = rdc_response.MeldingsdatumKeuringsinstantie
                                .MeldingstijdKeuringsinstantie = rdc_response.MeldingstijdKeuringsinstantie
                                .RDWMelding = rdc_response.RDWMelding
                                ' The cusum status is stored as the text of the enum value, or as
                                ' an empty string when RDC did not specify it.
                                If rdc_response.StatusCusumKeurmeesterSpecified Then
                                    .Cusumstand = rdc_response.StatusCusumKeurmeester.ToString
                                Else
                                    .Cusumstand = ""
                                End If
                                ' The end of quarantine time and the sample indicator are set to
                                ' Nothing when RDC leaves them unspecified. Values from an earlier
                                ' call therefore do not carry over.
                                If rdc_response.EindeQuarantaineTijdSpecified Then
                                    .EindeQuarantaineTijd = rdc_response.EindeQuarantaineTijd
                                Else
                                    .EindeQuarantaineTijd = Nothing
                                End If
                                If rdc_response.SteekproefKIIndicatorSpecified Then
                                    ' The sample indicator becomes True only when RDC returns J.
                                    ' Any other specified value gives False.
                                    .SteekproefKIIndicator = rdc_response.SteekproefKIIndicator = RDC.EKIAPK.SteekproefKIIndicator.J
                                Else
                                    .SteekproefKIIndicator = Nothing
                                End If
                                If rdc_response.VoertuigGebreken IsNot Nothing Then
                                    ' Each returned defect is converted back to RDW_VoertuigGebrek
                                    ' and appended in RDC order.
                                    For Each gebrek In rdc_response.VoertuigGebreken.VoertuigGebrek
                                        Dim item As New RDW_VoertuigGebrek
                                        item.GebrekAantal = gebrek.GebrekAantal
                                        item.GebrekActie = gebrek.GebrekActie
                                        item.GebrekIdentificatie = gebrek.GebrekIdentificatie
                                        item.GebrekToelichting = gebrek.GebrekToelichting
                                        .VoertuigGebreken.Add(item)
                                    Next
                                End If
                                ' AlleVelden gets a property list built from the whole RDC
                                ' response, including fields that have no dedicated Antwoord
                                ' property.
                                .AlleVelden = CreatePropertyList(rdc_response, provider, Nothing, True, "", True)
                                lResult.OK = True
                            Else
                                lResult.OK = False
                                lResult.Message = "Geen antwoord ontvangen."
                                lResult.Code = Result.ErrorCodes.SOAP
                            End If
                        End With
                    Catch ex As Exception
                        ' Exceptions from the call or from mapping the response are passed to
                        ' HandleException with the client, the service id and the request
                        ' serialized by ToXML. Its Result replaces lResult.
                        lResult = HandleException(ex, webservice, Diensten.Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvoerenMeldingGoedkeuringAPK, ToXML(rdc_request))
                    Finally
                        ' The client is disposed after both success and failure of the call and
                        ' response mapping.
                        webservice.Dispose()
                        webservice = Nothing
                    End Try


                Case RDW_Provider.VWE
                    ' The VWE request combines three parts: an APK block, a vehicle block and a
                    ' client block with credentials.
                    Dim vwe_request As New VWE.EKIAPK.cAPK_XMLInVersturenV5

                    With data.Aanvraag
                        Dim vwe_apk As New VWE.EKIAPK.cApkInvoerV4
                        Dim vwe_voertuig As New VWE.EKIAPK.cVoertuigAPKV3

                        ' goedgekeurd is always True here, which marks the report as an approval.
                        vwe_apk.goedgekeurd = True
                        ' The recognition type is sent as its enum name. The response value is
                        ' later parsed back with Enum.Parse, so the name VWE returns must match an
                        ' RDW_SoortErkenningKeuringsinstantie member.
                        vwe_apk.soorterkenning = .SoortErkenningKeuringsinstantie.ToString
                        vwe_voertuig.kenteken = .Kenteken
                        vwe_voertuig.meldcode = .Meldcode
                        ' VWE marks a missing meter with status code "X" and then gets no reading
                        ' or unit. Otherwise the unit is sent as text made by
                        ' TellerstandEenheidToString.
                        If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                            vwe_voertuig.statuscodetellerstand = "X"
                        Else
                            vwe_voertuig.tellerstand = .Tellerstand
                            vwe_voertuig.afstandseenheidtellerstand = TellerstandEenheidToString(.TellerEenheid)
                        End If
                        vwe_apk.keurmeesterpasnummer = .PasnummerKeurmeester
                        vwe_apk.keurmeesterpincode = .PincodeKeurmeester
                        ' Only E and T are passed on as letters. For A or any other value the
                        ' field is left unset.
                        Select Case .RedenNietUitlezenVerbruik
                            Case RDW_RedenNietUitlezenVerbruik.E
                                vwe_apk.redenafwijkenaanleverenbrandstofverbruik = "E"

                            Case RDW_RedenNietUitlezenVerbruik.T
                                vwe_apk.redenafwijkenaanleverenbrandstofverbruik = "T"

                        End Select
                        ' Defects are split into one list per VWE point type. afkeurpunten has no
                        ' Case that adds to it, so it is sent as an empty array.
                        Dim adviespunten As New List(Of VWE.EKIAPK.Adviespunt)
                        Dim opmerkingen As New List(Of VWE.EKIAPK.Opmerking)
                        Dim reparatieadviespunten As New List(Of VWE.EKIAPK.ReparatieAdviespunt)
                        Dim reparatiepunten As New List(Of VWE.EKIAPK.Reparatiepunt)
                        Dim afkeurpunten As New List(Of VWE.EKIAPK.Afkeurpunt)
                        For Each gebrek As RDW_VoertuigGebrek In .VoertuigGebreken
                            ' The action is compared in upper case, so "adv" and "ADV" both match.
                            ' REP and AFK both become repair points, and only repair points carry
                            ' a count. Actions outside these five are dropped.
                            Select Case UCase(gebrek.GebrekActie)
                                Case "ADV"
                                    adviespunten.Add(New VWE.EKIAPK.Adviespunt With {
                                        .code = gebrek.GebrekIdentificatie,
                                        .toelichting = gebrek.GebrekToelichting
                                        })
                                Case "REP", "AFK"
                                    reparatiepunten.Add(New VWE.EKIAPK.Reparatiepunt With {
                                        .code = gebrek.GebrekIdentificatie,
                                        .aantal = gebrek.GebrekAantal,
                                        .toelichting = gebrek.GebrekToelichting
                                    })
                                Case "OPM"
                                    opmerkingen.Add(New VWE.EKIAPK.Opmerking With {
                                            .code = gebrek.GebrekIdentificatie,
                                            .toelichting = gebrek.GebrekToelichting
                                        })
                                Case "RAP"
                                    reparatieadviespunten.Add(New VWE.EKIAPK.ReparatieAdviespunt With {
                                            .code = gebrek.GebrekIdentificatie,
                                            .toelichting = gebrek.GebrekToelichting
                                        })
                            End Select
                        Next
                        vwe_apk.adviespunten = adviespunten.ToArray
                        vwe_apk.opmerkingen = opmerkingen.ToArray
                        vwe_apk.reparatieadviespunten = reparatieadviespunten.ToArray
                        vwe_apk.reparatiepunten = reparatiepunten.ToArray
                        vwe_apk.afkeurpunten = afkeurpunten.ToArray
                        ' The VWE client block is built from the credentials and the RDC number,
                        ' with an empty fourth argument.
                        vwe_request.client = VWEClientEKIAPK(username, password, .RDCNummer, "")
                        vwe_request.apk = vwe_apk
                        vwe_request.voertuig = vwe_voertuig
                    End With

                    Dim webservice As New VWE.EKIAPK.wsAPK
                    ' The same header step as RDC. A failed Result ends the method before the
                    ' call, and the client is not disposed on that path.
                    lResult = AddSecurityHeaders(webservice, username, password, provider, "RDW Diensten", Nothing)
                    If Not lResult.ToBoolean Then Return lResult
                    Try
                        Dim thread As New Threader
                        ' process is called through ThreadedFunctionBlocking with vwe_request as
                        ' its only argument.
                        Dim vwe_response As VWE.EKIAPK.cAPK_XMLOutVersturenV6 = thread.ThreadedFunctionBlocking(AddressOf webservice.process, {vwe_request})

                        ' Fields are copied only when a response exists and CheckVWEAntwoordEKIAPK
                        ' accepts its login result and transaction. Any other case gives the same
                        ' SOAP "Geen antwoord ontvangen." error as a Nothing response.
                        If vwe_response IsNot Nothing AndAlso CheckVWEAntwoordEKIAPK(vwe_response.loginresult, vwe_response.transactie) Then
                            With data.Antwoord
                                .VervaldatumKeuring = vwe_response.transactie.vervaldatumkeuring
                                ' Enum.Parse throws on a name that does not match, and the
                                ' exception ends in the Catch below. The reading and unit are only
                                ' copied when the status code is not "X". With "X", Antwoord keeps
                                ' its earlier values.
                                .SoortErkenningKeuringsinstantie = System.Enum.Parse(GetType(RDW_SoortErkenningKeuringsinstantie), vwe_response.apk.soorterkenning)
                                .Kenteken = vwe_response.voertuig.kenteken
                                .Meldcode = vwe_response.voertuig.meldcode
                                ' The RDC number is read back from the end-user customer number in
                                ' the client authentication part of the response.
                                .RDCNummer = vwe_response.client.authenticatie.eindgebruiker.klantnummer
                                If vwe_response.voertuig.statuscodetellerstand.ToUpper <> "X" Then
                                    .Tellerstand = vwe_response.voertuig.tellerstand
                                    .TellerEenheid = StringToTellerstandEenheid(vwe_response.voertuig.afstandseenheidtellerstand)
                                End If
                                .PasnummerKeurmeester = vwe_response.apk.keurmeesterpasnummer
                                .PincodeKeurmeester = vwe_response.apk.keurmeesterpincode
                                If vwe_response.apk IsNot Nothing AndAlso vwe_response.apk.kinummerinrichting IsNot Nothing Then
                                    .KINummerInrichting = vwe_response.apk.kinummerinrichting
                                End If
                                ' VWE returns no report number, so KINummerMelding is cleared to
                                ' an empty string.
                                .KINummerMelding = ""
                                .TransactiecodeErkenning = vwe_response.transactie.referentieidhen
                                ' Both the report date and the report time are filled from the
                                ' single registration date-time value in the transaction.
                                .MeldingsdatumKeuringsinstantie = vwe_response.transactie.datumtijdregistratierdw
                                .MeldingstijdKeuringsinstantie = vwe_response.transactie.datumtijdregistratierdw
                                If vwe_response IsNot Nothing AndAlso vwe_response.apk IsNot Nothing AndAlso vwe_response.apk.statuscusumstandkm IsNot Nothing Then
                                    .Cusumstand = vwe_response.apk.statuscusumstandkm
                                Else
                                    .Cusumstand = ""
                                End If
                                If vwe_response.transactie IsNot Nothing Then
                                    .RDWMelding = vwe_response.transactie.kortemelding
                                End If
                                ' A missing or empty waiting time, or "00:00", means there is no
                                ' quarantine, so EindeQuarantaineTijd becomes Nothing. Any other
                                ' value is stored as returned.
                                If vwe_response.transactie.wachttijd = Nothing OrElse vwe_response.transactie.wachttijd = "00:00" OrElse vwe_response.transactie.wachttijd = "" Then
                                    .EindeQuarantaineTijd = Nothing
                                Else
                                    .EindeQuarantaineTijd = vwe_response.transactie.wachttijd
                                End If
                                ' An empty reason leaves Antwoord unchanged. "E" and "T" map to
                                ' their enum members, and any other letter maps to NVT.
                                If Not String.IsNullOrEmpty(vwe_response.apk.redenafwijkenaanleverenbrandstofverbruik) Then
                                    If vwe_response.apk.redenafwijkenaanleverenbrandstofverbruik = "E" Then
                                        .RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.E
                                    ElseIf vwe_response.apk.redenafwijkenaanleverenbrandstofverbruik = "T" Then
                                        .RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.T
                                    Else
                                        .RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.NVT
                                    End If
                                End If
                                ' Adviespunten
                                If vwe_response.apk.adviespunten IsNot Nothing Then
                                    ' VWE points are turned back into generic defects in the order
                                    ' advice, repair, remark, repair advice, each tagged with its
                                    ' action code. Only repair points carry a real count; the
                                    ' others get a count of 1.
                                    For Each adviespunt In vwe_response.apk.adviespunten.ToList
                                        ' FixDBNullString supplies an empty string as the fallback
                                        ' for a missing explanation.
                                        .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {
                                            .GebrekAantal = 1,
                                            .GebrekActie = "ADV",
                                            .GebrekIdentificatie = adviespunt.code,
                                            .GebrekToelichting = FixDBNullString(adviespunt.toelichting, "")
                                        })
                                    Next
                                End If
                                ' Reparatiepunten
                                If vwe_response.apk.reparatiepunten IsNot Nothing Then
                                    ' Repair points come back tagged REP, including points sent as
                                    ' AFK. The round trip therefore does not keep the AFK action.
                                    For Each reparatiepunt In vwe_response.apk.reparatiepunten.ToList
                                        .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {
                                            .GebrekAantal = reparatiepunt.aantal,
                                            .GebrekActie = "REP",
                                            .GebrekIdentificatie = reparatiepunt.code,
                                            .GebrekToelichting = FixDBNullString(reparatiepunt.toelichting, "")
                                        })
                                    Next
                                End If
                                ' Opmerkingen
                                If vwe_response.apk.opmerkingen IsNot Nothing Then
                                    For Each opmerking In vwe_response.apk.opmerkingen.ToList
                                        .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {
                                            .GebrekAantal = 1,
                                            .GebrekActie = "OPM",
                                            .GebrekIdentificatie = opmerking.code,
                                            .GebrekToelichting = FixDBNullString(opmerking.toelichting, "")
                                        })
                                    Next
                                End If
                                ' Reparatieadviespunten
                                If vwe_response.apk.reparatieadviespunten IsNot Nothing Then
                                    For Each reparatieadviespunt In vwe_response.apk.reparatieadviespunten.ToList
                                        .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {
                                                .GebrekAantal = 1,
                                                .GebrekActie = "RAP",
                                                .GebrekIdentificatie = reparatieadviespunt.code,
                                                .GebrekToelichting = FixDBNullString(reparatieadviespunt.toelichting, "")
                                            })
                                    Next
                                End If
                                ' AlleVelden is built from the whole VWE response, the same way as
                                ' in the RDC branch.
                                .AlleVelden = CreatePropertyList(vwe_response, provider, Nothing, True, "", True)
                            End With
                            lResult.OK = True
                        Else
                            lResult.OK = False
                            lResult.Message = "Geen antwoord ontvangen."
                            lResult.Code = Result.ErrorCodes.SOAP
                        End If
                    Catch ex As Exception
                        ' HandleException receives the request as XML so the failing call can be
                        ' reported with its input.
                        lResult = HandleException(ex, webservice, Diensten.Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvoerenMeldingGoedkeuringAPK, ToXML(vwe_request))
                    Finally
                        webservice.Dispose()
                        webservice = Nothing
                    End Try

                Case RDW_Provider.A2SP
                    ' Here the client and security headers are set up before the request is built.
                    ' Request building sits inside the Try, so mapping errors are also reported as
                    ' DienstOpvraag.
                    Dim webservice As New A2SP.APK.Backend_ApkService
                    lResult = AddSecurityHeaders(webservice, username, password, provider, "RDW Diensten", Nothing)
                    If Not lResult.ToBoolean Then Return lResult
                    Try
                        With data.Aanvraag
                            Dim tellerstand As New A2SP.APK.Cls_Backend_DataTypes_Rdw_Teller
                            ' The unit text is always sent. The reading is set only when a meter
                            ' exists, so for Geen_Teller the stand keeps its default.
                            tellerstand.eenheid = TellerstandEenheidToString(.TellerEenheid)
                            If .TellerEenheid <> RDW_TellerstandEenheid.Geen_Teller Then
                                tellerstand.stand = .Tellerstand
                            End If
                            Dim gebreken As New List(Of A2SP.APK.Cls_Backend_DataTypes_Rdw_Gebrek)
                            For Each gebrek As RDW_VoertuigGebrek In .VoertuigGebreken
                                ' A2SP takes one flat list of defects, each carrying its action.
                                ' ADV, OPM and RAP are sent with count 1, and AFK is sent as REP
                                ' with its own count. Unknown actions are skipped.
                                Select Case UCase(gebrek.GebrekActie)
                                    Case "ADV"
                                        gebreken.Add(New A2SP.APK.Cls_Backend_DataTypes_Rdw_Gebrek With {
                                            .soortActie = "ADV",
                                            .aantal = 1,
                                            .code = gebrek.GebrekIdentificatie,
                                            .toelichting = gebrek.GebrekToelichting
                                        })
                                    Case "REP", "AFK"
                                        gebreken.Add(New A2SP.APK.Cls_Backend_DataTypes_Rdw_Gebrek With {
                                            .soortActie = "REP",
                                            .aantal = gebrek.GebrekAantal,
                                            .code = gebrek.GebrekIdentificatie,
                                            .toelichting = gebrek.GebrekToelichting
                                        })
                                    Case "OPM"
                                        gebreken.Add(New A2SP.APK.Cls_Backend_DataTypes_Rdw_Gebrek With {
                                            .soortActie = "OPM",
                                            .aantal = 1,
                                            .code = gebrek.GebrekIdentificatie,
                                            .toelichting = gebrek.GebrekToelichting
                                        })
                                    Case "RAP"
                                        gebreken.Add(New A2SP.APK.Cls_Backend_DataTypes_Rdw_Gebrek With {
                                            .soortActie = "RAP",
                                            .aantal = 1,
                                            .code = gebrek.GebrekIdentificatie,
                                            .toelichting = gebrek.GebrekToelichting
                                        })

                                End Select
                            Next
                            ' The vehicle class becomes one letter: l for light, z for heavy, t
                            ' for agricultural. Any other class is sent as an empty string.
                            Dim soortVoertuig As String = ""
                            If .IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Licht Then
                                soortVoertuig = "l"
                            ElseIf .IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Zwaar Then
                                soortVoertuig = "z"
                            ElseIf .IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Landbouw Then
                                soortVoertuig = "t"
                            End If
                            ' As with VWE, only E and T are sent. Every other reason goes out as
                            ' an empty string.
                            Dim redennietuitlezen As String = String.Empty
                            If .RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.E Then
                                redennietuitlezen = "E"
                            ElseIf .RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.T Then
                                redennietuitlezen = "T"
                            End If

                            ' ThreaderV2 is typed to the A2SP result and disposed by the Using
                            ' block after the call and its handling.
                            Using thread As New ThreaderV2(Of A2SP.APK.Backend_Apk_Result_OpvoerenGoedkeur)
                                ' The lambda reads fields of data.Aanvraag through the With block
                                ' and sends the sample details from SteekproefGegevens. If
                                ' SteekproefGegevens is Nothing, the exception is raised inside
                                ' the Try and reaches HandleException.
                                Dim response = thread.ThreadedFunctionBlocking(Function() webservice.opvoerenGoedkeuring(gebruikersnaam:=username, pwd:=password, transactiecode:=.Klantreferentie, klantId:=.RDCNummer, kinummer:=.KINummerMelding, pasnummerKeurmeester:=.PasnummerKeurmeester, kenteken:=.Kenteken, meldCode:=.Meldcode, tellerstand:=tellerstand, statuscusumstand:=.Cusumstand, gebreken:=gebreken.ToArray, steekproef:=.SteekproefKIIndicator, steekproefKeuze:=.SteekproefGegevens.SteekproefKeuzeOmschrijving.ToString, geringdAantal:=.SteekproefGegevens.GeringdAantal, onderzochtAantal:=.SteekproefGegevens.OnderzochtAantal, geletterdLicht:=.SteekproefGegevens.Letter, protocol:=.SteekproefGegevens.Protocol, soortVoertuig:=soortVoertuig, redenNietUitlezen:=redennietuitlezen))
                                If response Is Nothing Then
                                    lResult.OK = False
                                    lResult.Message = "Geen antwoord ontvangen."
                                    lResult.Code = Result.ErrorCodes.SOAP
                                Else
                                    With data.Antwoord
                                        ' A non-empty meldingSoort of F or S counts as a failure,
                                        ' and the message is built as soort.nummer - melding.
                                        ' Other non-empty kinds are not treated as errors, and the
                                        ' answer is mapped as usual.
                                        If Not String.IsNullOrEmpty(response.meldingSoort) Then
                                            If response.meldingSoort = "F" OrElse response.meldingSoort = "S" Then
                                                lResult.OK = False
                                                lResult.Message = $"{response.meldingSoort}.{response.meldingNummer} - {response.melding}"
                                                lResult.Code = Result.ErrorCodes.DienstOpvraag
                                                ' Leaves the provider Select. The Using and the
                                                ' Finally still dispose, and the method returns
                                                ' lResult with OK False and Code DienstOpvraag.
                                                Exit Select
                                            End If
                                        End If
                                        ' apkId is nullable and is stored as TransactieID only
                                        ' when it has a value.
                                        If response.apkId.HasValue Then
                                            .TransactieID = response.apkId.ToString
                                        End If
                                        ' A2SP returns dates and times as text, which the A2SP
                                        ' helper functions convert. An erkenning text that is not
                                        ' an enum name makes Enum.Parse throw.
                                        .VervaldatumKeuring = A2SPDatestringToDate(response.vervalDatumKeuring)
                                        .SoortErkenningKeuringsinstantie = CType([Enum].Parse(GetType(RDW_SoortErkenningKeuringsinstantie), response.erkenning), RDW_SoortErkenningKeuringsinstantie)
                                        .Kenteken = response.kenteken
                                        ' Meldcode and RDCNummer are copied from the request, not
                                        ' read from the response.
                                        .Meldcode = data.Aanvraag.Meldcode
                                        .RDCNummer = data.Aanvraag.RDCNummer

                                        ' With no meter data or an empty unit, Antwoord gets
                                        ' Geen_Teller with reading 0. Otherwise a missing stand
                                        ' also falls back to 0 through FixDBNullInt.
                                        If response.teller Is Nothing OrElse String.IsNullOrEmpty(response.teller.eenheid) Then
                                            .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                                            .Tellerstand = 0
                                        Else
                                            .TellerEenheid = ConversieFuncties.StringToTellerstandEenheid(response.teller.eenheid)
                                            .Tellerstand = FixDBNullInt(response.teller.stand, 0)
                                        End If

                                        .PasnummerKeurmeester = response.pasnummerKeurmeester
                                        ' The fuel-use reason is copied from the request.
                                        .RedenNietUitlezenVerbruik = data.Aanvraag.RedenNietUitlezenVerbruik
                                        .KINummerMelding = response.keuringsinstantieNummer
                                        .TransactiecodeErkenning = response.transactiecode
                                        .MeldingsdatumKeuringsinstantie = A2SPDatestringToDate(response.datumMelding)
                                        .MeldingstijdKeuringsinstantie = A2SPTimestringToDateTime(response.tijdMelding)
                                        .Cusumstand = response.cusumstandStatusKeurmeester
                                        ' The sample indicator and the end of quarantine time are
                                        ' set only when steekproef is True. For False or no value,
                                        ' both keep their earlier values in Antwoord.
                                        If response.steekproef.HasValue AndAlso response.steekproef.Value Then
                                            .SteekproefKIIndicator = response.steekproef
                                            If response.steekproefGegevens IsNot Nothing AndAlso response.steekproefGegevens.eindeQuarantaineTijd IsNot Nothing Then
                                                .EindeQuarantaineTijd = A2SPTimestringToDateTime(response.steekproefGegevens.eindeQuarantaineTijd)
                                            End If
                                        End If
                                        If response.gebreken IsNot Nothing Then
                                            For Each item In response.gebreken
                                                ' A defect without a count is stored with count 1.
                                                ' The action is stored in upper case so it matches
                                                ' the codes used when sending.
                                                If item.aantal.HasValue Then
                                                    .VoertuigGebreken.Add(
                                                        New RDW_VoertuigGebrek With {
                                                            .GebrekAantal = item.aantal.Value,
                                                            .GebrekActie = item.soortActie.ToUpper,
                                                            .GebrekIdentificatie = item.code,
                                                            .GebrekToelichting = FixDBNullString(item.toelichting, "")
                                                        }
                                                    )
                                                Else
                                                    .VoertuigGebreken.Add(
                                                        New RDW_VoertuigGebrek With {
                                                            .GebrekAantal = 1,
                                                            .GebrekActie = item.soortActie.ToUpper,
                                                            .GebrekIdentificatie = item.code,
                                                            .GebrekToelichting = FixDBNullString(item.toelichting, "")
                                                        }
                                                    )
                                                End If
                                            Next
                                        End If
                                        ' AlleVelden is filled before OK is set, so a Result with
                                        ' OK True always comes with a property list of the
                                        ' response.
                                        .AlleVelden = CreatePropertyList(response, provider, Nothing, True, "", True)
                                        lResult.OK = True
                                    End With
                                End If
                            End Using
                        End With
                    Catch ex As Exception
                        ' Unlike the other branches, no request XML is passed here because A2SP
                        ' gets its input as separate arguments.
                        lResult = HandleException(ex, webservice, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvoerenMeldingGoedkeuringAPK, "")
                    Finally
                        webservice.Dispose()
                        webservice = Nothing
                    End Try
            End Select
        Catch ex As Exception
            ' This outer handler catches what escapes the inner blocks, such as RDC or VWE
            ' request-building errors. It passes no client and uses ErrorCodes.Dienst.
            lResult = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.EKIAPK_opvoerenMeldingGoedkeuringAPK, "")
        End Try
        ' The single exit for all normal paths. The early returns after a failed header step and
        ' the Exit Select also end here with their own lResult.
        Return lResult
    End Function
#End Region
#End Region

End Class
