' Looks up an APK inspector's (keurmeester) details through whichever of three provider web
' services the caller names, and writes the reply into the caller's data object. Each branch
' builds its own request from data.Aanvraag and adds security headers with the given credentials.
' It then runs the service call through a blocking threader helper and maps the reply into the
' shared data.Antwoord shape, including a list of authorisations and a property list of every
' returned field. Service and mapping errors come back as a Result built by HandleException
' instead of escaping to the caller.
Imports System.Xml.Serialization
Imports Prinevia.Generic
Imports System.Web.Services.Protocols

Partial Public Class Diensten

#Region "EKI Ondersteunend aan de APK | Dienst EKIAPK_opvragenKeurmeester"

    ''' <summary>
    ''' data is ByRef and read from and written to in place: Aanvraag supplies the query and
    ''' Antwoord receives the answer. The returned Result only carries success, message and error
    ''' code.
    ''' </summary>
    Public Function dienstEKIAPK_opvragenKeurmeester(ByRef data As dataEKIAPK_opvragenKeurmeester, ByVal provider As RDW_Provider, ByVal username As String, ByVal password As String) As Diensten.Result

        ' Starts as a failure, so a provider value that matches no Case below falls through the
        ' Select and is returned as-is.
        Dim res As Diensten.Result = New Result(False)

        Try
            Select Case provider

                Case RDW_Provider.RDC
                    ' RDC request: the inspector's pass number, PIN and RDC number are copied
                    ' across one to one.
                    Dim params As RDC.EKIAPK.opvragenKeurmeester = New RDC.EKIAPK.opvragenKeurmeester

                    With data.Aanvraag
                        params.PasnummerKeurmeester = .PasnummerKeurmeester
                        params.PincodeKeurmeester = .PincodeKeurmeester
                        params.RDCNummer = .RDCNummer
                    End With

                    Dim EKI As New RDC.EKIAPK.EKI

                    ' The header step's Result replaces res. When it reports failure, Exit Select
                    ' skips the service call and that Result is returned to the caller as-is.
                    res = AddSecurityHeaders(EKI, username, password, provider, "RDW Diensten", Nothing)
                    If res.ToBoolean = False Then
                        Exit Select
                    End If

                    Try
                        Dim t As Threader = New Threader
                        Dim response As RDC.EKIAPK.opvragenKeurmeesterAntw
                        ' Blocks until the threaded call to opvragenKeurmeester returns. The
                        ' request travels as the single element of the object array.
                        response = t.ThreadedFunctionBlocking(AddressOf EKI.opvragenKeurmeester, New Object() {params})

                        ' A Nothing reply is reported as a SOAP error with the "no answer"
                        ' message, and Antwoord keeps whatever it held before.
                        If Not response Is Nothing Then

                            With data.Antwoord
                                ' The address block is only copied when the reply contains one;
                                ' otherwise the existing AdresKeurmeester values in data stay
                                ' untouched.
                                If Not response.AdresKeurmeester Is Nothing Then
                                    .AdresKeurmeester.Huisnummer = FixDBNullString(response.AdresKeurmeester.Huisnummer)
                                    .AdresKeurmeester.HuisnummerToevoeging = FixDBNullString(response.AdresKeurmeester.HuisnummerToevoeging)
                                    ' Landcode is the only address field that passes a second
                                    ' argument, "NL", to FixDBNullString.
                                    .AdresKeurmeester.Landcode = FixDBNullString(response.AdresKeurmeester.Landcode, "NL")
                                    .AdresKeurmeester.LocatieAdresKeurmeester = FixDBNullString(response.AdresKeurmeester.LocatieAdresKeurmeester)
                                    .AdresKeurmeester.Postcode = FixDBNullString(response.AdresKeurmeester.Postcode)
                                    .AdresKeurmeester.Straat = FixDBNullString(response.AdresKeurmeester.Straat)
                                    .AdresKeurmeester.Woonplaats = FixDBNullString(response.AdresKeurmeester.Woonplaats)

                                    ' Under the XmlSerializer convention the Specified flag tells
                                    ' whether the optional element was present in the reply.
                                    ' Checking it keeps the enum's default from overwriting the
                                    ' target when the element was absent.
                                    If response.AdresKeurmeester.WoonwagenAanBoordVerwijzingSpecified Then
                                        .AdresKeurmeester.WoonwagenAanBoordVerwijzing = response.AdresKeurmeester.WoonwagenAanBoordVerwijzing
                                    End If
                                End If

                                ' Same mapping as the residential address above, applied to the
                                ' correspondence address with the same presence checks.
                                If Not response.CorrespondentieAdresKeurmeester Is Nothing Then
                                    .CorrespondentieAdresKeurmeester.Huisnummer = FixDBNullString(response.CorrespondentieAdresKeurmeester.Huisnummer)
                                    .CorrespondentieAdresKeurmeester.HuisnummerToevoeging = FixDBNullString(response.CorrespondentieAdresKeurmeester.HuisnummerToevoeging)
                                    .CorrespondentieAdresKeurmeester.Landcode = FixDBNullString(response.CorrespondentieAdresKeurmeester.Landcode, "NL")
                                    .CorrespondentieAdresKeurmeester.LocatieAdresKeurmeester = FixDBNullString(response.CorrespondentieAdresKeurmeester.LocatieAdresKeurmeester)
                                    .CorrespondentieAdresKeurmeester.Postcode = FixDBNullString(response.CorrespondentieAdresKeurmeester.Postcode)
                                    .CorrespondentieAdresKeurmeester.Straat = FixDBNullString(response.CorrespondentieAdresKeurmeester.Straat)
                                    .CorrespondentieAdresKeurmeester.Woonplaats = FixDBNullString(response.CorrespondentieAdresKeurmeester.Woonplaats)

                                    If response.CorrespondentieAdresKeurmeester.WoonwagenAanBoordVerwijzingSpecified Then
                                        .CorrespondentieAdresKeurmeester.WoonwagenAanBoordVerwijzing = response.CorrespondentieAdresKeurmeester.WoonwagenAanBoordVerwijzing
                                    End If
                                End If

                                ' Scalar fields are copied unconditionally through the FixDBNull
                                ' helpers, so each of them is overwritten on every successful RDC
                                ' reply.
                                .EindDatumKeurmeester = FixDBNullDate(response.EinddatumKeurmeester)
                                .GeslachtsnaamKeurmeester = FixDBNullString(response.GeslachtsnaamKeurmeester)
                                .PasnummerKeurmeester = FixDBNullString(response.PasnummerKeurmeester)
                                .PincodeKeurmeester = FixDBNullString(response.PincodeKeurmeester)
                                .RDCNummer = FixDBNullString(response.RDCNummer)
                                .RDWMelding = FixDBNullString(response.RDWMelding)
                                .VoorlettersKeurmeester = FixDBNullString(response.VoorlettersKeurmeester)
                                .VoorvoegselsKeurmeester = FixDBNullString(response.VoorvoegselsKeurmeester)

                                If Not response.BevoegdhedenKeurmeester Is Nothing Then
                                    ' Authorisations are appended to whatever
                                    ' BevoegdhedenKeurmeester already holds. Reusing the same data
                                    ' object for a second call therefore accumulates entries from
                                    ' both calls.
                                    For Each item As RDC.EKIAPK.opvragenKeurmeesterAntwBevoegdheidKeurmeester In response.BevoegdhedenKeurmeester
                                        Dim kh As New RDW_BevoegdheidKeurmeester

                                        kh.BegindatumBevoegdheidKeurmeester = FixDBNullDate(item.BegindatumBevoegdheidKeurmeester)
                                        ' The cusum state is kept twice: as a decimal in
                                        ' CusumstandKeuringsinstantieField and as text in
                                        ' Cusumstand.
                                        kh.CusumstandKeuringsinstantieField = FixDBNullDecimal(item.CusumstandKeuringsinstantie)
                                        kh.Cusumstand = FixDBNullString(item.CusumstandKeuringsinstantie)
                                        kh.EinddatumBevoegdheidKeurmeester = FixDBNullDate(item.EinddatumBevoegdheidKeurmeester)
                                        ' The blockade end date and reorientation date are
                                        ' optional elements. They are only written when their
                                        ' Specified flag is set.
                                        If item.EinddatumBlokkadeBevoegdheidKeurmeesterSpecified Then
                                            kh.EinddatumBlokkadeBevoegdheidKeurmeester = FixDBNullDate(item.EinddatumBlokkadeBevoegdheidKeurmeester)
                                        End If
                                        If item.HerorientdatumBevoegdheidKeurmeesterSpecified Then
                                            kh.HerorientdatumBevoegdheidKeurmeester = FixDBNullDate(item.HerorientdatumBevoegdheidKeurmeester)
                                        End If
                                        kh.SoortBevoegdheidKeurmeester = FixDBNullString(item.SoortBevoegdheidKeurmeester)

                                        .BevoegdhedenKeurmeester.Add(kh)
                                    Next
                                End If

                                ' AlleVelden is built from the complete reply object, so fields
                                ' that are not mapped above are still exposed to the caller.
                                .AlleVelden = CreatePropertyList(response, provider, Nothing, True, "", True)
                            End With

                            ' OK is set only after all mapping succeeded. An exception anywhere in
                            ' the mapping goes to the Catch instead and replaces res.
                            res.OK = True
                        Else
                            res.OK = False
                            res.Message = "Geen antwoord ontvangen."
                            res.Code = Result.ErrorCodes.SOAP
                        End If
                    Catch ex As Exception
                        ' The client object and the serialized request are handed to
                        ' HandleException, and the error is classified as a query failure.
                        res = HandleException(ex, EKI, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenKeurmeester, ToXML(params))
                    Finally
                        ' Finally disposes the RDC client whether the call succeeded, returned
                        ' Nothing or threw.
                        EKI.Dispose()
                        EKI = Nothing
                    End Try

                Case RDW_Provider.VWE

                    ' VWE request is nested: the pass number and PIN go into the inner query
                    ' object, and a client block built by VWEClientEKIAPK wraps it.
                    Dim params As New VWE.EKIAPK.cAPK_XMLInOpvragenKmGegevens
                    Dim paramsIn As New VWE.EKIAPK.cOpvragenKmGegevens
                    With data.Aanvraag
                        paramsIn.keurmeesterpasnummer = .PasnummerKeurmeester
                        paramsIn.keurmeesterpincode = .PincodeKeurmeester
                        ' The RDC number travels in the client block built from the credentials,
                        ' not in the inner query.
                        params.client = VWEClientEKIAPK(username, password, .RDCNummer, "")
                        params.opvragenkmgegevens = paramsIn
                    End With

                    Dim APK As New VWE.EKIAPK.wsAPK

                    res = AddSecurityHeaders(APK, username, password, provider, "RDW Diensten", Nothing)
                    If res.ToBoolean = False Then
                        Exit Select
                    End If

                    Try
                        Dim t As Threader = New Threader
                        Dim response As VWE.EKIAPK.cAPK_XMLOutOpvragenKmGegevensV2
                        response = t.ThreadedFunctionBlocking(AddressOf APK.OpvragenKmGegevensV2, New Object() {params})

                        ' A failed login check from CheckVWEAntwoordEKIAPK lands in the same "no
                        ' answer" SOAP branch as a Nothing reply.
                        If Not response Is Nothing AndAlso CheckVWEAntwoordEKIAPK(response.loginresult, Nothing) Then
                            ' A transaction that VWE reports as not OK is raised as an exception
                            ' carrying its error description. It then goes through the same
                            ' HandleException path as transport errors.
                            If response.opvragenkmgegevensresult.transactieok = False Then
                                Throw New Exception(response.opvragenkmgegevensresult.foutomschrijving)
                            End If
                            With data.Antwoord
                                ' The RDC number in the answer comes from the reply's end-user
                                ' customer number, not from the request.
                                .RDCNummer = response.client.authenticatie.eindgebruiker.klantnummer
                                .RDWMelding = ""

                                ' adres
                                .AdresKeurmeester.Huisnummer = response.keurmeestergegevens.huisnummer.ToString
                                ' VWE supplies house number and other address parts without
                                ' FixDBNull handling, so they are copied as they arrive.
                                .AdresKeurmeester.HuisnummerToevoeging = response.keurmeestergegevens.huisnummertoevoeging
                                ' Landcode is fixed to "NL" for every VWE reply.
                                .AdresKeurmeester.Landcode = "NL"
                                .AdresKeurmeester.LocatieAdresKeurmeester = response.keurmeestergegevens.loc_regel
                                .AdresKeurmeester.Postcode = response.keurmeestergegevens.postcode
                                .AdresKeurmeester.Straat = response.keurmeestergegevens.straat
                                .AdresKeurmeester.Woonplaats = response.keurmeestergegevens.woonplaats
                                ' Any non-empty woonwagenofwoonboot value maps to WW. An empty
                                ' value leaves the existing setting in place.
                                If response.keurmeestergegevens.woonwagenofwoonboot <> "" Then
                                    .AdresKeurmeester.WoonwagenAanBoordVerwijzing = RDW_WoonwagenAanBoordVerwijzing.WW
                                End If

                                ' correspondentie adres
                                .CorrespondentieAdresKeurmeester.Huisnummer = response.keurmeestergegevens.huisnummer.ToString
                                ' The correspondence address is filled from the same
                                ' keurmeestergegevens fields as the residential address, so both
                                ' end up identical.
                                .CorrespondentieAdresKeurmeester.HuisnummerToevoeging = response.keurmeestergegevens.huisnummertoevoeging
                                .CorrespondentieAdresKeurmeester.Landcode = "NL"
                                .CorrespondentieAdresKeurmeester.LocatieAdresKeurmeester = response.keurmeestergegevens.loc_regel
                                .CorrespondentieAdresKeurmeester.Postcode = response.keurmeestergegevens.postcode
                                .CorrespondentieAdresKeurmeester.Straat = response.keurmeestergegevens.straat
                                .CorrespondentieAdresKeurmeester.Woonplaats = response.keurmeestergegevens.woonplaats
                                If response.keurmeestergegevens.woonwagenofwoonboot <> "" Then
                                    .CorrespondentieAdresKeurmeester.WoonwagenAanBoordVerwijzing = RDW_WoonwagenAanBoordVerwijzing.WW
                                End If

                                .EindDatumKeurmeester = response.keurmeestergegevens.einddatum
                                .GeslachtsnaamKeurmeester = response.keurmeestergegevens.keurmeesternaam
                                .PasnummerKeurmeester = response.keurmeestergegevens.keurmeesterpasnummer
                                ' VWE returns no PIN, initials or name prefixes, so these are
                                ' cleared and do not keep stale values.
                                .PincodeKeurmeester = "" ' Niet in output
                                .VoorlettersKeurmeester = ""
                                .VoorvoegselsKeurmeester = ""

                                ' Bevoegdheden
                                For Each bk As VWE.EKIAPK.CKMBevoegdheidV2 In response.kmbevoegdheden
                                    ' Each VWE authorisation becomes one
                                    ' RDW_BevoegdheidKeurmeester that is appended to the answer
                                    ' list.
                                    Dim kh As New RDW_BevoegdheidKeurmeester

                                    kh.BegindatumBevoegdheidKeurmeester = bk.begindatum
                                    ' The numeric cusum field is only set when the text parses as
                                    ' a number. For example, "12" gives 12, while "abc" leaves the
                                    ' field untouched. The text copy on the next line is always
                                    ' stored.
                                    If IsNumeric(bk.cusumstand) Then kh.CusumstandKeuringsinstantieField = bk.cusumstand
                                    kh.Cusumstand = FixDBNullString(bk.cusumstand)
                                    kh.EinddatumBevoegdheidKeurmeester = bk.einddatum
                                    kh.EinddatumBlokkadeBevoegdheidKeurmeester = bk.einddatumblokkade
                                    kh.HerorientdatumBevoegdheidKeurmeester = bk.herorientatiedatum
                                    ' Enum.Parse matches the enum name case-sensitively or accepts
                                    ' a numeric string. An unknown value throws ArgumentException,
                                    ' which the Catch turns into a failed Result for the whole
                                    ' call.
                                    kh.SoortBevoegdheidKeurmeester = System.Enum.Parse(GetType(Prinevia.RDW.RDW_SoortBevoegdheidKeurmeester), bk.soortbevoegdheid)

                                    .BevoegdhedenKeurmeester.Add(kh)
                                Next

                                ' AlleVelden again reflects the full VWE reply, including fields
                                ' that are not mapped above.
                                .AlleVelden = CreatePropertyList(response, provider, Nothing, True, "", True)
                            End With

                            res.OK = True
                        Else
                            res.OK = False
                            res.Message = "Geen antwoord ontvangen."
                            res.Code = Result.ErrorCodes.SOAP
                        End If
                    Catch ex As Exception
                        res = HandleException(ex, APK, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenKeurmeester, ToXML(params))
                    Finally
                        APK.Dispose()
                        APK = Nothing
                    End Try

                Case RDW_Provider.A2SP
                    ' A2SP takes data.Aanvraag itself as its request, so no separate parameter
                    ' object is built for this provider.
                    Dim service As New A2SP.APK.Backend_ApkService

                    res = AddSecurityHeaders(service, username, password, provider, "RDW Diensten", Nothing)
                    If res.ToBoolean = False Then
                        Exit Select
                    End If

                    Try
                        Dim da As dataEKIAPK_opvragenKeurmeester.aanvraagClass = data.Aanvraag
                        ' ThreaderV2 is typed on the reply class, and Using disposes it when the
                        ' block is left by normal flow, by Exit Select or by an exception.
                        Using t As New ThreaderV2(Of A2SP.APK.Backend_Apk_Result_OpvragenKeurmeesterGegevens)
                            ' The lambda captures service and da and runs on the threader, and
                            ' this call blocks until it returns.
                            Dim response = t.ThreadedFunctionBlocking(
                                Function() service.opvragenKeurmeesterGegevens(da))

                            If Not response Is Nothing Then

                                With data.Antwoord
                                    ' The RDC number is echoed from the request, because this
                                    ' reply is not read for one.
                                    .RDCNummer = data.Aanvraag.RDCNummer
                                    .RDWMelding = ""
                                    ' A2SP delivers the address as three free-text lines. The
                                    ' structured address fields and the correspondence address are
                                    ' not written in this branch.
                                    .AdresKeurmeester.AdresRegel1 = response.adresregel1
                                    .AdresKeurmeester.AdresRegel2 = response.adresregel2
                                    .AdresKeurmeester.AdresRegel3 = response.adresregel3
                                    ' A2SP dates arrive as strings and are converted by
                                    ' A2SPDatestringToDate before being stored.
                                    .EindDatumKeurmeester = GenericFunctions.A2SPDatestringToDate(response.keurmeesterEinddatum)
                                    .GeslachtsnaamKeurmeester = response.naam
                                    .PasnummerKeurmeester = response.keurmeesterPasnummer.Value
                                    .PincodeKeurmeester = ""
                                    .VoorlettersKeurmeester = ""
                                    .VoorvoegselsKeurmeester = ""

                                    For Each bk As A2SP.APK.Cls_Backend_DataTypes_Rdw_Apk_Bevoegdheid In response.bevoegdheid
                                        Dim kh As New RDW_BevoegdheidKeurmeester

                                        kh.BegindatumBevoegdheidKeurmeester = GenericFunctions.A2SPDatestringToDate(bk.begindatumBevoegdheid)
                                        ' Unlike RDC, the numeric cusum value here passes through
                                        ' FixDBNullDouble.
                                        kh.CusumstandKeuringsinstantieField = FixDBNullDouble(bk.cusumStand)
                                        kh.Cusumstand = FixDBNullString(bk.cusumStand)
                                        kh.EinddatumBevoegdheidKeurmeester = GenericFunctions.A2SPDatestringToDate(bk.einddatumBevoegdheid)
                                        ' The A2SP blockade and reorientation dates of the type of
                                        ' recognition fill the authorisation's blockade end and
                                        ' reorientation fields.
                                        kh.EinddatumBlokkadeBevoegdheidKeurmeester = GenericFunctions.A2SPDatestringToDate(bk.blokkadeDatumSoortErkenning)
                                        kh.HerorientdatumBevoegdheidKeurmeester = GenericFunctions.A2SPDatestringToDate(bk.herorientatieDatumSoortErkenning)
                                        ' Same name-based parse as in the VWE branch, with the
                                        ' same exception path for unknown values.
                                        kh.SoortBevoegdheidKeurmeester = System.Enum.Parse(GetType(Prinevia.RDW.RDW_SoortBevoegdheidKeurmeester), bk.soortBevoegdheid)

                                        .BevoegdhedenKeurmeester.Add(kh)
                                    Next

                                    .AlleVelden = CreatePropertyList(response, provider, Nothing, True, "", True)

                                    ' Only message kinds "F" and "S" turn the call into a failure,
                                    ' e.g. "F.123 - text". data.Antwoord and AlleVelden are
                                    ' already filled at this point and stay filled. Any other kind
                                    ' still returns OK. Exit Select leaves the Using and Try, so t
                                    ' is disposed and Finally runs.
                                    If Not String.IsNullOrEmpty(response.meldingSoort) Then
                                        If response.meldingSoort = "F" OrElse
                                            response.meldingSoort = "S" Then
                                            res.OK = False
                                            res.Message = $"{response.meldingSoort}.{response.meldingNummer} - {response.melding}"
                                            res.Code = Result.ErrorCodes.DienstOpvraag
                                            Exit Select
                                        End If
                                    End If

                                    ' Reached when meldingSoort is empty or is a kind other than
                                    ' "F" or "S".
                                    res.OK = True
                                End With
                            Else
                                ' A Nothing reply leaves Antwoord untouched and reports a SOAP
                                ' error.
                                res.OK = False
                                res.Message = "Geen antwoord ontvangen."
                                res.Code = Result.ErrorCodes.SOAP
                            End If
                        End Using
                    Catch ex As Exception
                        ' Unlike the other branches, no client object or request text is passed to
                        ' HandleException here.
                        res = HandleException(ex, Nothing, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenKeurmeester, "")
                    Finally
                        ' The A2SP service reference is only released here, not disposed.
                        service = Nothing
                    End Try
            End Select

        Catch ex As Exception
            ' Catches anything thrown outside the inner handlers, such as while building a request
            ' or adding headers. It is classified as a general Dienst error, not a query error.
            res = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.EKIAPK_opvragenKeurmeester, "")
        End Try

        ' Exactly one Result is returned on every path: success, service failure, header failure
        ' or an unmatched provider.
        Return res

    End Function

#End Region ' EKI Ondersteunend aan de APK | Dienst EKIAPK_opvragenKeurmeester

End Class
