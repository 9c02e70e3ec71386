' Queries an APK approval report through one of three providers (RDC, VWE or A2SP), chosen by the
' provider argument, and fills data.Antwoord from the answer. Each branch follows the same order:
' build the provider's request, attach security headers, call the service synchronously through a
' threader, map the response, then dispose the service in a Finally block. A failure to attach
' headers returns that header result unchanged and skips the call. Exceptions inside a call go to
' HandleException with the service and a request dump, while anything thrown outside those inner
' blocks reaches the outer handler, which reports ErrorCodes.Dienst without a service.
Imports Prinevia.Generic
Imports Prinevia.Common
Imports System.Web.Services.Protocols
Imports Prinevia.QuickORM
Imports Prinevia.RDW.PSD

Partial Public Class Diensten

    ''' <summary>
    ''' data is passed ByRef: the method reads data.Aanvraag and writes data.Antwoord in place, and
    ''' the returned Result tells whether Antwoord can be used. Antwoord's nested objects and its
    ''' VoertuigGebreken list must already exist, because the code writes into them and appends to
    ''' the list without creating or clearing them.
    ''' </summary>
    Public Function dienstEKIAPK_opvragenMeldingGoedkeuringAPK(ByRef data As dataEKIAPK_OpvragenGoedkeuringAPK, provider As RDW_Provider, username As String, password As String) As Result
        ' Starts as not-OK, so a provider value that matches no Case below is returned as a
        ' failure with no call made.
        Dim result As New Result(False)

        Try
            Select Case provider
                Case RDW_Provider.RDC
                    Dim dataIn As New RDC.EKIAPK.opvragenMeldingGoedkeuring

                    With data.Aanvraag
                        dataIn.SoortErkenningKeuringsinstantie = .SoortErkenningKeuringsinstantie
                        dataIn.RDCNummer = .RDCNummer
                        dataIn.KINummerMelding = .KINummerMelding
                        dataIn.Kenteken = .Kenteken
                        ' Meldcode takes precedence, and the chassis number is sent only when the
                        ' meldcode is blank after trimming. For example, a meldcode of "  " trims
                        ' to "", so the chassis number goes out and Meldcode is left unset on the
                        ' request.
                        If .Meldcode.Trim = "" Then
                            dataIn.Chassisnummer = .Chassisnummer
                        Else
                            dataIn.Meldcode = .Meldcode
                        End If
                    End With

                    Dim service As New RDC.EKIAPK.EKI()
                    ' The result is replaced by the header outcome; when it is False, the whole
                    ' call block is skipped and that outcome becomes the method's return value.
                    result = AddSecurityHeaders(service, username, password, provider, "RDW Diensten", Nothing)
                    If result.ToBoolean Then
                        Try
                            Dim mThreader As New Threader
                            ' The threader returns an Object, and CType casts it to the RDC answer
                            ' type. A result of another type throws here, and the Catch below
                            ' handles it.
                            Dim dataOut = CType(mThreader.ThreadedFunctionBlocking(AddressOf service.opvragenMeldingGoedkeuring, dataIn), RDC.EKIAPK.opvragenMeldingGoedkeuringAntw)

                            ' A missing answer is reported as a SOAP error with the generic "no
                            ' answer received" message, and Antwoord is left untouched.
                            If dataOut IsNot Nothing Then
                                With data.Antwoord
                                    .Chassisnummer = dataOut.Chassisnummer
                                    ' The sample address is copied field by field into Antwoord's
                                    ' existing AdresSteekproef only when the provider sent one;
                                    ' otherwise the previous values stay as they were.
                                    If dataOut.AdresSteekproef IsNot Nothing Then
                                        .AdresSteekproef.Huisnummer = dataOut.AdresSteekproef.Huisnummer
                                        .AdresSteekproef.HuisnummerToevoeging = dataOut.AdresSteekproef.HuisnummerToevoeging
                                        ' A missing country code keeps whatever Landcode Antwoord
                                        ' already had instead of overwriting it with Nothing.
                                        If dataOut.AdresSteekproef.Landcode IsNot Nothing Then
                                            .AdresSteekproef.Landcode = dataOut.AdresSteekproef.Landcode
                                        End If
                                        .AdresSteekproef.Postcode = dataOut.AdresSteekproef.Postcode
                                        .AdresSteekproef.Straat = dataOut.AdresSteekproef.Straat
                                        .AdresSteekproef.Woonplaats = dataOut.AdresSteekproef.Woonplaats
                                        ' For optional value-type elements, the XML proxy pairs
                                        ' each value with a Specified flag, and the value only
                                        ' holds real data when that flag is True.
                                        If dataOut.AdresSteekproef.WoonwagenAanBoordVerwijzingSpecified Then
                                            .AdresSteekproef.WoonwagenAanBoordVerwijzing = dataOut.AdresSteekproef.WoonwagenAanBoordVerwijzing
                                        End If
                                    End If
                                    If dataOut.ToegevoegdObject IsNot Nothing Then
                                        .ToegevoegdObject.GasTankinhoud = dataOut.ToegevoegdObject.GasTankinhoud
                                        .ToegevoegdObject.MerkObjectToegevoegd = dataOut.ToegevoegdObject.MerkObjectToegevoegd
                                        If dataOut.ToegevoegdObject.SoortToegestaanObjectToegevoegdSpecified Then
                                            .ToegevoegdObject.SoortToegestaanObjectToegevoegd = dataOut.ToegevoegdObject.SoortToegestaanObjectToegevoegd
                                        End If
                                        .ToegevoegdObject.TypeObjectToegevoegd = dataOut.ToegevoegdObject.TypeObjectToegevoegd
                                    End If
                                    .SoortErkenningKeuringsinstantie = dataOut.SoortErkenningKeuringsinstantie
                                    .RDCNummer = dataOut.RDCNummer
                                    .KINummerMelding = dataOut.KINummerMelding
                                    .KINummerInrichting = dataOut.KINummerInrichting
                                    .Kenteken = dataOut.Kenteken
                                    .Meldcode = dataOut.Meldcode

                                    ' The counter arrives as a string value plus a unit and is
                                    ' converted with the helper on the rejection data class;
                                    ' without a counter, both Tellerstand and TellerEenheid keep
                                    ' their prior values.
                                    If dataOut.Tellerstand IsNot Nothing Then
                                        .Tellerstand = dataEKIAPK_MeldingAfkeuringAPK.antwoordClass.TellerstandFromString(dataOut.Tellerstand.Value)
                                        .TellerEenheid = dataOut.Tellerstand.Eenheid
                                    End If

                                    .PasnummerKeurmeester = dataOut.PasnummerKeurmeester
                                    .TransactiecodeErkenning = dataOut.TransactiecodeErkenning
                                    .MeldingsdatumKeuringsinstantie = dataOut.MeldingsdatumKeuringsinstantie
                                    .MeldingstijdKeuringsinstantie = dataOut.MeldingstijdKeuringsinstantie
                                    .RDWMelding = dataOut.RDWMelding

                                    ' Date.MinValue marks an absent expiry date, so callers can
                                    ' test for it instead of receiving a default date that looks
                                    ' real.
                                    If dataOut.VervaldatumKeuringSpecified Then
                                        .VervaldatumKeuring = dataOut.VervaldatumKeuring
                                    Else
                                        .VervaldatumKeuring = Date.MinValue
                                    End If

                                    ' Same convention as the expiry date: no quarantine end in the
                                    ' answer gives Date.MinValue.
                                    If dataOut.EindeQuarantaineTijdSpecified Then
                                        .EindeQuarantaineTijd = dataOut.EindeQuarantaineTijd
                                    Else
                                        .EindeQuarantaineTijd = Date.MinValue
                                    End If

                                    If dataOut.VoertuigGebreken IsNot Nothing Then
                                        ' Each defect from the answer is appended as a new
                                        ' RDW_VoertuigGebrek, with its count converted to Integer
                                        ' through CInt.
                                        For Each rGebrekIn In dataOut.VoertuigGebreken
                                            Dim rGebreken As New RDW_VoertuigGebrek
                                            rGebreken.GebrekAantal = CInt(rGebrekIn.GebrekAantal)
                                            rGebreken.GebrekActie = rGebrekIn.GebrekActie
                                            rGebreken.GebrekIdentificatie = rGebrekIn.GebrekIdentificatie
                                            rGebreken.GebrekToelichting = rGebrekIn.GebrekToelichting

                                            .VoertuigGebreken.Add(rGebreken)
                                        Next
                                    End If

                                    ' AlleVelden receives a flat property list of the whole raw
                                    ' response, so fields that were not mapped above are still
                                    ' available.
                                    .AlleVelden = CreatePropertyList(dataOut, provider, Nothing, True, "", True)
                                End With
                                result.OK = True
                            Else
                                result.OK = False
                                result.Message = "Geen antwoord ontvangen."
                                result.Code = Result.ErrorCodes.SOAP
                            End If

                        Catch ex As Exception
                            ' The request is serialized to XML and passed along, so the error
                            ' record shows exactly what was sent.
                            result = HandleException(ex, service, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenMeldingGoedkeuring, ToXML(dataIn))

                        Finally
                            ' Runs on success and on failure alike, so the proxy is always
                            ' disposed once headers were added.
                            service.Dispose()
                            service = Nothing
                        End Try
                    End If
                Case RDW_Provider.VWE
                    'SOAP-Door-elkaar met WSDL class
                    Dim vweIn As New VWE.EKIAPK.cAPK_XMLInOpvragenRDW

                    With data.Aanvraag
                        Dim vweTransactie As New VWE.EKIAPK.cApkRDWOpvraging
                        vweTransactie.kenteken = .Kenteken
                        vweTransactie.chassisnummer = .Chassisnummer
                        ' goedgekeurd is fixed to True because this method only asks for approval
                        ' reports.
                        vweTransactie.goedgekeurd = True
                        ' The recognition type is sent as the enum member's name, and the answer
                        ' is parsed back from that same form further down.
                        vweTransactie.soorterkenning = .SoortErkenningKeuringsinstantie.ToString

                        ' The RDC number travels inside the client block that VWEClientEKIAPK
                        ' builds together with the credentials.
                        vweIn.client = VWEClientEKIAPK(username, password, .RDCNummer, "")
                        vweIn.transactieopvragingrdw = vweTransactie
                    End With

                    Dim service As New VWE.EKIAPK.wsAPK
                    result = AddSecurityHeaders(service, username, password, provider, "RDW Diensten", Nothing)
                    If result.ToBoolean Then
                        Try
                            ' The chassis check runs inside the Try after the headers are added,
                            ' so a missing chassis number is reported through HandleException with
                            ' the VWE request dump and the service is still disposed.
                            If data.Aanvraag.Chassisnummer.Trim = "" Then Throw New Exception("Bij het VWE is het chassisnummer verplicht.")

                            Dim mThreader As New Threader
                            Dim vweOut = CType(mThreader.ThreadedFunctionBlocking(AddressOf service.EKIAPK_opvragen_APK_RDW_V5, vweIn), VWE.EKIAPK.cAPK_XMLOutOpvragenRDWV5)

                            ' A null answer and an answer rejected by CheckVWEAntwoordEKIAPK
                            ' (login result or transaction) both produce the same SOAP "no answer
                            ' received" result.
                            If vweOut IsNot Nothing AndAlso CheckVWEAntwoordEKIAPK(vweOut.loginresult, vweOut.transactie) Then

                                With data.Antwoord
                                    .VervaldatumKeuring = vweOut.transactie.vervaldatumkeuring
                                    ' Enum.Parse is case-sensitive by default here; a recognition
                                    ' type that names no member throws and ends up in the Catch
                                    ' below.
                                    .SoortErkenningKeuringsinstantie = CType([Enum].Parse(GetType(RDW_SoortErkenningKeuringsinstantie), vweOut.apk.soorterkenning), RDW_SoortErkenningKeuringsinstantie)
                                    .Kenteken = vweOut.voertuig.kenteken
                                    .Meldcode = vweOut.voertuig.meldcode
                                    .RDCNummer = vweOut.client.authenticatie.eindgebruiker.klantnummer

                                    ' The status code is compared case-insensitively through
                                    ' ToUpper; when it equals "X", the counter and its unit keep
                                    ' their prior values.
                                    If vweOut.voertuig.statuscodetellerstand.ToUpper <> "X" Then
                                        .Tellerstand = vweOut.voertuig.tellerstand

                                        .TellerEenheid = ConversieFuncties.StringToTellerstandEenheid(vweOut.voertuig.afstandseenheidtellerstand)
                                    End If
                                    .PasnummerKeurmeester = vweOut.apk.keurmeesterpasnummer
                                    ' The VWE answer carries no KI numbers, so both are set to
                                    ' empty strings instead of keeping stale values.
                                    .KINummerInrichting = ""
                                    .KINummerMelding = ""
                                    .TransactiecodeErkenning = vweOut.transactie.referentieidhen

                                    ' VWE gives one registration timestamp, and the same value
                                    ' fills both the date field and the time field.
                                    .MeldingsdatumKeuringsinstantie = vweOut.transactie.datumtijdregistratierdw
                                    .MeldingstijdKeuringsinstantie = vweOut.transactie.datumtijdregistratierdw

                                    .RDWMelding = vweOut.transactie.kortemelding

                                    ' In VB, comparing a String with = Nothing is also True for
                                    ' "", so both an empty waiting time and "00:00" leave
                                    ' EindeQuarantaineTijd as Nothing; any other text is converted
                                    ' implicitly on assignment.
                                    If vweOut.transactie.wachttijd = Nothing OrElse vweOut.transactie.wachttijd = "00:00" OrElse vweOut.transactie.wachttijd = "" Then
                                        .EindeQuarantaineTijd = Nothing
                                    Else
                                        .EindeQuarantaineTijd = vweOut.transactie.wachttijd
                                    End If

                                    ' The four VWE point lists are merged into VoertuigGebreken,
                                    ' each tagged with its own action code: ADV, REP, OPM and RAP.
                                    ' Only repair points carry a real count; all the others are
                                    ' added with a count of 1.
                                    For Each rAdviespunt In vweOut.apk.adviespunten.ToList
                                        .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {.GebrekAantal = 1, .GebrekActie = "ADV", .GebrekIdentificatie = rAdviespunt.code})
                                    Next

                                    For Each rReparatieadviespunt In vweOut.apk.reparatiepunten.ToList
                                        .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {.GebrekAantal = rReparatieadviespunt.aantal, .GebrekActie = "REP", .GebrekIdentificatie = rReparatieadviespunt.code})
                                    Next

                                    For Each rOpmerking In vweOut.apk.opmerkingen.ToList
                                        .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {.GebrekAantal = 1, .GebrekActie = "OPM", .GebrekIdentificatie = rOpmerking.code})
                                    Next

                                    For Each rAdvies In vweOut.apk.reparatieadviespunten.ToList
                                        .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {.GebrekAantal = 1, .GebrekActie = "RAP", .GebrekIdentificatie = rAdvies.code})
                                    Next

                                    .AlleVelden = CreatePropertyList(vweOut, provider, Nothing, True, "", True)
                                End With
                                result.OK = True
                            Else
                                result.OK = False
                                result.Message = "Geen antwoord ontvangen."
                                result.Code = Result.ErrorCodes.SOAP
                            End If

                        Catch ex As Exception
                            result = HandleException(ex, service, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenMeldingGoedkeuring, ToXML(vweIn))

                        Finally
                            service.Dispose()
                            service = Nothing
                        End Try
                    End If
                ' A2SP takes only the credentials and a type string; no vehicle data from Aanvraag
                ' is sent with the call.
                Case RDW_Provider.A2SP
                    Dim service As New A2SP.APK.Backend_ApkService
                    result = AddSecurityHeaders(service, username, password, provider, "RDW Diensten", Nothing)
                    If result.ToBoolean Then
                        Try
                            With data.Aanvraag
                                Dim opt_type As String = ""

                                ' An AZ recognition maps to "z", and every other recognition type
                                ' maps to "l". The letter is appended to "pisys", which gives
                                ' "pisysz" or "pisysl".
                                If .SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AZ Then
                                    opt_type = "z"
                                Else
                                    opt_type = "l"
                                End If
                                Dim loRes As A2SP.APK.Backend_Apk_Result_OpvragenGoedkeur
                                Dim mThreader As New ThreaderV2(Of A2SP.APK.Backend_Apk_Result_OpvragenGoedkeur)

                                ' The Using block disposes the typed threader after the blocking
                                ' call and the mapping, including when the mapping throws.
                                Using mThreader
                                    loRes = mThreader.ThreadedFunctionBlocking(Function() service.opvragenMeldingGoedkeuring(username, password, "pisys" & opt_type))

                                    If loRes IsNot Nothing Then
                                        With data.Antwoord
                                            ' A2SP sends dates and times as strings, and the
                                            ' GenericFunctions helpers convert them into Date
                                            ' values.
                                            .VervaldatumKeuring = GenericFunctions.A2SPDatestringToDate(loRes.geldigheidsduur)
                                            ' Recognition type, meldcode and RDC number come back
                                            ' from the request and not from the response.
                                            .SoortErkenningKeuringsinstantie = data.Aanvraag.SoortErkenningKeuringsinstantie
                                            .Kenteken = loRes.kenteken
                                            .Meldcode = data.Aanvraag.Meldcode
                                            .RDCNummer = data.Aanvraag.RDCNummer

                                            ' With no counter, or a counter without a unit, the
                                            ' result is Geen_Teller with a reading of 0; otherwise
                                            ' FixDBNullInt falls back to 0 when the reading is
                                            ' null.
                                            If loRes.teller Is Nothing OrElse String.IsNullOrEmpty(loRes.teller.eenheid) Then
                                                .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                                                .Tellerstand = 0
                                            Else
                                                .TellerEenheid = ConversieFuncties.StringToTellerstandEenheid(loRes.teller.eenheid)
                                                .Tellerstand = MainLib.FixDBNullInt(loRes.teller.stand, 0)
                                            End If
                                            .PasnummerKeurmeester = ""
                                            .KINummerMelding = loRes.keuringsinstantieNummer
                                            .TransactiecodeErkenning = loRes.transactiecode

                                            .MeldingsdatumKeuringsinstantie = GenericFunctions.A2SPDatestringToDate(loRes.datumMelding)
                                            .MeldingstijdKeuringsinstantie = GenericFunctions.A2SPTimestringToDateTime(loRes.tijdMelding)

                                            ' The quarantine end is set only when the sample flag
                                            ' is True and a quarantine time is present. Unlike the
                                            ' RDC branch, it is otherwise left unchanged rather
                                            ' than reset to Date.MinValue.
                                            If loRes.steekproef Then
                                                If loRes.steekproefGegevens?.eindeQuarantaineTijd IsNot Nothing Then
                                                    .EindeQuarantaineTijd = GenericFunctions.A2SPTimestringToDateTime(loRes.steekproefGegevens.eindeQuarantaineTijd)
                                                End If
                                            End If

                                            If loRes.gebreken IsNot Nothing Then
                                                For Each rGebrek In loRes.gebreken
                                                    ' A missing count defaults to 1, and both the count
                                                    ' and no-count paths upper-case the action and
                                                    ' replace a null explanation with "".
                                                    If rGebrek.aantal.HasValue Then
                                                        .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {.GebrekAantal = rGebrek.aantal.Value, .GebrekActie = rGebrek.soortActie.ToUpper,
                                                                              .GebrekIdentificatie = rGebrek.code, .GebrekToelichting = MainLib.FixDBNullString(rGebrek.toelichting, "")})
                                                    Else
                                                        .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {.GebrekAantal = 1, .GebrekActie = rGebrek.soortActie.ToUpper,
                                                                              .GebrekIdentificatie = rGebrek.code, .GebrekToelichting = MainLib.FixDBNullString(rGebrek.toelichting, "")})
                                                    End If
                                                Next
                                            End If

                                            ' AlleVelden is filled before the message check, so
                                            ' the raw fields stay available even when the answer
                                            ' turns out to be an error.
                                            .AlleVelden = CreatePropertyList(loRes, provider, Nothing, True, "", True)

                                            ' A meldingSoort of "F" or "S" turns the call into a
                                            ' failure even though Antwoord is already filled. For
                                            ' example, soort "F", number 12 and text "x" produce
                                            ' the message "F.12 - x". Any other value, including
                                            ' an empty one, counts as success.
                                            If Not String.IsNullOrEmpty(loRes.meldingSoort) AndAlso (loRes.meldingSoort = "F" OrElse loRes.meldingSoort = "S") Then
                                                result.OK = False
                                                result.Message = $"{loRes.meldingSoort}.{loRes.meldingNummer} - {loRes.melding}"
                                                result.Code = Result.ErrorCodes.DienstOpvraag
                                            Else
                                                result.OK = True
                                            End If
                                        End With
                                    Else
                                        result.OK = False
                                        result.Message = "Geen antwoord ontvangen."
                                        result.Code = Result.ErrorCodes.SOAP
                                    End If
                                End Using
                            End With

                        Catch ex As Exception
                            ' No request object exists for A2SP, so an empty string is passed as
                            ' the request dump.
                            result = HandleException(ex, service, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenMeldingGoedkeuring, "")

                        Finally
                            service.Dispose()
                            service = Nothing
                        End Try
                    End If

            End Select
        Catch ex As Exception
            ' Catches failures outside the inner Try blocks, such as request building or
            ' AddSecurityHeaders throwing, and reports them as ErrorCodes.Dienst with no service
            ' attached.
            result = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.EKIAPK_opvragenMeldingGoedkeuring, "")
        End Try

        Return result
    End Function

End Class
