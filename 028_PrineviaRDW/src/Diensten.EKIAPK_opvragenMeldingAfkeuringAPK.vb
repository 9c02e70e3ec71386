' Fetches a rejected APK inspection report from one of three providers, chosen by the provider
' argument, and copies the answer into data.Antwoord. It returns a Result that tells success or
' failure. Each branch builds its own request from data.Aanvraag, attaches security headers
' through AddSecurityHeaders and runs the web call through a Threader helper. It then maps the
' answer's fields into the shared answer class, converting enums, dates, odometer values and
' defects, and stores a property list of the raw answer in AlleVelden. Errors inside a branch go
' through HandleException with the service object, and the service is disposed in that branch's
' Finally. A provider value with no matching Case leaves the initial failed Result untouched.
Imports System.Web.Services.Protocols
Imports Prinevia.Generic
Imports Prinevia.Generic.GenericFunctions
Imports Prinevia.Generic.MainLib

Imports Prinevia.RDW.RDC

Partial Public Class Diensten

#Region "APK"

#Region "dienstEKIAPK_opvragenMeldingAfkeuringAPK"
    ''' <summary>
    ''' Deze dienst kan gebruikt worden een APK afkeuring op te vragen.
    ''' </summary>
    ''' <param name="data">Invoerdata van de dienst.</param>
    ''' <param name="provider">RDC, VWE of A2SP</param>
    ''' <param name="username">gebruikersnaam voor inloggen op provider</param>
    ''' <param name="password">wachtwoord voor inloggen op provider</param>
    Public Function dienstEKIAPK_opvragenMeldingAfkeuringAPK(ByRef data As dataEKIAPK_OpvragenAfkeuringAPK, provider As RDW_Provider, username As String, password As String) As Result
        Dim username_ As String = username
        Dim password_ As String = password
        ' dr starts as a failure and is replaced in each branch by the result of
        ' AddSecurityHeaders. If that result is not true, the call is skipped and that same Result
        ' is returned unchanged.
        Dim dr As New Result(False)
        Try
            Select Case provider
                Case RDW_Provider.RDC
                    ' The RDC request copies seven fields one to one from Aanvraag. Chassisnummer
                    ' is not sent here, unlike in the VWE branch.
                    Dim rdcAanvraag As New RDC.EKIAPK.opvragenMeldingAfkeuring
                    With data.Aanvraag
                        rdcAanvraag.SoortErkenningKeuringsinstantie = .SoortErkenningKeuringsinstantie
                        rdcAanvraag.RDCNummer = .RDCNummer
                        rdcAanvraag.KINummerMelding = .KINummerMelding
                        rdcAanvraag.Kenteken = .Kenteken
                        rdcAanvraag.Meldcode = .Meldcode
                        rdcAanvraag.PasnummerKeurmeester = .PasnummerKeurmeester
                        rdcAanvraag.PincodeKeurmeester = .PincodeKeurmeester
                    End With

                    Dim service As New RDC.EKIAPK.EKI
                    dr = AddSecurityHeaders(service, username_, password_, provider, "RDW Diensten")
                    If dr.ToBoolean Then
                        Try
                            Dim t As New Threader
                            ' The lambda receives rdcAanvraag as p. Whatever
                            ' ThreadedFunctionBlocking returns is taken as the answer, so a
                            ' Nothing return is handled below as "no answer".
                            Dim antw As RDC.EKIAPK.opvragenMeldingAfkeuringAntw = t.ThreadedFunctionBlocking(Function(p) service.opvragenMeldingAfkeuring(p), rdcAanvraag)
                            If antw IsNot Nothing Then
                                With data.Antwoord
                                    .Chassisnummer = antw.Chassisnummer
                                    ' Nested answer objects can be Nothing and are only read when
                                    ' present. The target's AdresSteekproef is written into, not
                                    ' replaced, so it must already exist on data.Antwoord.
                                    If antw.AdresSteekproef IsNot Nothing Then
                                        .AdresSteekproef.Huisnummer = antw.AdresSteekproef.Huisnummer
                                        .AdresSteekproef.HuisnummerToevoeging = antw.AdresSteekproef.HuisnummerToevoeging
                                        ' Landcode is only copied when the answer has one, so any
                                        ' value already on the target is kept otherwise.
                                        If antw.AdresSteekproef.Landcode IsNot Nothing Then
                                            .AdresSteekproef.Landcode = antw.AdresSteekproef.Landcode
                                        End If
                                        .AdresSteekproef.Postcode = antw.AdresSteekproef.Postcode
                                        .AdresSteekproef.Straat = antw.AdresSteekproef.Straat
                                        .AdresSteekproef.Woonplaats = antw.AdresSteekproef.Woonplaats
                                        ' The Specified flag tells whether the optional value-type
                                        ' element was present in the XML. Without this check the
                                        ' enum's default would be copied as if it had been sent.
                                        If antw.AdresSteekproef.WoonwagenAanBoordVerwijzingSpecified Then
                                            .AdresSteekproef.WoonwagenAanBoordVerwijzing = CType(antw.AdresSteekproef.WoonwagenAanBoordVerwijzing, RDW_WoonwagenAanBoordVerwijzing)
                                        End If
                                    End If
                                    If antw.ToegevoegdObject IsNot Nothing Then
                                        .ToegevoegdObject.GasTankinhoud = antw.ToegevoegdObject.GasTankinhoud
                                        .ToegevoegdObject.MerkObjectToegevoegd = antw.ToegevoegdObject.MerkObjectToegevoegd
                                        If antw.ToegevoegdObject.SoortToegestaanObjectToegevoegdSpecified Then
                                            .ToegevoegdObject.SoortToegestaanObjectToegevoegd = CType(antw.ToegevoegdObject.SoortToegestaanObjectToegevoegd, RDW_SoortToegestaanObject)
                                        End If
                                        .ToegevoegdObject.TypeObjectToegevoegd = antw.ToegevoegdObject.TypeObjectToegevoegd
                                    End If
                                    ' CType between two enums converts by underlying numeric
                                    ' value, so the provider enum and the RDW_ enum must keep
                                    ' matching member values.
                                    .SoortErkenningKeuringsinstantie = CType(antw.SoortErkenningKeuringsinstantie, RDW_SoortErkenningKeuringsinstantie)
                                    .RDCNummer = antw.RDCNummer
                                    .KINummerMelding = antw.KINummerMelding
                                    .KINummerInrichting = antw.KINummerInrichting
                                    .Kenteken = antw.Kenteken
                                    .Meldcode = antw.Meldcode
                                    If antw.Tellerstand IsNot Nothing Then
                                        ' The odometer arrives as a string and is parsed by
                                        ' TellerstandFromString. When antw.Tellerstand is Nothing,
                                        ' both Tellerstand and TellerEenheid keep whatever value
                                        ' they already had.
                                        .Tellerstand = dataEKIAPK_MeldingAfkeuringAPK.antwoordClass.TellerstandFromString(antw.Tellerstand.Value)
                                        .TellerEenheid = CType(antw.Tellerstand.Eenheid, RDW_TellerstandEenheid)
                                    End If
                                    .PasnummerKeurmeester = antw.PasnummerKeurmeester
                                    .PincodeKeurmeester = antw.PincodeKeurmeester
                                    .TransactiecodeErkenning = antw.TransactiecodeErkenning
                                    .MeldingsdatumKeuringsinstantie = antw.MeldingsdatumKeuringsinstantie
                                    .MeldingstijdKeuringsinstantie = antw.MeldingstijdKeuringsinstantie
                                    .RDWMelding = antw.RDWMelding
                                    ' Unlike most optional fields, the expiry date and the
                                    ' quarantine end are explicitly cleared when absent, so a
                                    ' value left over from earlier use of data does not survive.
                                    If antw.VervaldatumKeuringSpecified Then
                                        .VervaldatumKeuring = antw.VervaldatumKeuring
                                    Else
                                        .VervaldatumKeuring = Nothing
                                    End If
                                    If antw.EindeQuarantaineTijdSpecified Then
                                        .EindeQuarantaineTijd = antw.EindeQuarantaineTijd
                                    Else
                                        .EindeQuarantaineTijd = Nothing
                                    End If
                                    If antw.VoertuigGebreken IsNot Nothing Then
                                        For Each voertuiggebrek In antw.VoertuigGebreken
                                            Dim v As New RDW_VoertuigGebrek
                                            ' CInt narrows the count. A value it cannot convert
                                            ' raises an exception that lands in the Catch below
                                            ' and turns the whole call into a failure.
                                            v.GebrekAantal = CInt(voertuiggebrek.GebrekAantal)
                                            v.GebrekActie = voertuiggebrek.GebrekActie
                                            v.GebrekIdentificatie = voertuiggebrek.GebrekIdentificatie
                                            v.GebrekToelichting = voertuiggebrek.GebrekToelichting
                                            ' Defects are appended to the existing list, not
                                            ' swapped in. Entries already present in data.Antwoord
                                            ' stay, and the list must exist before this call.
                                            .VoertuigGebreken.Add(v)
                                        Next
                                    End If
                                    ' AlleVelden is built from the complete answer object, so
                                    ' fields that are not mapped above are still available to
                                    ' callers.
                                    .AlleVelden = CreatePropertyList(antw, provider, Nothing)
                                End With
                                dr.OK = True
                            Else
                                dr.OK = False
                                ' A missing answer is reported with the SOAP error code, the same
                                ' as in the other two branches.
                                dr.Message = "Geen antwoord ontvangen."
                                dr.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            ' HandleException receives the service and the request serialized to
                            ' XML, and its Result replaces dr.
                            dr = HandleException(ex, service, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenMeldingAfkeuring, ToXML(rdcAanvraag))
                        Finally
                            ' The Finally runs after success, after a missing answer and after an
                            ' exception, so the service is disposed on every path that got past
                            ' the header check.
                            service.Dispose()
                            service = Nothing
                        End Try
                    End If

                Case RDW_Provider.VWE
                    ' The VWE request wraps a cApkRDWOpvraging together with a client built from
                    ' the credentials and RDCNummer. soorterkenning is sent as the enum member's
                    ' name, through ToString.
                    Dim transactie As New VWE.EKIAPK.cAPK_XMLInOpvragenRDW

                    With data.Aanvraag
                        Dim apkdata As New VWE.EKIAPK.cApkRDWOpvraging
                        apkdata.kenteken = .Kenteken
                        apkdata.chassisnummer = .Chassisnummer
                        apkdata.goedgekeurd = False
                        apkdata.soorterkenning = .SoortErkenningKeuringsinstantie.ToString
                        transactie.client = VWEClientEKIAPK(username_, password_, .RDCNummer)
                        transactie.transactieopvragingrdw = apkdata
                    End With

                    Dim service As New VWE.EKIAPK.wsAPK

                    dr = AddSecurityHeaders(service, username_, password_, provider, "RDW Diensten")
                    If dr.ToBoolean Then
                        Try
                            ' The check sits inside the Try, so the thrown exception goes through
                            ' HandleException with code DienstOpvraag, like any call failure.
                            If data.Aanvraag.Chassisnummer.Trim = "" Then
                                Throw New Exception("Bij het VWE is het chassisnummer verplicht.")
                            End If
                            Dim t As New Threader
                            ' The lambda receives transactie as p, and the answer is the V5 output
                            ' type of apkafstandsopvragen.
                            Dim antw As VWE.EKIAPK.cAPK_XMLOutOpvragenRDWV5 = t.ThreadedFunctionBlocking(Function(p) service.apkafstandsopvragen(p), transactie)
                            ' An answer is only used when CheckVWEAntwoordEKIAPK accepts its login
                            ' result and transaction. A rejected answer gets the same "Geen
                            ' antwoord ontvangen." message as a missing one.
                            If antw IsNot Nothing AndAlso CheckVWEAntwoordEKIAPK(antw.loginresult, antw.transactie) Then
                                With data.Antwoord
                                    .VervaldatumKeuring = antw.transactie.vervaldatumkeuring
                                    ' Enum.Parse looks up the member by name. For example, "AZ"
                                    ' yields RDW_SoortErkenningKeuringsinstantie.AZ, while an
                                    ' unknown name throws and is caught below.
                                    .SoortErkenningKeuringsinstantie = CInt(System.Enum.Parse(GetType(RDW_SoortErkenningKeuringsinstantie), antw.apk.soorterkenning))
                                    .Kenteken = antw.voertuig.kenteken
                                    .Meldcode = antw.voertuig.meldcode
                                    .RDCNummer = antw.client.authenticatie.eindgebruiker.klantnummer
                                    ' A status code of "X", in either case, because of ToUpper,
                                    ' means no odometer reading. Tellerstand and TellerEenheid
                                    ' then keep their existing values.
                                    If antw.voertuig.statuscodetellerstand.ToUpper <> "X" Then
                                        .Tellerstand = antw.voertuig.tellerstand
                                        .TellerEenheid = ConversieFuncties.StringToTellerstandEenheid(antw.voertuig.afstandseenheidtellerstand)
                                    End If
                                    .PasnummerKeurmeester = antw.apk.keurmeesterpasnummer
                                    ' VWE returns no KI numbers, so both are set to empty strings
                                    ' rather than left unchanged.
                                    .KINummerInrichting = ""
                                    .KINummerMelding = ""
                                    .TransactiecodeErkenning = antw.transactie.referentieidhen
                                    ' VWE gives one registration timestamp, and it fills both the
                                    ' date field and the time field.
                                    .MeldingsdatumKeuringsinstantie = antw.transactie.datumtijdregistratierdw
                                    .MeldingstijdKeuringsinstantie = antw.transactie.datumtijdregistratierdw
                                    .RDWMelding = antw.transactie.kortemelding
                                    ' In Visual Basic a string compared with = Nothing is also
                                    ' true for "", so the first and last tests overlap. Only
                                    ' "00:00" adds a case. Any other text goes through CDate; a
                                    ' time-only text such as "14:30" gives a Date that carries
                                    ' only that time of day.
                                    If antw.transactie.wachttijd = Nothing OrElse antw.transactie.wachttijd = "00:00" OrElse antw.transactie.wachttijd = "" Then
                                        .EindeQuarantaineTijd = Nothing
                                    Else
                                        .EindeQuarantaineTijd = CDate(antw.transactie.wachttijd)
                                    End If
                                    ' The four VWE lists are flattened into VoertuigGebreken,
                                    ' tagged with the action codes ADV, REP, OPM and RAP. Only
                                    ' repair points carry their own count; the others always get
                                    ' 1.
                                    For Each adv In antw.apk.adviespunten.ToList
                                        .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {.GebrekAantal = 1, .GebrekActie = "ADV", .GebrekIdentificatie = adv.code})
                                    Next
                                    For Each rep In antw.apk.reparatiepunten.ToList
                                        .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {.GebrekAantal = rep.aantal, .GebrekActie = "REP", .GebrekIdentificatie = rep.code})
                                    Next
                                    For Each opm In antw.apk.opmerkingen.ToList
                                        .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {.GebrekAantal = 1, .GebrekActie = "OPM", .GebrekIdentificatie = opm.code})
                                    Next
                                    For Each radv In antw.apk.reparatieadviespunten.ToList
                                        .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {.GebrekAantal = 1, .GebrekActie = "RAP", .GebrekIdentificatie = radv.code})
                                    Next
                                    .AlleVelden = CreatePropertyList(antw, provider, Nothing)
                                End With
                                dr.OK = True
                            Else
                                dr.OK = False
                                dr.Message = "Geen antwoord ontvangen."
                                dr.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            dr = HandleException(ex, service, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenMeldingAfkeuring, ToXML(transactie))
                        Finally
                            service.Dispose()
                            service = Nothing
                        End Try
                    End If

                Case RDW_Provider.A2SP
                    ' A2SP takes no request object. RDCNummer, a one-letter type code and Kenteken
                    ' are passed straight to opvragenfkeur.
                    Dim service As New A2SP.APK.Backend_ApkService
                    dr = AddSecurityHeaders(service, username_, password_, provider, "RDW Diensten")
                    If dr.ToBoolean Then
                        Try
                            Dim aanvraag = data.Aanvraag
                            Dim sz As String = ""
                            ' AZ maps to "z", and every other SoortErkenningKeuringsinstantie
                            ' value maps to "l".
                            If aanvraag.SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AZ Then
                                sz = "z"
                            Else
                                sz = "l"
                            End If
                            ' ThreaderV2 is typed by the result and disposed at End Using. The
                            ' lambda captures aanvraag and sz instead of taking a parameter.
                            Using t As New ThreaderV2(Of A2SP.APK.Backend_Apk_Result_OpvragenAfkeur)
                                Dim antw As A2SP.APK.Backend_Apk_Result_OpvragenAfkeur = t.ThreadedFunctionBlocking(Function() service.opvragenfkeur(aanvraag.RDCNummer, sz, aanvraag.Kenteken))
                                If antw IsNot Nothing Then
                                    With data.Antwoord
                                        ' A2SP dates and times arrive as strings and are converted
                                        ' by the A2SPDatestringToDate and A2SPTimestringToDateTime
                                        ' helpers.
                                        .VervaldatumKeuring = A2SPDatestringToDate(antw.geldigheidsduur)
                                        ' Fields that A2SP does not return are copied back from
                                        ' the request, so the answer echoes what was asked.
                                        .SoortErkenningKeuringsinstantie = data.Aanvraag.SoortErkenningKeuringsinstantie
                                        .Kenteken = antw.kenteken
                                        .Meldcode = data.Aanvraag.Meldcode
                                        .RDCNummer = data.Aanvraag.RDCNummer
                                        ' With no teller object or an empty unit, the answer is
                                        ' set to Geen_Teller with reading 0, instead of keeping
                                        ' earlier values as the RDC branch does.
                                        If antw.teller Is Nothing OrElse String.IsNullOrEmpty(antw.teller.eenheid) Then
                                            .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                                            .Tellerstand = 0
                                        Else
                                            .TellerEenheid = ConversieFuncties.StringToTellerstandEenheid(antw.teller.eenheid)
                                            .Tellerstand = FixDBNullInt(antw.teller.stand)
                                        End If
                                        ' PasnummerKeurmeester is cleared, and KINummerInrichting
                                        ' is not set at all in this branch.
                                        .PasnummerKeurmeester = ""
                                        .KINummerMelding = antw.keuringsinstantieNummer
                                        .TransactiecodeErkenning = antw.transactiecode
                                        .MeldingsdatumKeuringsinstantie = A2SPDatestringToDate(antw.datumMelding)
                                        .MeldingstijdKeuringsinstantie = A2SPTimestringToDateTime(antw.tijdMelding)
                                        ' The quarantine end is only set when the steekproef flag
                                        ' is true and an end time exists. The ?. operator yields
                                        ' Nothing when steekproefGegevens is Nothing, so that case
                                        ' does not throw. Otherwise EindeQuarantaineTijd keeps its
                                        ' previous value.
                                        If antw.steekproef AndAlso antw.steekproefGegevens?.eindeQuarantaineTijd IsNot Nothing Then
                                            .EindeQuarantaineTijd = A2SPTimestringToDateTime(antw.steekproefGegevens.eindeQuarantaineTijd)
                                        End If

                                        If antw.gebreken IsNot Nothing Then
                                            For Each dbgb In antw.gebreken
                                                ' A missing count becomes 1. soortActie is
                                                ' uppercased and a null toelichting becomes ""
                                                ' through FixDBNullString.
                                                If dbgb.aantal.HasValue Then
                                                    .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {.GebrekAantal = dbgb.aantal.Value, .GebrekActie = dbgb.soortActie.ToUpper, .GebrekIdentificatie = dbgb.code, .GebrekToelichting = FixDBNullString(dbgb.toelichting, "")})
                                                Else
                                                    .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {.GebrekAantal = 1, .GebrekActie = dbgb.soortActie.ToUpper, .GebrekIdentificatie = dbgb.code, .GebrekToelichting = FixDBNullString(dbgb.toelichting, "")})
                                                End If

                                            Next
                                        End If
                                        ' AlleVelden and all the fields above are filled before
                                        ' meldingSoort is checked, so they stay in data.Antwoord
                                        ' even when the answer is turned into a failure.
                                        .AlleVelden = CreatePropertyList(antw, provider, Nothing)
                                        ' An empty meldingSoort, or any kind other than F or S,
                                        ' counts as success.
                                        If Not String.IsNullOrEmpty(antw.meldingSoort) Then
                                            ' An F or S meldingSoort turns an answer into a
                                            ' failure with a message such as "F.12 - text".
                                            ' Exit Try skips dr.OK = True but still runs the
                                            ' Finally, so the service is disposed and the Using
                                            ' ends.
                                            If antw.meldingSoort = "F" OrElse antw.meldingSoort = "S" Then
                                                'Fout vrijgeven
                                                dr.OK = False
                                                dr.Message = String.Format("{0}.{1} - {2}", antw.meldingSoort, antw.meldingNummer, antw.melding)
                                                ' DienstOpvraag, not SOAP, marks this as an error
                                                ' the provider reported inside a valid answer.
                                                dr.Code = Result.ErrorCodes.DienstOpvraag
                                                Exit Try
                                            End If
                                        End If
                                        dr.OK = True
                                    End With
                                Else
                                    dr.OK = False
                                    dr.Message = "Geen antwoord ontvangen."
                                    dr.Code = Result.ErrorCodes.SOAP
                                End If
                            End Using
                        Catch ex As Exception
                            ' An empty string is passed in place of request XML because this
                            ' branch has no request object to serialize.
                            dr = HandleException(ex, service, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenMeldingAfkeuring, "")
                        Finally
                            service.Dispose()
                            service = Nothing
                        End Try
                    End If
            End Select

        Catch ex As Exception
            ' Reached only by exceptions thrown outside a branch's own Try, such as one from
            ' AddSecurityHeaders or from building a request. No service is passed, and the general
            ' Dienst code is used.
            dr = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.EKIAPK_opvragenMeldingAfkeuring, "")
        End Try
        ' Callers read both this Result and the fields written into data.Antwoord, which are
        ' filled even on some failure paths.
        Return dr
    End Function


#End Region

#End Region

End Class
