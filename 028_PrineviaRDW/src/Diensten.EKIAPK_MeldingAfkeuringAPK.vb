' Sends the request held in data.Aanvraag to the web service selected by provider, copies the
' reply into data.Antwoord, and returns a Result describing the outcome. Each of the three
' provider branches follows the same sequence. It builds a provider-specific request from the
' Aanvraag fields and creates a client. It calls AddSecurityHeaders and goes on only if that
' Result converts to True. It then invokes the service through a blocking threaded call, maps the
' answer back, and disposes the client in a Finally. Exceptions during the call go to
' HandleException with the client, while failures outside the inner Try fall through to the outer
' handler with error code Dienst.
Imports System.Web.Services
Imports Prinevia.Generic
Imports System.Runtime.CompilerServices
Imports Microsoft.VisualBasic.CompilerServices

Partial Public Class Diensten

    ''' <summary>
    ''' data is passed ByRef and its Antwoord is filled in place. The defect list is only appended
    ''' to, so entries already present in data.Antwoord.VoertuigGebreken stay there. username and
    ''' password are handed to AddSecurityHeaders, and in the VWE branch they also go into the
    ''' request's client block.
    ''' </summary>
    Public Function dienstEKIAPK_MeldingAfkeuringAPK(ByRef data As dataEKIAPK_MeldingAfkeuringAPK, provider As RDW_Provider, username As String, password As String) As Result
        ' Starts as a failure, so a provider value that matches none of the three Case branches
        ' returns this untouched Result(False).
        Dim resultaat As New Result(False)
        Try
            ' There is no Case Else, so only RDC, VWE and A2SP produce a service call.
            Select Case provider
                Case RDW_Provider.RDC
                    Dim x As New RDC.EKIAPK.opvoerenMeldingAfkeuringAPK
                    With data.Aanvraag
                        ' CType between two enum types converts by underlying numeric value. The
                        ' RDW_ and RDC.EKIAPK enums must therefore keep matching numbers, or the
                        ' request silently carries a different member or an undefined value.
                        x.IndicatieLichtZwaar = CType(.IndicatieLichtZwaar, RDC.EKIAPK.IndicatieLichtZwaar)
                        x.SoortErkenningKeuringsinstantie = CType(.SoortErkenningKeuringsinstantie, RDC.EKIAPK.SoortErkenningKeuringsinstantie)
                        ' In XML-serialized proxy classes the companion Specified flag decides
                        ' whether the element is written at all. Setting it True makes the value
                        ' go out even when it equals the enum default.
                        x.SoortErkenningKeuringsinstantieSpecified = True
                        x.SoortMeldingKeuringsinstantie = CType(.SoortMeldingKeuringsinstantie, RDC.EKIAPK.SoortMeldingKeuringsinstantie)
                        x.SoortMeldingKeuringsinstantieSpecified = True
                        x.RDCNummer = .RDCNummer
                        x.KINummerMelding = .KINummerMelding
                        x.Kenteken = .Kenteken
                        x.Meldcode = .Meldcode
                        ' Only A, E and T are forwarded. Any other value, such as NVT, leaves
                        ' RedenNietUitlezenVerbruikSpecified False so the element is omitted from
                        ' the request.
                        Select Case .RedenNietUitlezenVerbruik
                            Case RDW_RedenNietUitlezenVerbruik.A
                                x.RedenNietUitlezenVerbruikSpecified = True
                                x.RedenNietUitlezenVerbruik = RDC.EKIAPK.RedenNietUitlezenVerbruik.A
                            Case RDW_RedenNietUitlezenVerbruik.E
                                x.RedenNietUitlezenVerbruikSpecified = True
                                x.RedenNietUitlezenVerbruik = RDC.EKIAPK.RedenNietUitlezenVerbruik.E
                            Case RDW_RedenNietUitlezenVerbruik.T
                                x.RedenNietUitlezenVerbruikSpecified = True
                                x.RedenNietUitlezenVerbruik = RDC.EKIAPK.RedenNietUitlezenVerbruik.T
                            Case Else
                                x.RedenNietUitlezenVerbruikSpecified = False
                        End Select
                        ' Exactly one of GeenTeller or Tellerstand is filled. Geen_Teller sends an
                        ' empty void marker, and every other unit sends the counter as text
                        ' together with its unit cast numerically.
                        If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                            x.GeenTeller = New RDC.EKIAPK.void
                        Else
                            ' data.Aanvraag is written out in full because, inside a With {...}
                            ' object initializer, a leading dot refers to the new
                            ' TellerstandSpecificatie and not to the enclosing With target.
                            x.Tellerstand = New RDC.EKIAPK.TellerstandSpecificatie With {.Eenheid = CType(data.Aanvraag.TellerEenheid, RDC.EKIAPK.TellerstandEenheid), .Value = data.Aanvraag.TellerstandAsString}
                        End If
                        x.PasnummerKeurmeester = .PasnummerKeurmeester
                        x.PincodeKeurmeester = .PincodeKeurmeester
                        ' nx is the write position into lijstgbr and advances once per copied
                        ' defect.
                        Dim nx As Integer = 0
                        ' The upper bound Count - 1 gives exactly one slot per defect; three
                        ' defects give indices 0 to 2. With no defects the bound is -1, which
                        ' yields an empty array.
                        Dim lijstgbr(.VoertuigGebreken.Count - 1) As RDC.EKIAPK.VoertuigGebrekRaadplegen
                        For Each gbr In .VoertuigGebreken
                            Dim mygebrek As New RDC.EKIAPK.VoertuigGebrek
                            ' The count travels as a string here, and the reply side turns it back
                            ' into a number with CInt.
                            mygebrek.GebrekAantal = gbr.GebrekAantal.ToString
                            mygebrek.GebrekActie = gbr.GebrekActie
                            mygebrek.GebrekIdentificatie = gbr.GebrekIdentificatie
                            mygebrek.GebrekToelichting = gbr.GebrekToelichting
                            lijstgbr(nx) = mygebrek
                            nx += 1
                        Next
                        ' With an empty array, x.VoertuigGebreken stays unset and no defect
                        ' container is sent.
                        If lijstgbr.Count > 0 Then
                            Dim myg As New RDC.EKIAPK.VoertuigGebreken
                            myg.VoertuigGebrek = lijstgbr
                            x.VoertuigGebreken = myg
                        End If
                    End With

                    ' AddSecurityHeaders replaces resultaat. When it does not convert to True,
                    ' that Result is returned as is and no service call is made.
                    Dim client As New RDC.EKIAPK.EKI
                    resultaat = AddSecurityHeaders(client, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Dim T As New Threader
                            ' The service method is passed as a delegate, with the request in a
                            ' one-element argument array. The return value is assigned directly to
                            ' the typed answer.
                            Dim antw As RDC.EKIAPK.opvoerenMeldingAfkeuringAPKAntw = T.ThreadedFunctionBlocking(AddressOf client.opvoerenMeldingAfkeuringAPK, {x})
                            ' A Nothing answer is reported with code SOAP and the message "Geen
                            ' antwoord ontvangen." In that case data.Antwoord is left unchanged.
                            If antw IsNot Nothing Then
                                With data.Antwoord
                                    .VervaldatumKeuring = antw.VervaldatumKeuring
                                    .IndicatieLichtZwaar = antw.IndicatieLichtZwaar
                                    .SoortErkenningKeuringsinstantie = antw.SoortErkenningKeuringsinstantie
                                    .SoortMeldingKeuringsinstantie = antw.SoortMeldingKeuringsinstantie
                                    .RDCNummer = antw.RDCNummer
                                    .KINummerMelding = antw.KINummerMelding
                                    .KINummerInrichting = antw.KINummerInrichting
                                    .Kenteken = antw.Kenteken
                                    .Meldcode = antw.Meldcode
                                    ' RedenNietUitlezenVerbruik is only overwritten when the reply
                                    ' marks it as specified; otherwise the existing Antwoord value
                                    ' stays.
                                    If antw.RedenNietUitlezenVerbruikSpecified Then
                                        .RedenNietUitlezenVerbruik = antw.RedenNietUitlezenVerbruik
                                    End If
                                    ' A reply without Tellerstand leaves Tellerstand and
                                    ' TellerEenheid in Antwoord unchanged. Otherwise the text
                                    ' value is parsed by TellerstandFromString and the unit enum
                                    ' is stored as its Integer value.
                                    If antw.Tellerstand IsNot Nothing Then
                                        .Tellerstand = dataEKIAPK_MeldingAfkeuringAPK.antwoordClass.TellerstandFromString(antw.Tellerstand.Value)
                                        .TellerEenheid = CInt(antw.Tellerstand.Eenheid)
                                    End If
                                    .PasnummerKeurmeester = antw.PasnummerKeurmeester
                                    .PincodeKeurmeester = antw.PincodeKeurmeester
                                    .TransactiecodeErkenning = antw.TransactiecodeErkenning
                                    .MeldingsdatumKeuringsinstantie = antw.MeldingsdatumKeuringsinstantie
                                    .MeldingstijdKeuringsinstantie = antw.MeldingstijdKeuringsinstantie
                                    .RDWMelding = antw.RDWMelding
                                    ' Unspecified optional reply fields are turned into sentinels,
                                    ' so callers test the sentinels instead of the Specified
                                    ' flags. Cusumstand becomes "", EindeQuarantaineTijd becomes
                                    ' Date.MinValue, and SteekproefKIIndicator becomes an empty
                                    ' Boolean?.
                                    If antw.StatusCusumKeurmeesterSpecified Then
                                        .Cusumstand = antw.StatusCusumKeurmeester.ToString
                                    Else
                                        .Cusumstand = ""
                                    End If
                                    If antw.EindeQuarantaineTijdSpecified Then
                                        .EindeQuarantaineTijd = antw.EindeQuarantaineTijd
                                    Else
                                        .EindeQuarantaineTijd = Date.MinValue
                                    End If
                                    If antw.SteekproefKIIndicatorSpecified Then
                                        ' The indicator J maps to True, and any other specified
                                        ' value maps to False.
                                        .SteekproefKIIndicator = (antw.SteekproefKIIndicator = RDC.EKIAPK.SteekproefKIIndicator.J)
                                    Else
                                        .SteekproefKIIndicator = New Boolean?
                                    End If
                                    ' Reply defects are added after any existing entries. CInt
                                    ' throws on a count that is not numeric, and that exception
                                    ' ends up in the inner Catch.
                                    If antw.VoertuigGebreken IsNot Nothing Then
                                        For Each vgr In antw.VoertuigGebreken.VoertuigGebrek
                                            Dim gebrek As New RDW_VoertuigGebrek With {
                                                .GebrekAantal = CInt(vgr.GebrekAantal),
                                                .GebrekActie = vgr.GebrekActie,
                                                .GebrekIdentificatie = vgr.GebrekIdentificatie,
                                                .GebrekToelichting = vgr.GebrekToelichting
                                            }
                                            .VoertuigGebreken.Add(gebrek)
                                        Next
                                    End If
                                    ' AlleVelden is built from the whole reply object, so fields
                                    ' not mapped individually above are still available to the
                                    ' caller.
                                    .AlleVelden = CreatePropertyList(antw, provider, Nothing, True, "", True)
                                End With
                                resultaat.OK = True
                            Else
                                resultaat.OK = False
                                resultaat.Message = "Geen antwoord ontvangen."
                                resultaat.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            ' HandleException receives the client and the request serialized by
                            ' ToXML(x). Its Result replaces resultaat, so the method reports
                            ' failure from here.
                            resultaat = HandleException(ex, client, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvoerenMeldingAfkeuringAPK, ToXML(x))
                        Finally
                            ' The Finally disposes the client whether the call succeeded, returned
                            ' Nothing or threw.
                            client.Dispose()
                            client = Nothing
                        End Try
                    End If
                ' The VWE request is split into an apk part and a voertuig part inside
                ' cAPK_XMLInVersturenV5. The reply arrives as cAPK_XMLOutVersturenV6.
                Case RDW_Provider.VWE
                    Dim myrequest = New VWE.EKIAPK.cAPK_XMLInVersturenV5
                    With data.Aanvraag
                        Dim myapk As New VWE.EKIAPK.cApkInvoerV4
                        Dim myvoertuig As New VWE.EKIAPK.cVoertuigAPKV3
                        myapk.goedgekeurd = False 'dit is een afkeuring!
                        ' soorterkenning carries the enum member name. The reply is turned back
                        ' into the enum with Enum.Parse, so the names on both sides must match.
                        myapk.soorterkenning = .SoortErkenningKeuringsinstantie.ToString
                        myvoertuig.kenteken = .Kenteken
                        myvoertuig.meldcode = .Meldcode
                        ' The absence of a counter is signalled with status code "X" rather than
                        ' an empty counter. Otherwise the counter is sent together with the unit
                        ' string from TellerstandEenheidToString.
                        If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                            myvoertuig.statuscodetellerstand = "X"
                        Else
                            myvoertuig.tellerstand = .Tellerstand
                            myvoertuig.afstandseenheidtellerstand = TellerstandEenheidToString(.TellerEenheid)
                        End If
                        myapk.keurmeesterpasnummer = .PasnummerKeurmeester
                        myapk.keurmeesterpincode = .PincodeKeurmeester
                        ' Only E and T reach this request. For A and every other value,
                        ' redenafwijkenaanleverenbrandstofverbruik is left at its default.
                        If .RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.E Then
                            myapk.redenafwijkenaanleverenbrandstofverbruik = "E"
                        Else
                            If .RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.T Then
                                myapk.redenafwijkenaanleverenbrandstofverbruik = "T"
                            End If
                        End If

                        Dim adviespunt As New List(Of VWE.EKIAPK.Adviespunt)
                        Dim opmerking As New List(Of VWE.EKIAPK.Opmerking)
                        Dim reparatieadviespunt As New List(Of VWE.EKIAPK.ReparatieAdviespunt)
                        Dim reparatiepunt As New List(Of VWE.EKIAPK.Reparatiepunt)
                        Dim afkeurpunt As New List(Of VWE.EKIAPK.Afkeurpunt)
                        ' UCase makes the action code case-insensitive, so "adv" and "ADV" are
                        ' routed alike. Codes outside ADV, AFK, REP, OPM and RAP are dropped
                        ' without notice.
                        For Each gbr In .VoertuigGebreken
                            Select Case UCase(gbr.GebrekActie)
                                Case "ADV"
                                    adviespunt.Add(New VWE.EKIAPK.Adviespunt With {.code = gbr.GebrekIdentificatie, .toelichting = gbr.GebrekToelichting})
                                ' REP is sent as an afkeurpunt alongside AFK, and only these
                                ' entries carry aantal. For example, an input "rep" with
                                ' GebrekAantal 2 becomes an afkeurpunt with aantal 2.
                                Case "AFK", "REP"
                                    afkeurpunt.Add(New VWE.EKIAPK.Afkeurpunt With {.code = gbr.GebrekIdentificatie, .aantal = gbr.GebrekAantal, .toelichting = gbr.GebrekToelichting})
                                Case "OPM"
                                    opmerking.Add(New VWE.EKIAPK.Opmerking With {.code = gbr.GebrekIdentificatie, .toelichting = gbr.GebrekToelichting})
                                Case "RAP"
                                    reparatieadviespunt.Add(New VWE.EKIAPK.ReparatieAdviespunt With {.code = gbr.GebrekIdentificatie, .toelichting = gbr.GebrekToelichting})
                            End Select
                        Next
                        ' ToArray gives an empty array, not Nothing, for any category that
                        ' received no entries.
                        myapk.adviespunten = adviespunt.ToArray
                        myapk.opmerkingen = opmerking.ToArray
                        myapk.reparatieadviespunten = reparatieadviespunt.ToArray
                        myapk.reparatiepunten = reparatiepunt.ToArray
                        myapk.afkeurpunten = afkeurpunt.ToArray
                        ' The client block is built from the credentials and RDCNummer, with an
                        ' empty fourth argument.
                        myrequest.client = VWEClientEKIAPK(username, password, .RDCNummer, "")
                        myrequest.apk = myapk
                        myrequest.voertuig = myvoertuig
                    End With
                    Dim client As New VWE.EKIAPK.wsAPK
                    resultaat = AddSecurityHeaders(client, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Dim T As New Threader
                            ' The untyped return is converted with CType. An object of another
                            ' type throws InvalidCastException, which is caught below.
                            Dim antw = CType(T.ThreadedFunctionBlocking(AddressOf client.opvoerenMeldingAfkeuringAPK, {myrequest}), VWE.EKIAPK.cAPK_XMLOutVersturenV6)
                            ' Besides a non-Nothing answer, CheckVWEAntwoordEKIAPK must accept
                            ' loginresult and transactie. A rejected answer is reported exactly
                            ' like a missing one.
                            If antw IsNot Nothing AndAlso CheckVWEAntwoordEKIAPK(antw.loginresult, antw.transactie) Then
                                With data.Antwoord
                                    .VervaldatumKeuring = antw.transactie.vervaldatumkeuring
                                    ' Enum.Parse throws ArgumentException when soorterkenning is
                                    ' not an RDW_SoortErkenningKeuringsinstantie member name. That
                                    ' exception goes to the inner Catch.
                                    .SoortErkenningKeuringsinstantie = CType([Enum].Parse(GetType(RDW_SoortErkenningKeuringsinstantie), antw.apk.soorterkenning), RDW_SoortErkenningKeuringsinstantie)
                                    .Kenteken = antw.voertuig.kenteken
                                    .Meldcode = antw.voertuig.meldcode
                                    .RDCNummer = antw.client.authenticatie.eindgebruiker.klantnummer
                                    ' Any status other than "X", compared case-insensitively,
                                    ' copies the counter and converts the unit text with
                                    ' StringToTellerstandEenheid.
                                    If antw.voertuig.statuscodetellerstand.ToUpper <> "X" Then
                                        .Tellerstand = antw.voertuig.tellerstand
                                        .TellerEenheid = StringToTellerstandEenheid(antw.voertuig.afstandseenheidtellerstand)
                                    End If
                                    .PasnummerKeurmeester = antw.apk.keurmeesterpasnummer
                                    .PincodeKeurmeester = antw.apk.keurmeesterpincode
                                    ' KINummerInrichting keeps its previous value when the reply
                                    ' carries none.
                                    If antw.apk?.kinummerinrichting IsNot Nothing Then
                                        .KINummerInrichting = antw.apk.kinummerinrichting
                                    End If
                                    ' This reply path fills no KINummerMelding, so it is reset to
                                    ' an empty string.
                                    .KINummerMelding = ""
                                    .TransactiecodeErkenning = antw.transactie.referentieidhen
                                    ' Both the date and the time are taken from the same
                                    ' datumtijdregistratierdw value.
                                    .MeldingsdatumKeuringsinstantie = antw.transactie.datumtijdregistratierdw
                                    .MeldingstijdKeuringsinstantie = antw.transactie.datumtijdregistratierdw
                                    If antw?.apk?.statuscusumstandkm IsNot Nothing Then
                                        .Cusumstand = antw.apk.statuscusumstandkm
                                    Else
                                        .Cusumstand = ""
                                    End If
                                    .RDWMelding = antw.transactie.kortemelding
                                    ' Nothing, an empty string and "00:00" all map to the
                                    ' Date.MinValue sentinel, matching the RDC branch. Other text
                                    ' is parsed by CDate, which throws InvalidCastException when
                                    ' it cannot parse the text.
                                    If antw.transactie.wachttijd Is Nothing OrElse antw.transactie.wachttijd = "00:00" OrElse antw.transactie.wachttijd = "" Then
                                        .EindeQuarantaineTijd = Date.MinValue
                                    Else
                                        .EindeQuarantaineTijd = CDate(antw.transactie.wachttijd)
                                    End If

                                    ' An empty reason leaves RedenNietUitlezenVerbruik unchanged.
                                    ' E and T map to the matching member, and any other letter
                                    ' maps to NVT.
                                    If Not String.IsNullOrEmpty(antw.apk.redenafwijkenaanleverenbrandstofverbruik) Then
                                        If antw.apk.redenafwijkenaanleverenbrandstofverbruik = "E" Then
                                            .RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.E
                                        ElseIf antw.apk.redenafwijkenaanleverenbrandstofverbruik = "T" Then
                                            .RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.T
                                        Else
                                            .RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.NVT
                                        End If
                                    End If
                                    ' Each returned category is mapped back to its action code.
                                    ' ADV, OPM and RAP entries always get GebrekAantal 1, and a
                                    ' missing toelichting becomes "" through FixDBNullString.
                                    If antw.apk.adviespunten IsNot Nothing Then
                                        For Each gbr In antw.apk.adviespunten.ToList
                                            Dim gebrek As New RDW_VoertuigGebrek With {
                                                .GebrekAantal = 1,
                                                .GebrekActie = "ADV",
                                                .GebrekIdentificatie = gbr.code,
                                                .GebrekToelichting = FixDBNullString(gbr.toelichting, "")
                                            }
                                            .VoertuigGebreken.Add(gebrek)
                                        Next
                                    End If
                                    ' Only reparatiepunten carry a count back from the reply, and
                                    ' those entries come back with action REP.
                                    If antw.apk.reparatiepunten IsNot Nothing Then
                                        For Each gbr In antw.apk.reparatiepunten.ToList
                                            Dim gebrek As New RDW_VoertuigGebrek With {
                                                .GebrekAantal = gbr.aantal,
                                                .GebrekActie = "REP",
                                                .GebrekIdentificatie = gbr.code,
                                                .GebrekToelichting = FixDBNullString(gbr.toelichting, "")
                                            }
                                            .VoertuigGebreken.Add(gebrek)
                                        Next
                                    End If
                                    If antw.apk.opmerkingen IsNot Nothing Then
                                        For Each gbr In antw.apk.opmerkingen.ToList
                                            Dim gebrek As New RDW_VoertuigGebrek With {
                                                .GebrekAantal = 1,
                                                .GebrekActie = "OPM",
                                                .GebrekIdentificatie = gbr.code,
                                                .GebrekToelichting = FixDBNullString(gbr.toelichting, "")
                                            }
                                            .VoertuigGebreken.Add(gebrek)
                                        Next
                                    End If
                                    If antw.apk.reparatieadviespunten IsNot Nothing Then
                                        For Each gbr In antw.apk.reparatieadviespunten.ToList
                                            Dim gebrek As New RDW_VoertuigGebrek With {
                                                .GebrekAantal = 1,
                                                .GebrekActie = "RAP",
                                                .GebrekIdentificatie = gbr.code,
                                                .GebrekToelichting = FixDBNullString(gbr.toelichting, "")
                                            }
                                            .VoertuigGebreken.Add(gebrek)
                                        Next
                                    End If
                                    ' AlleVelden is built from the full reply object, including
                                    ' the nested client, apk, voertuig and transactie parts.
                                    .AlleVelden = CreatePropertyList(antw, provider, Nothing, True, "", True)
                                End With
                                resultaat.OK = True
                            Else
                                resultaat.OK = False
                                resultaat.Message = "Geen antwoord ontvangen."
                                resultaat.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            ' The failing request is serialized with ToXML(myrequest) and passed
                            ' to HandleException.
                            resultaat = HandleException(ex, client, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvoerenMeldingAfkeuringAPK, ToXML(myrequest))
                        Finally
                            client.Dispose()
                            client = Nothing
                        End Try
                    End If
                ' Unlike the other two branches, all request building happens inside the inner
                ' Try. Errors there are reported through HandleException with the client and code
                ' DienstOpvraag, and no serialized request is passed.
                Case RDW_Provider.A2SP
                    Dim client As New A2SP.APK.Backend_ApkService()
                    resultaat = AddSecurityHeaders(client, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Dim aanvraag = data.Aanvraag
                            Dim teller As New A2SP.APK.Cls_Backend_DataTypes_Rdw_Teller
                            ' As in the VWE branch, "X" in statuscode stands for no counter.
                            ' Otherwise stand and the unit string are filled.
                            If aanvraag.TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                                teller.statuscode = "X"
                            Else
                                teller.stand = aanvraag.Tellerstand
                                teller.eenheid = TellerstandEenheidToString(aanvraag.TellerEenheid)
                            End If

                            ' brandstofVerbruik stays an empty string unless the reason is E or T.
                            Dim brandstofVerbruik = String.Empty
                            If aanvraag.RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.E Then
                                brandstofVerbruik = "E"
                            ElseIf aanvraag.RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.T Then
                                brandstofVerbruik = "T"
                            End If

                            ' REP is normalised to AFK, and only AFK entries keep the input count.
                            ' ADV, OPM and RAP are always sent with aantal 1, and unrecognised
                            ' action codes are skipped.
                            Dim gebreken As New List(Of A2SP.APK.Cls_Backend_DataTypes_Rdw_Gebrek)
                            For Each gbr In aanvraag.VoertuigGebreken
                                Select Case UCase(gbr.GebrekActie)
                                    Case "ADV"
                                        gebreken.Add(New A2SP.APK.Cls_Backend_DataTypes_Rdw_Gebrek With {
                                            .soortActie = "ADV",
                                            .aantal = 1,
                                            .code = gbr.GebrekIdentificatie,
                                            .toelichting = gbr.GebrekToelichting
                                        })
                                    Case "REP", "AFK"
                                        gebreken.Add(New A2SP.APK.Cls_Backend_DataTypes_Rdw_Gebrek With {
                                            .soortActie = "AFK",
                                            .aantal = gbr.GebrekAantal,
                                            .code = gbr.GebrekIdentificatie,
                                            .toelichting = gbr.GebrekToelichting
                                        })
                                    Case "OPM"
                                        gebreken.Add(New A2SP.APK.Cls_Backend_DataTypes_Rdw_Gebrek With {
                                            .soortActie = "OPM",
                                            .aantal = 1,
                                            .code = gbr.GebrekIdentificatie,
                                            .toelichting = gbr.GebrekToelichting
                                        })
                                    Case "RAP"
                                        gebreken.Add(New A2SP.APK.Cls_Backend_DataTypes_Rdw_Gebrek With {
                                            .soortActie = "RAP",
                                            .aantal = 1,
                                            .code = gbr.GebrekIdentificatie,
                                            .toelichting = gbr.GebrekToelichting
                                        })
                                End Select
                            Next

                            ' The light/heavy indicator is sent as lower-case "l" or "z". Any
                            ' other enum value is sent as an empty string.
                            Dim A2SP_indicatieLichtZwaar = ""
                            If aanvraag.IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Licht Then
                                A2SP_indicatieLichtZwaar = "l"
                            ElseIf aanvraag.IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Zwaar Then
                                A2SP_indicatieLichtZwaar = "z"
                            End If

                            ' The Using block disposes the ThreaderV2 before the Finally disposes
                            ' the client. The lambda captures aanvraag, teller, brandstofVerbruik
                            ' and the gebreken list, and evaluates gebreken.ToArray only when it
                            ' runs.
                            Using Threader As New ThreaderV2(Of A2SP.APK.Backend_Apk_Result_OpvoerenAfkeur)
                                Dim functie = Function() client.apkOpvoerenAfkeur(aanvraag.KINummerMelding, aanvraag.SoortMeldingKeuringsinstantie.ToString, _
                                                                                aanvraag.Kenteken, aanvraag.Meldcode, teller, aanvraag.PasnummerKeurmeester, _
                                                                                 brandstofVerbruik, gebreken.ToArray, A2SP_indicatieLichtZwaar)
                                ' The lambda is executed through ThreadedFunctionBlocking, and its
                                ' typed result is assigned directly to antwoord.
                                Dim antwoord As A2SP.APK.Backend_Apk_Result_OpvoerenAfkeur = Threader.ThreadedFunctionBlocking(functie)
                                If antwoord IsNot Nothing Then
                                    With data.Antwoord
                                        ' apkId is nullable, so TransactieID is only filled when
                                        ' the reply contains one.
                                        If antwoord.apkId.HasValue Then
                                            .TransactieID = antwoord.apkId.ToString
                                        End If
                                        ' Dates come back as text and are converted by
                                        ' A2SPDatestringToDate. Enum.Parse below throws on an
                                        ' unknown erkenning name.
                                        .VervaldatumKeuring = A2SPDatestringToDate(antwoord.vervalDatumKeuring)
                                        .SoortErkenningKeuringsinstantie = CType([Enum].Parse(GetType(RDW_SoortErkenningKeuringsinstantie), antwoord.erkenning), RDW_SoortErkenningKeuringsinstantie)
                                        .Kenteken = antwoord.kenteken
                                        ' Meldcode and RDCNummer are copied from the request
                                        ' rather than the reply, and RedenNietUitlezenVerbruik is
                                        ' copied the same way further down.
                                        .Meldcode = data.Aanvraag.Meldcode
                                        .RDCNummer = data.Aanvraag.RDCNummer
                                        ' A missing teller or an empty unit is treated as no
                                        ' counter, with stand 0. Otherwise FixDBNullInt falls back
                                        ' to 0 when stand is empty.
                                        If antwoord.teller Is Nothing OrElse String.IsNullOrEmpty(antwoord.teller.eenheid) Then
                                            .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                                            .Tellerstand = 0
                                        Else
                                            .TellerEenheid = StringToTellerstandEenheid(antwoord.teller.eenheid)
                                            .Tellerstand = FixDBNullInt(antwoord.teller.stand, 0)
                                        End If
                                        .PasnummerKeurmeester = antwoord.pasnummerKeurmeester
                                        .RedenNietUitlezenVerbruik = data.Aanvraag.RedenNietUitlezenVerbruik
                                        .KINummerMelding = antwoord.keuringsinstantieNummer

                                        .TransactiecodeErkenning = antwoord.transactiecode
                                        .MeldingsdatumKeuringsinstantie = A2SPDatestringToDate(antwoord.datumMelding)
                                        .MeldingstijdKeuringsinstantie = A2SPTimestringToDateTime(antwoord.tijdMelding)
                                        .Cusumstand = antwoord.cusumstandStatusKeurmeester
                                        ' SteekproefKIIndicator is only written when steekproef is
                                        ' True. False or a missing value leaves the earlier
                                        ' Antwoord value in place. The quarantine end is read only
                                        ' in that case, with ?. guarding a missing
                                        ' steekproefGegevens.
                                        If antwoord.steekproef.HasValue Then
                                            If antwoord.steekproef.Value = True Then
                                                .SteekproefKIIndicator = antwoord.steekproef
                                                If antwoord.steekproefGegevens?.eindeQuarantaineTijd IsNot Nothing Then
                                                    .EindeQuarantaineTijd = A2SPTimestringToDateTime(antwoord.steekproefGegevens.eindeQuarantaineTijd)
                                                End If
                                            End If
                                        End If
                                        If antwoord.gebreken IsNot Nothing Then
                                            For Each gbr In antwoord.gebreken
                                                ' A missing count becomes 1. soortActie is
                                                ' upper-cased, so a returned "afk" is stored as
                                                ' "AFK".
                                                If gbr.aantal.HasValue Then
                                                    .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {
                                                        .GebrekAantal = gbr.aantal.Value,
                                                        .GebrekActie = gbr.soortActie.ToUpper,
                                                        .GebrekIdentificatie = gbr.code,
                                                        .GebrekToelichting = FixDBNullString(gbr.toelichting, "")
                                                    })
                                                Else
                                                    .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {
                                                        .GebrekAantal = 1,
                                                        .GebrekActie = gbr.soortActie.ToUpper,
                                                        .GebrekIdentificatie = gbr.code,
                                                        .GebrekToelichting = FixDBNullString(gbr.toelichting, "")
                                                    })
                                                End If
                                            Next
                                        End If
                                        ' AlleVelden and every Antwoord field are filled before
                                        ' meldingSoort is checked, so a rejected reply still
                                        ' leaves its data in Antwoord.
                                        .AlleVelden = CreatePropertyList(antwoord, provider, Nothing, True, "", True)
                                        ' meldingSoort "F" or "S" turns the call into a failure
                                        ' with code DienstOpvraag. For example, "F", 12 and "x"
                                        ' give the message "F.12 - x". Any other value, or an
                                        ' empty one, counts as success.
                                        If Not String.IsNullOrEmpty(antwoord.meldingSoort) Then
                                            If antwoord.meldingSoort = "F" OrElse antwoord.meldingSoort = "S" Then
                                                resultaat.OK = False
                                                resultaat.Message = String.Format("{0}.{1} - {2}", antwoord.meldingSoort, antwoord.meldingNummer, antwoord.melding)
                                                resultaat.Code = Result.ErrorCodes.DienstOpvraag
                                            Else
                                                resultaat.OK = True
                                            End If
                                        Else
                                            resultaat.OK = True
                                        End If
                                    End With
                                Else
                                    ' A Nothing answer from the A2SP service is reported with the
                                    ' same SOAP code and message as in the other branches.
                                    resultaat.OK = False
                                    resultaat.Message = "Geen antwoord ontvangen."
                                    resultaat.Code = Result.ErrorCodes.SOAP
                                End If
                            End Using
                        Catch ex As Exception
                            ' No serialized request is passed here; HandleException receives an
                            ' empty string instead.
                            resultaat = HandleException(ex, client, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvoerenMeldingAfkeuringAPK, "")
                        Finally
                            client.Dispose()
                            client = Nothing
                        End Try
                    End If
            End Select
        Catch ex As Exception
            ' The outer handler catches failures outside the inner Try blocks, such as building
            ' the RDC or VWE request or creating a client. It receives no client and uses error
            ' code Dienst.
            resultaat = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.EKIAPK_opvoerenMeldingAfkeuringAPK, "")
        End Try
        ' Every path ends here with the last Result assigned: the initial failure, the
        ' AddSecurityHeaders outcome, the branch outcome or an exception outcome.
        Return resultaat
    End Function
End Class
