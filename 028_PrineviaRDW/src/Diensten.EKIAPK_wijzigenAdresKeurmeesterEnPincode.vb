' Sends a keurmeester's change request to one of three back-end services, chosen by the provider
' argument, and copies the reply back into the caller's data object. One request changes the
' residential and correspondence address, email and mobile number; the other changes the PIN. Both
' functions follow the same path: map data.Aanvraag onto the provider's request shape, create the
' service proxy, attach credentials with AddSecurityHeaders, run the call through a blocking
' thread helper, then map the reply into data.Antwoord and store the full reply in AlleVelden via
' CreatePropertyList. Failures inside the call go to HandleException with the proxy, and the proxy
' is disposed in a Finally block whether the call succeeded or not.
Imports Prinevia.Generic


Imports Prinevia.Common

Imports RestSharp
Imports Newtonsoft

Partial Public Class Diensten

    ''' <summary>
    ''' Reads the request from data.Aanvraag and writes the reply into data.Antwoord; data is ByRef,
    ''' so the caller sees those changes. The returned Result carries success, message and error
    ''' code. username and password are used for the security headers, and in the VWE branch also
    ''' inside the request's client block.
    ''' </summary>
    Public Function dienstEKIAPK_wijzigenAdresKeurmeester(ByRef data As dataEKIAPK_wijzigenAdresKeurmeester, ByVal provider As RDW_Provider, ByVal username As String, ByVal password As String) As Result
        ' Starts as a failure, so a provider value that no Case below handles returns an
        ' unsuccessful Result without any service being called.
        Dim resultaat As New Result(False)

        Try
            ' Each branch builds its own request type and proxy, because the three services share
            ' no request or reply classes; only the Result handling and AlleVelden are common.
            Select Case provider

                Case RDW_Provider.RDC
                    Dim query As Prinevia.RDW.RDC.EKIAPK.wijzigenAdresKeurmeester
                    Dim proxy As Prinevia.RDW.RDC.EKIAPK.EKI

                    With data.Aanvraag
                        query = New Prinevia.RDW.RDC.EKIAPK.wijzigenAdresKeurmeester()
                        query.PasnummerKeurmeester = .PasnummerKeurmeester
                        query.PincodeKeurmeester = .PincodeKeurmeester
                        query.RDCNummer = .RDCNummer

                        ' This one variable is reused for the correspondence address further down.
                        ' Each address therefore needs its own New instance before it is filled,
                        ' or both query fields would end up referring to the same object.
                        Dim AdresKeurmeester As Prinevia.RDW.RDC.EKIAPK.AdresKeurmeester
                        AdresKeurmeester = New Prinevia.RDW.RDC.EKIAPK.AdresKeurmeester
                        AdresKeurmeester.Huisnummer = .AdresKeurmeester.Huisnummer
                        AdresKeurmeester.HuisnummerToevoeging = .AdresKeurmeester.HuisnummerToevoeging
                        ' The request type holds the country code as a string, so the caller's
                        ' value is converted with ToString.
                        AdresKeurmeester.Landcode = .AdresKeurmeester.Landcode.ToString
                        AdresKeurmeester.LocatieAdresKeurmeester = .AdresKeurmeester.LocatieAdresKeurmeester
                        AdresKeurmeester.Postcode = .AdresKeurmeester.Postcode
                        ' The street is passed through MaxLength with a limit of 24. The VWE
                        ' branch uses the same limit; the A2SP branch passes the street as it is.
                        AdresKeurmeester.Straat = MaxLength(.AdresKeurmeester.Straat, 24)
                        AdresKeurmeester.Woonplaats = .AdresKeurmeester.Woonplaats
                        ' The Specified flag follows the XmlSerializer convention that controls
                        ' whether the optional element is written at all. With NVT the flag stays
                        ' False and no caravan/boat reference is sent; any other value is sent
                        ' together with the flag.
                        If .AdresKeurmeester.WoonwagenAanBoordVerwijzing <> RDW_WoonwagenAanBoordVerwijzing.NVT Then
                            AdresKeurmeester.WoonwagenAanBoordVerwijzingSpecified = True
                            AdresKeurmeester.WoonwagenAanBoordVerwijzing = .AdresKeurmeester.WoonwagenAanBoordVerwijzing
                        Else
                            AdresKeurmeester.WoonwagenAanBoordVerwijzingSpecified = False
                        End If
                        query.AdresKeurmeester = AdresKeurmeester

                        ' A fresh instance is required here; see the note on the first address
                        ' above.
                        AdresKeurmeester = New Prinevia.RDW.RDC.EKIAPK.AdresKeurmeester
                        AdresKeurmeester.Huisnummer = .CorrespondentieAdresKeurmeester.Huisnummer
                        AdresKeurmeester.HuisnummerToevoeging = .CorrespondentieAdresKeurmeester.HuisnummerToevoeging
                        AdresKeurmeester.Landcode = .CorrespondentieAdresKeurmeester.Landcode.ToString
                        AdresKeurmeester.LocatieAdresKeurmeester = .CorrespondentieAdresKeurmeester.LocatieAdresKeurmeester
                        AdresKeurmeester.Postcode = .CorrespondentieAdresKeurmeester.Postcode
                        AdresKeurmeester.Straat = MaxLength(.CorrespondentieAdresKeurmeester.Straat, 24)
                        AdresKeurmeester.Woonplaats = .CorrespondentieAdresKeurmeester.Woonplaats
                        If .CorrespondentieAdresKeurmeester.WoonwagenAanBoordVerwijzing <> RDW_WoonwagenAanBoordVerwijzing.NVT Then
                            AdresKeurmeester.WoonwagenAanBoordVerwijzingSpecified = True
                            AdresKeurmeester.WoonwagenAanBoordVerwijzing = .CorrespondentieAdresKeurmeester.WoonwagenAanBoordVerwijzing
                        Else
                            AdresKeurmeester.WoonwagenAanBoordVerwijzingSpecified = False
                        End If
                        query.CorrespondentieAdresKeurmeester = AdresKeurmeester

                        ' The casing differs between the two sides (EmailAdres on the service,
                        ' EMailAdres on the request data).
                        query.EmailAdres = .EMailAdres
                        query.MobieleTelefoonnummer = .MobielNummer

                    End With

                    proxy = New Prinevia.RDW.RDC.EKIAPK.EKI

                    ' The header call's Result replaces resultaat. If it is not OK, that Result is
                    ' returned as it is and the service is never called.
                    resultaat = AddSecurityHeaders(proxy, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Dim threadman As New Threader
                            ' The proxy method runs with query through the Threader, and this line
                            ' waits until it returns; the reply comes back typed as the service's
                            ' answer class.
                            Dim antwoord As Prinevia.RDW.RDC.EKIAPK.wijzigenAdresKeurmeesterAntw = threadman.ThreadedFunctionBlocking(AddressOf proxy.wijzigenAdresKeurmeester, query)

                            ' A reply of Nothing is reported as a SOAP error with a fixed Dutch
                            ' message rather than as an exception.
                            If Not antwoord Is Nothing Then
                                With data.Antwoord
                                    If Not antwoord.AdresKeurmeester Is Nothing Then
                                        ' Each string goes through FixDBNullString with a
                                        ' fallback. Landcode falls back to "NL"; every other field
                                        ' falls back to an empty string. For example, a reply
                                        ' without Postcode leaves Postcode as "" in data.Antwoord.
                                        .AdresKeurmeester.Huisnummer = FixDBNullString(antwoord.AdresKeurmeester.Huisnummer, "")
                                        .AdresKeurmeester.HuisnummerToevoeging = FixDBNullString(antwoord.AdresKeurmeester.HuisnummerToevoeging, "")
                                        .AdresKeurmeester.Landcode = FixDBNullString(antwoord.AdresKeurmeester.Landcode, "NL")
                                        .AdresKeurmeester.LocatieAdresKeurmeester = FixDBNullString(antwoord.AdresKeurmeester.LocatieAdresKeurmeester, "")
                                        .AdresKeurmeester.Postcode = FixDBNullString(antwoord.AdresKeurmeester.Postcode, "")
                                        .AdresKeurmeester.Straat = FixDBNullString(antwoord.AdresKeurmeester.Straat, "")
                                        .AdresKeurmeester.Woonplaats = FixDBNullString(antwoord.AdresKeurmeester.Woonplaats, "")
                                        ' The reference is copied only when the service marks it
                                        ' as specified. Otherwise whatever value data.Antwoord
                                        ' already held stays in place.
                                        If antwoord.AdresKeurmeester.WoonwagenAanBoordVerwijzingSpecified Then
                                            .AdresKeurmeester.WoonwagenAanBoordVerwijzing = antwoord.AdresKeurmeester.WoonwagenAanBoordVerwijzing
                                        End If
                                    End If

                                    ' The correspondence block is skipped entirely when the reply
                                    ' omits it, leaving the existing values in data.Antwoord
                                    ' untouched.
                                    If Not antwoord.CorrespondentieAdresKeurmeester Is Nothing Then
                                        .CorrespondentieAdresKeurmeester.Huisnummer = FixDBNullString(antwoord.CorrespondentieAdresKeurmeester.Huisnummer, "")
                                        .CorrespondentieAdresKeurmeester.HuisnummerToevoeging = FixDBNullString(antwoord.CorrespondentieAdresKeurmeester.HuisnummerToevoeging, "")
                                        .CorrespondentieAdresKeurmeester.Landcode = FixDBNullString(antwoord.CorrespondentieAdresKeurmeester.Landcode, "NL")
                                        .CorrespondentieAdresKeurmeester.LocatieAdresKeurmeester = FixDBNullString(antwoord.CorrespondentieAdresKeurmeester.LocatieAdresKeurmeester, "")
                                        .CorrespondentieAdresKeurmeester.Postcode = FixDBNullString(antwoord.CorrespondentieAdresKeurmeester.Postcode, "")
                                        .CorrespondentieAdresKeurmeester.Straat = FixDBNullString(antwoord.CorrespondentieAdresKeurmeester.Straat, "")
                                        .CorrespondentieAdresKeurmeester.Woonplaats = FixDBNullString(antwoord.CorrespondentieAdresKeurmeester.Woonplaats, "")
                                        If antwoord.CorrespondentieAdresKeurmeester.WoonwagenAanBoordVerwijzingSpecified Then
                                            .CorrespondentieAdresKeurmeester.WoonwagenAanBoordVerwijzing = antwoord.CorrespondentieAdresKeurmeester.WoonwagenAanBoordVerwijzing
                                        End If
                                    End If

                                    .EMailAdres = FixDBNullString(antwoord.EmailAdres, "")
                                    .MobielNummer = FixDBNullString(antwoord.MobieleTelefoonnummer, "")
                                    .PasnummerKeurmeester = FixDBNullString(antwoord.PasnummerKeurmeester, "")
                                    .PincodeKeurmeester = FixDBNullString(antwoord.PincodeKeurmeester, "")
                                    .RDCNummer = FixDBNullString(antwoord.RDCNummer, "")
                                    .RDWMelding = FixDBNullString(antwoord.RDWMelding, "")
                                    ' AlleVelden receives a property list of the whole reply
                                    ' object, so fields not mapped above are still available to
                                    ' the caller.
                                    .AlleVelden = CreatePropertyList(antwoord, provider, Nothing, True, "", True)

                                End With
                                ' Success is set only after the reply has been mapped.
                                resultaat.OK = True
                            Else
                                resultaat.OK = False
                                resultaat.Message = "Geen antwoord ontvangen."
                                resultaat.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            ' Passing ToXML(query) lets the handler record the request that
                            ' failed; query is already assigned at this point because the With
                            ' block ran earlier.
                            resultaat = HandleException(ex, proxy, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_wijzigenAdresKeurmeester, ToXML(query))
                        Finally
                            ' Runs on both success and failure, so the proxy is disposed even when
                            ' the mapping above throws.
                            proxy.Dispose()
                            proxy = Nothing
                        End Try
                    End If

                ' The VWE request carries only the residential address. The correspondence
                ' address, email, mobile number and country code are not sent, and the credentials
                ' plus RDC number go into the client block built by VWEClientEKIAPK.
                Case RDW_Provider.VWE
                    Dim query As Prinevia.RDW.VWE.EKIAPK.cAPK_XMLInWijzigenKmGegevens
                    Dim keurmeestergegevens As Prinevia.RDW.VWE.EKIAPK.cWijzigenKmGegevens

                    keurmeestergegevens = New Prinevia.RDW.VWE.EKIAPK.cWijzigenKmGegevens

                    With data.Aanvraag
                        keurmeestergegevens.keurmeesterpasnummer = .PasnummerKeurmeester
                        keurmeestergegevens.keurmeesterpincode = .PincodeKeurmeester
                        ' The service field is an integer, so it is set only for numeric input.
                        ' For example, "14" is sent as 14, while "14a" leaves the field at its
                        ' default.
                        If IsNumeric(.AdresKeurmeester.Huisnummer) Then keurmeestergegevens.huisnummer = CInt(.AdresKeurmeester.Huisnummer)
                        keurmeestergegevens.huisnummertoevoeging = .AdresKeurmeester.HuisnummerToevoeging
                        keurmeestergegevens.loc_regel = .AdresKeurmeester.LocatieAdresKeurmeester
                        keurmeestergegevens.postcode = .AdresKeurmeester.Postcode
                        keurmeestergegevens.straat = MaxLength(.AdresKeurmeester.Straat, 24)
                        keurmeestergegevens.woonplaats = .AdresKeurmeester.Woonplaats
                        ' The service takes a string here. Any value other than NVT is sent as
                        ' "True"; NVT leaves the field unset.
                        If .AdresKeurmeester.WoonwagenAanBoordVerwijzing <> RDW_WoonwagenAanBoordVerwijzing.NVT Then
                            keurmeestergegevens.woonwagenofwoonboot = "True"
                        End If

                        query = New Prinevia.RDW.VWE.EKIAPK.cAPK_XMLInWijzigenKmGegevens
                        query.client = VWEClientEKIAPK(username, password, .RDCNummer, "")
                        query.keurmeestergegevens = keurmeestergegevens

                    End With

                    Dim proxy = New Prinevia.RDW.VWE.EKIAPK.wsAPK

                    resultaat = AddSecurityHeaders(proxy, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Dim threadman As New Threader
                            ' The reply type is the V2 output class of the change call.
                            Dim antwoord As Prinevia.RDW.VWE.EKIAPK.cAPK_XMLOutWijzigenKmGegevensV2 = threadman.ThreadedFunctionBlocking(AddressOf proxy.wsAPK_wijzigenKmGegevens, query)

                            If Not antwoord Is Nothing Then
                                With antwoord
                                    ' The login result is checked before anything else. When that
                                    ' check fails, the caller gets the same "no answer" message
                                    ' and SOAP code as for a missing reply.
                                    If CheckVWEAntwoordEKIAPK(.loginresult, Nothing) Then

                                        ' A failed transaction is turned into an exception
                                        ' carrying the service's error text. The inner Catch then
                                        ' passes it to HandleException with the request XML.
                                        If Not antwoord.wijzigenkmgegevensresult.transactieok Then Throw New Exception(antwoord.wijzigenkmgegevensresult.foutomschrijving)

                                        With data.Antwoord
                                            ' The RDC number is read back from the authenticated
                                            ' end user's klantnummer in the reply. RDWMelding is
                                            ' cleared because this reply type is not read for a
                                            ' message.
                                            .RDCNummer = antwoord.client.authenticatie.eindgebruiker.klantnummer
                                            .RDWMelding = ""

                                            ' The integer house number is turned back into text.
                                            ' Landcode is fixed to "NL" because the VWE reply
                                            ' carries no country.
                                            .AdresKeurmeester.Huisnummer = antwoord.keurmeestergegevens.huisnummer.ToString
                                            .AdresKeurmeester.HuisnummerToevoeging = antwoord.keurmeestergegevens.huisnummertoevoeging
                                            .AdresKeurmeester.Landcode = "NL"
                                            .AdresKeurmeester.LocatieAdresKeurmeester = antwoord.keurmeestergegevens.loc_regel
                                            .AdresKeurmeester.Postcode = antwoord.keurmeestergegevens.postcode
                                            .AdresKeurmeester.Straat = antwoord.keurmeestergegevens.straat
                                            .AdresKeurmeester.Woonplaats = antwoord.keurmeestergegevens.woonplaats
                                            ' Any non-empty string maps to WW; an empty value
                                            ' leaves the existing reference alone. Since the
                                            ' request side sends "True" for every non-NVT value, a
                                            ' round trip comes back as WW.
                                            If antwoord.keurmeestergegevens.woonwagenofwoonboot <> "" Then
                                                .AdresKeurmeester.WoonwagenAanBoordVerwijzing = RDW_WoonwagenAanBoordVerwijzing.WW
                                            End If

                                            .PasnummerKeurmeester = antwoord.keurmeestergegevens.keurmeesterpasnummer
                                            ' The PIN is cleared in the answer rather than copied
                                            ' from the reply.
                                            .PincodeKeurmeester = ""

                                            .AlleVelden = CreatePropertyList(antwoord, provider, Nothing, True, "", True)

                                        End With
                                        resultaat.OK = True
                                    Else
                                        resultaat.OK = False
                                        resultaat.Message = "Geen antwoord ontvangen."
                                        resultaat.Code = Result.ErrorCodes.SOAP
                                    End If
                                End With
                            Else
                                resultaat.OK = False
                                resultaat.Message = "Geen antwoord ontvangen."
                                resultaat.Code = Result.ErrorCodes.SOAP
                            End If

                        Catch ex As Exception
                            resultaat = HandleException(ex, proxy, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_wijzigenAdresKeurmeester, ToXML(query))
                        Finally
                            proxy.Dispose()
                            proxy = Nothing
                        End Try
                    End If

                ' A2SP exposes a method that takes separate arguments instead of a query object.
                ' Because there is no request object to serialize, HandleException receives an
                ' empty string.
                Case RDW_Provider.A2SP


                    Dim request As New Prinevia.RDW.A2SP.APK.Backend_ApkService

                    resultaat = AddSecurityHeaders(request, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Dim antwoord As Prinevia.RDW.A2SP.APK.Backend_Apk_Result_WijzigenKeurmeesterGegevens
                            ' The lambda below cannot capture the ByRef parameter data, which
                            ' Visual Basic forbids, so the request is first copied into a local
                            ' variable.
                            Dim data_aanvraag As dataEKIAPK_wijzigenAdresKeurmeester.aanvraagClass = data.Aanvraag
                            ' ThreaderV2 is disposable and typed to the reply class; the Using
                            ' block disposes it even when the call throws.
                            Using threadman As New ThreaderV2(Of Prinevia.RDW.A2SP.APK.Backend_Apk_Result_WijzigenKeurmeesterGegevens)
                                ' The arguments go in this order: pass number, place, postcode,
                                ' house number suffix, location, house number, street. The
                                ' correspondence address, email and mobile number are not passed,
                                ' and the street is not shortened here.
                                antwoord = threadman.ThreadedFunctionBlocking(Function() request.OpdrachtWijzigenKeurmeester(data_aanvraag.PasnummerKeurmeester, data_aanvraag.AdresKeurmeester.Woonplaats, data_aanvraag.AdresKeurmeester.Postcode, data_aanvraag.AdresKeurmeester.HuisnummerToevoeging, data_aanvraag.AdresKeurmeester.LocatieAdresKeurmeester, data_aanvraag.AdresKeurmeester.Huisnummer, data_aanvraag.AdresKeurmeester.Straat))

                                If antwoord IsNot Nothing Then
                                    With data.Antwoord
                                        ' AlleVelden is filled before the melding check, so the
                                        ' caller gets the full reply on failure as well as on
                                        ' success.
                                        .AlleVelden = CreatePropertyList(antwoord, provider, Nothing, True, "", True)
                                        ' Only meldingSoort "F" or "S" counts as failure, giving a
                                        ' message such as "F.123 - text". An empty or other
                                        ' meldingSoort is treated as success.
                                        If Not String.IsNullOrEmpty(antwoord.meldingSoort) AndAlso (antwoord.meldingSoort = "F" OrElse antwoord.meldingSoort = "S") Then
                                            resultaat.OK = False
                                            resultaat.Message = $"{antwoord.meldingSoort}.{antwoord.meldingNummer} - {antwoord.melding}"
                                            resultaat.Code = Result.ErrorCodes.DienstOpvraag
                                        Else
                                            resultaat.OK = True
                                        End If
                                    End With
                                Else
                                    resultaat.OK = False
                                    resultaat.Message = "Geen antwoord ontvangen."
                                    resultaat.Code = Result.ErrorCodes.SOAP
                                End If
                            End Using
                        Catch ex As Exception
                            ' The empty string stands in for request XML, since this branch has no
                            ' query object.
                            resultaat = HandleException(ex, request, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_wijzigenAdresKeurmeester, "")
                        Finally
                            ' The service object is disposed in every outcome of the inner Try.
                            request.Dispose()
                            request = Nothing
                        End Try
                    End If

            End Select
        Catch ex As Exception
            ' Catches anything thrown outside the inner Try blocks, such as while building the
            ' request or adding headers. No proxy is passed, and the more general Dienst error
            ' code is used.
            resultaat = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.EKIAPK_wijzigenAdresKeurmeester, "")
        End Try
        Return (resultaat)
    End Function

    ''' <summary>
    ''' Follows the same provider dispatch and Result rules as the address change. The request
    ''' carries the pass number, the current password and the new password.
    ''' </summary>
    Public Function dienstEKIAPK_wijzigenPincode(ByRef data As dataEKIAPK_wijzigenPincode, ByVal provider As RDW_Provider, ByVal username As String, ByVal password As String) As Result
        Dim resultaat As New Result(False)

        Try
            Select Case provider

                Case RDW_Provider.RDC
                    Dim query As Prinevia.RDW.RDC.EKIAPK.wijzigenPincode
                    Dim proxy As Prinevia.RDW.RDC.EKIAPK.EKI

                    With data.Aanvraag
                        query = New Prinevia.RDW.RDC.EKIAPK.wijzigenPincode()

                        query.RDCNummer = .RDCNummer
                        ' The RDC service names the pass number KlantnummerRDW.
                        query.KlantnummerRDW = .PasnummerKeurmeester
                        query.WachtwoordActueel = .WachtwoordActueel
                        query.WachtwoordNieuw = .WachtwoordNieuw

                    End With

                    proxy = New Prinevia.RDW.RDC.EKIAPK.EKI

                    resultaat = AddSecurityHeaders(proxy, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Dim threadman As New Threader
                            Dim antwoord As Prinevia.RDW.RDC.EKIAPK.wijzigenPincodeAntw = threadman.ThreadedFunctionBlocking(AddressOf proxy.wijzigenPincode, query)

                            If Not antwoord Is Nothing Then
                                With data.Antwoord
                                    ' Unlike the address reply, these fields are copied directly
                                    ' without FixDBNullString, so a missing value reaches
                                    ' data.Antwoord as Nothing.
                                    .RDCNummer = antwoord.RDCNummer
                                    .RDWMelding = antwoord.RDWMelding
                                    .KlantnummerRDW = antwoord.KlantnummerRDW
                                    .WachtwoordNieuw = antwoord.WachtwoordNieuw

                                    .AlleVelden = CreatePropertyList(antwoord, provider, Nothing, True, "", True)

                                End With
                                resultaat.OK = True
                            Else
                                resultaat.OK = False
                                resultaat.Message = "Geen antwoord ontvangen."
                                resultaat.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            ' As in the address change, the serialized request is handed to the
                            ' error handler along with the proxy.
                            resultaat = HandleException(ex, proxy, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_wijzigenPincode, ToXML(query))
                        Finally
                            proxy.Dispose()
                            proxy = Nothing
                        End Try
                    End If

                ' VWE nests the PIN change in its own object and puts the credentials and RDC
                ' number in the client block, as in the address change.
                Case RDW_Provider.VWE
                    Dim query As Prinevia.RDW.VWE.EKIAPK.cAPK_XMLInWijzigKmPincode
                    Dim wijzigpincode As Prinevia.RDW.VWE.EKIAPK.cWijzigKmPincode

                    wijzigpincode = New Prinevia.RDW.VWE.EKIAPK.cWijzigKmPincode

                    With data.Aanvraag
                        wijzigpincode.keurmeesterpasnummer = .PasnummerKeurmeester
                        ' The current and new passwords from the request fill the service's PIN
                        ' fields.
                        wijzigpincode.keurmeesterpincode = .WachtwoordActueel
                        wijzigpincode.keurmeesterpincodenieuw = .WachtwoordNieuw

                        query = New Prinevia.RDW.VWE.EKIAPK.cAPK_XMLInWijzigKmPincode
                        query.client = VWEClientEKIAPK(username, password, .RDCNummer, "")
                        query.wijzigkmpincode = wijzigpincode

                    End With

                    Dim proxy = New Prinevia.RDW.VWE.EKIAPK.wsAPK
                    resultaat = AddSecurityHeaders(proxy, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Dim threadman As New Threader
                            Dim antwoord As Prinevia.RDW.VWE.EKIAPK.cAPK_XMLOutWijzigKmPincode = threadman.ThreadedFunctionBlocking(AddressOf proxy.wsAPK_wijzigKmPincode, query)

                            If Not antwoord Is Nothing Then
                                With antwoord

                                    ' When the login check fails, the same "no answer" result is
                                    ' used as for a Nothing reply.
                                    If CheckVWEAntwoordEKIAPK(.loginresult, Nothing) Then

                                        ' A failed transaction becomes an exception with the
                                        ' service's error text, handled by the Catch below.
                                        If Not antwoord.wijzigkmpincoderesult.transactieok Then Throw New Exception(antwoord.wijzigkmpincoderesult.foutomschrijving)

                                        With data.Antwoord
                                            .RDCNummer = antwoord.client.authenticatie.eindgebruiker.klantnummer
                                            ' The short message is taken only when a transaction
                                            ' block exists; otherwise RDWMelding keeps its
                                            ' previous value.
                                            If Not antwoord.transactie Is Nothing Then .RDWMelding = antwoord.transactie.kortemelding
                                            ' Pass number and new PIN are read back from the
                                            ' echoed PIN-change block in the reply.
                                            .KlantnummerRDW = antwoord.wijzigkmpincode.keurmeesterpasnummer
                                            .WachtwoordNieuw = antwoord.wijzigkmpincode.keurmeesterpincodenieuw

                                            .AlleVelden = CreatePropertyList(antwoord, provider, Nothing, True, "", True)

                                        End With
                                        resultaat.OK = True
                                    Else
                                        resultaat.OK = False
                                        resultaat.Message = "Geen antwoord ontvangen."
                                        resultaat.Code = Result.ErrorCodes.SOAP
                                    End If
                                End With
                            Else
                                resultaat.OK = False
                                resultaat.Message = "Geen antwoord ontvangen."
                                resultaat.Code = Result.ErrorCodes.SOAP

                            End If

                        Catch ex As Exception
                            resultaat = HandleException(ex, proxy, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_wijzigenPincode, ToXML(query))
                        Finally
                            ' Disposal happens in Finally, so it also runs after the transaction
                            ' exception above.
                            proxy.Dispose()
                            proxy = Nothing
                        End Try
                    End If

                ' This call passes only the pass number and the new password; the current password
                ' in the request is not sent.
                Case RDW_Provider.A2SP
                    Dim request As New Prinevia.RDW.A2SP.APK.Backend_ApkService

                    resultaat = AddSecurityHeaders(request, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Dim antwoord As Prinevia.RDW.A2SP.APK.Backend_Apk_Result_WijzigenKeurmeesterPincode
                            Dim data_aanvraag As dataEKIAPK_wijzigenPincode.aanvraagClass = data.Aanvraag
                            Using threadman As New ThreaderV2(Of Prinevia.RDW.A2SP.APK.Backend_Apk_Result_WijzigenKeurmeesterPincode)
                                ' data_aanvraag is a local copy because the lambda cannot capture
                                ' the ByRef data parameter.
                                antwoord = threadman.ThreadedFunctionBlocking(Function() request.OpdrachtWijzigenPincode(data_aanvraag.PasnummerKeurmeester, data_aanvraag.WachtwoordNieuw))

                                If antwoord IsNot Nothing Then
                                    With data.Antwoord

                                        ' The RDC number is copied from the request, because the
                                        ' only thing taken from this reply is the property list.
                                        .RDCNummer = data.Aanvraag.RDCNummer
                                        .AlleVelden = CreatePropertyList(antwoord, provider, Nothing, True, "", True)
                                        ' Any non-null reply counts as success here; unlike the
                                        ' address change, no melding check is made.
                                        resultaat.OK = True
                                    End With
                                Else
                                    resultaat.OK = False
                                    resultaat.Message = "Geen antwoord ontvangen."
                                    resultaat.Code = Result.ErrorCodes.SOAP
                                End If
                            End Using
                        Catch ex As Exception
                            ' An empty string is passed as request text, since there is no
                            ' serializable query in this branch.
                            resultaat = HandleException(ex, request, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_wijzigenPincode, "")
                        Finally
                            request.Dispose()
                            request = Nothing
                        End Try
                    End If

            End Select
        Catch ex As Exception
            ' Covers exceptions outside the inner Try blocks, using the general Dienst error code
            ' and no proxy.
            resultaat = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.EKIAPK_wijzigenPincode, "")
        End Try
        ' Returns either the header Result, a mapped success or failure, or the Result built by
        ' HandleException.
        Return (resultaat)
    End Function

End Class
