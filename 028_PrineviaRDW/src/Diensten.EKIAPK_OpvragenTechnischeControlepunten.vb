' Fetches the list of APK inspection defects for the request in data.Aanvraag from one of three
' providers and writes the mapped answer into data.Antwoord. Each provider branch builds its own
' request and gets a Result from AddSecurityHeaders, calling the service only when that Result is
' true. The call runs through a Threader. A provider-specific ApkGebrekFunctions helper converts
' the returned defects, and CreatePropertyList stores the raw response in AlleVelden. Errors
' inside a branch go to HandleException together with the service object, and a final check can
' still override whatever result the branch produced.
Partial Public Class Diensten

        ''' <summary>
        ''' Aanvraag is only read and Antwoord is written in place; Antwoord can be partly filled
        ''' even when the returned Result reports failure.
        ''' </summary>
        Function dienstEKIAPK_OpvragenTechnischeControlepunten(ByRef data As dataEKIAPK_OpvragenTechnischeControlepunten, provider As RDW_Provider, username As String, password As String) As Diensten.Result

            ' An unknown provider matches no Case, so res stays False and ends as GeenGegevens.
            Dim res As New Result(False)
            Try
                Select Case provider
                    Case RDW_Provider.RDC
                        Dim RDCData As New RDW.RDC.EKIAPK.opvragenTechnischeControlepunten

                        ' The optional date goes out only with its Specified flag set to True;
                        ' without the flag the value would not be marked as present.
                        With data.Aanvraag
                            RDCData.RDCNummer = .RDCNummer
                            RDCData.KINummer = .KINummer

                            If .DatumLaatstBijgewerktAanwezig Then
                                RDCData.LaatsteWijzigingTechnischeControlepunten = .DatumLaatstBijgewerkt
                                RDCData.LaatsteWijzigingTechnischeControlepuntenSpecified = True
                            End If
                        End With

                        Dim wsRDW As New RDC.EKIAPK.EKI

                        ' This replaces the initial Result. When the headers cannot be added, no
                        ' call is made and that Result is returned, still subject to the closing
                        ' defect check.
                        res = AddSecurityHeaders(wsRDW, username, password, provider)

                        If res.ToBoolean() Then
                            Try

                                Dim RDWResult As RDC.EKIAPK.opvragenTechnischeControlepuntenAntw

                                Dim t As New Threader
                                RDWResult = t.ThreadedFunctionBlocking(AddressOf wsRDW.opvragenTechnischeControlepunten, New Object() {RDCData})

                                If Not RDWResult Is Nothing Then

                                    With data.Antwoord
                                        .KINummer = RDWResult.KINummer
                                        .RDCNummer = RDWResult.RDCNummer

                                        If Not RDWResult.TechnischeControlepunten Is Nothing Then
                                            ' APKGebreken is assigned only when the response holds
                                            ' a list. Otherwise any defects already in data stay,
                                            ' and the closing check counts them.
                                            .APKGebreken = ApkGebrekFunctionsRDC.GetApkGebreken(RDWResult.TechnischeControlepunten)
                                        End If

                                        .RDWMelding = RDWResult.RDWMelding

                                        .AlleVelden = CreatePropertyList(RDWResult, provider)

                                    End With

                                    ' Only OK is changed here, so Message and Code keep whatever
                                    ' AddSecurityHeaders set.
                                    res.OK = True

                                Else
                                    res.OK = False
                                    res.Message = "Geen antwoord ontvangen."
                                    res.Code = Result.ErrorCodes.SOAP
                                End If


                            Catch ex As Exception
                                ' The request is serialised with ToXML and handed to
                                ' HandleException along with the error.
                                res = HandleException(ex, wsRDW, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenTechnischeControlepunten, ToXML(RDCData))
                            Finally
                                ' Finally disposes the service object whether the call succeeded,
                                ' returned Nothing or threw.
                                wsRDW.Dispose()
                                wsRDW = Nothing
                            End Try
                        End If

                    Case RDW_Provider.VWE
                        Dim VWEin As New VWE.EKIAPK.cAPK_XMLInOpvragenGebreken
                        Dim d As New VWE.EKIAPK.cOpvragenGebrekenInput

                        With data.Aanvraag
                            ' The only field this branch takes from Aanvraag is RDCNummer, inside
                            ' the client block; the query date is today's date at midnight.
                            d.datumopvraging = Now.Date
                            VWEin.client = VWEClientEKIAPK(username, password, .RDCNummer, "")
                            VWEin.gebrekengegevens = d
                        End With

                        Dim wsRDW As New VWE.EKIAPK.wsAPK

                        res = AddSecurityHeaders(wsRDW, username, password, provider)

                        If res.ToBoolean() Then
                            Try

                                Dim VWEout As VWE.EKIAPK.cAPK_XMLOutOpvragenGebrekenV2

                                Dim t As New Threader
                                VWEout = t.ThreadedFunctionBlocking(AddressOf wsRDW.opvragenGebreken, New Object() {VWEin})

                                If (Not (VWEout Is Nothing)) Then
                                    ' When CheckVWEAntwoordEKIAPK rejects loginresult, control
                                    ' jumps to the fail label. A refused login therefore gives the
                                    ' same "Geen antwoord ontvangen." as a missing response.
                                    If CheckVWEAntwoordEKIAPK(VWEout.loginresult, Nothing) Then

                                        With data.Antwoord
                                            If Not VWEout.gebrekenlijst Is Nothing Then
                                                .APKGebreken = ApkGebrekFunctionsVWE.GetApkGebreken(VWEout.gebrekenlijst)
                                            End If

                                            ' This provider supplies no notice text, and KINummer
                                            ' and RDCNummer in Antwoord are not set.
                                            .RDWMelding = ""

                                            .AlleVelden = CreatePropertyList(VWEout, provider)

                                        End With

                                    Else
                                        GoTo fail

                                    End If

                                    res.OK = True

                                Else
fail:
                                    res.OK = False
                                    res.Message = "Geen antwoord ontvangen."
                                    res.Code = Result.ErrorCodes.SOAP
                                End If

                            Catch ex As Exception
                                ' As in the RDC branch, the serialised request goes along to
                                ' HandleException.
                                res = HandleException(ex, wsRDW, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenTechnischeControlepunten, ToXML(VWEin))
                            Finally
                                wsRDW.Dispose()
                                wsRDW = Nothing
                            End Try
                        End If


                    Case RDW_Provider.A2SP
                        ' No request object is built here; the lambdas below pass the values to
                        ' the service directly.
                        Dim wsRDW As New Prinevia.RDW.A2SP.APK.Backend_ApkService
                        res = AddSecurityHeaders(wsRDW, username, password, provider)

                        If res.ToBoolean() Then
                            Try
                                Dim RDWResult As Prinevia.RDW.A2SP.APK.Backend_Apk_Result_OpvragenGebrekenlijst
                                Dim aanvraag = data.Aanvraag
                                ' ThreaderV2 is typed to the result class, so no cast is needed,
                                ' and Using disposes it after the call.
                                Using t As New ThreaderV2(Of Prinevia.RDW.A2SP.APK.Backend_Apk_Result_OpvragenGebrekenlijst)
                                    ' With a date present, the _Dtm overload receives KINummer,
                                    ' RDCNummer and the timestamp split in two. The date part uses
                                    ' yyyyMMdd, giving eight digits, and the time part uses
                                    ' HH.mm.ss, so 14:05:09 becomes "14.05.09".
                                    If aanvraag.DatumLaatstBijgewerktAanwezig Then
                                        RDWResult = t.ThreadedFunctionBlocking(
                                            Function() wsRDW.Backend_Apk_OpvragenGebrekenlijst_Dtm(
                                                aanvraag.KINummer, aanvraag.RDCNummer,
                                                aanvraag.DatumLaatstBijgewerkt.ToString("yyyyMMdd"),
                                                aanvraag.DatumLaatstBijgewerkt.ToString("HH.mm.ss")
                                            ))
                                    Else
                                        ' Without a date, this overload receives only username and
                                        ' password, and the KI and RDC numbers are not sent.
                                        RDWResult = t.ThreadedFunctionBlocking(
                                            Function() wsRDW.Backend_Apk_OpvragenGebrekenlijst(
                                                        username, password
                                                    ))

                                    End If

                                    If Not RDWResult Is Nothing Then

                                        With data.Antwoord

                                            If Not RDWResult.gebrekenlijst Is Nothing Then
                                                .APKGebreken = ApkGebrekFunctionsA2SP.GetApkGebreken(RDWResult.gebrekenlijst)
                                            End If

                                            .AlleVelden = CreatePropertyList(RDWResult, provider)
                                        End With

                                        ' An empty meldingSoort, or any value other than "F" or
                                        ' "S", counts as success. The melding text is never copied
                                        ' into Antwoord.RDWMelding.
                                        If Not String.IsNullOrEmpty(RDWResult.meldingSoort) Then
                                            If RDWResult.meldingSoort = "F" OrElse RDWResult.meldingSoort = "S" Then
                                                res.OK = False
                                                res.Message = $"{RDWResult.meldingSoort}.{RDWResult.meldingNummer} - {RDWResult.melding}"
                                                res.Code = Result.ErrorCodes.DienstOpvraag
                                                ' Exit Select skips the res.OK = True below, so a
                                                ' "F" or "S" notice fails the call with a message
                                                ' such as "F.12 - text".
                                                ' Antwoord has already been filled by then.
                                                Exit Select
                                            End If
                                        End If

                                        res.OK = True

                                    Else
                                        res.OK = False
                                        res.Message = "Geen antwoord ontvangen."
                                        res.Code = Result.ErrorCodes.SOAP
                                    End If

                                End Using

                            Catch ex As Exception
                                ' Unlike the other branches, no request XML is passed here.
                                res = HandleException(ex, wsRDW, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenTechnischeControlepunten)
                            Finally
                                wsRDW.Dispose()
                                wsRDW = Nothing
                            End Try
                        End If
                End Select
            Catch ex As Exception
                ' Errors outside the service calls end up here, for example while building a
                ' request or in AddSecurityHeaders. There is no service object to pass, and the
                ' code is Dienst instead of DienstOpvraag.
                res = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.EKIAPK_opvragenTechnischeControlepunten)
            End Try

            ' Runs after every branch and overrides its result: an empty or missing defect list
            ' turns even a successful call, a provider error or a handled exception into GeenGegevens
            ' with this message, unless data already held defects. A Nothing data is caught here
            ' by the null-conditional operators.
            If data?.Antwoord?.APKGebreken Is Nothing OrElse data.Antwoord.APKGebreken.Count = 0 Then
                res.OK = False
                res.Message = "Geen gegevens ontvangen."
                res.Code = Result.ErrorCodes.GeenGegevens
            End If

            ' The caller receives the branch Result, possibly replaced by the GeenGegevens check
            ' above.
            Return res
        End Function

End Class
