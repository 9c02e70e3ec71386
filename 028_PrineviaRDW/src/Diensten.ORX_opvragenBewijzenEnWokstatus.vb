' Fetches vehicle documents and an inspection status from an external vehicle registry through one
' of three provider back ends (RDC, VWE, A2SP), writing the answers into the caller's data object.
' Each public function follows the same path: it reads data.Aanvraag, builds a provider-specific
' request, attaches security headers with AddSecurityHeaders, runs the SOAP call through a
' threader, then maps the response into data.Antwoord and sets a Result. Failures inside the call
' go to HandleException with the service and serialized request; failures outside it go to the
' outer catch. Every service object is disposed in a Finally block whatever the outcome.
Imports Prinevia.RDW.RDW_Definities
Imports Prinevia.Generic.MainLib
Imports Prinevia.Generic
Imports Prinevia.RDW.RDW_Types
Imports System.Web.Services.Protocols

Partial Public Class Diensten

#Region "ORX diensten"

    ''' <summary>
    ''' Retrieves the company stock document for a licence plate and returns a Result whose OK flag
    ''' tells the caller whether data.Antwoord was filled; the answer travels back through data, not
    ''' through the return value.
    ''' </summary>
    Public Function dienstORX_opvragenBedrijfsvoorraadbewijs(ByRef data As dataORX_opvragenBedrijfsvoorraadbewijs, ByVal provider As RDW_Provider, ByVal username As String, ByVal password As String) As Result

        ' Starts as a failed Result, so a provider value that matches no Case, or a branch that
        ' never sets OK, reports failure.
        Dim resultaat As New Result(False)

        ' The outer Try catches errors raised outside the per-call Try blocks, such as building
        ' the request or adding headers, and reports them with the general Dienst code instead of
        ' DienstOpvraag.
        Try

            '==================================================================================
            '== Opvragen bedrijfsvoorraadbewijs
            '==================================================================================

            Select Case provider

                '----------------------------------------------------------------------------------
                'RDC Webdienst
                '----------------------------------------------------------------------------------
                Case RDW_Provider.RDC

                    ' The RDC request carries only the plate and the RDW company number; other
                    ' Aanvraag fields are ignored by this branch.
                    Dim wsQuery As New Prinevia.RDW.RDC.ORX.DocumentVraag
                    With data.Aanvraag
                        wsQuery.kenteken = .Kenteken
                        wsQuery.rdwBedrijfsnummer = .RDWBedrijfsnummer
                    End With

                    Dim wsService As New Prinevia.RDW.RDC.ORX.OrxService

                    ' AddSecurityHeaders replaces the initial Result; if it reports failure, its
                    ' Result is returned as is and no service call is made.
                    resultaat = AddSecurityHeaders(wsService, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then

                        Try

                            Dim wsResponse As Prinevia.RDW.RDC.ORX.DocumentAntwoord
                            Dim threadRunner As New Threader
                            ' The lambda receives the query through the object array and casts it
                            ' back, and the returned Object is cast to DocumentAntwoord; a
                            ' mismatched type would throw InvalidCastException, which the Catch
                            ' below handles.
                            wsResponse = DirectCast(threadRunner.ThreadedFunctionBlocking(Function(x) wsService.opvragenVoorraadbewijs(DirectCast(x, Prinevia.RDW.RDC.ORX.DocumentVraag)), New Object() {wsQuery}), Prinevia.RDW.RDC.ORX.DocumentAntwoord)
                            ' A Nothing response is treated as a SOAP error with the message "Geen
                            ' antwoord ontvangen." rather than as an empty document.
                            If Not (wsResponse Is Nothing) Then
                                With data.Antwoord
                                    .Kenteken = wsQuery.kenteken
                                    .BedrijfsvoorraadbewijsPdf = wsResponse.document
                                    .RDWMelding = wsResponse.rdwMelding
                                    ' Kenteken comes from the request, not the response, and the
                                    ' document is stored as returned, whereas the VWE and A2SP
                                    ' branches decode base64 text; AlleVelden holds a flattened
                                    ' property list of the whole response for display or logging.
                                    .AlleVelden = CreatePropertyList(wsResponse, provider, Nothing, True, "", False)

                                    resultaat.OK = True
                                End With
                            Else
                                resultaat.OK = False
                                resultaat.Message = "Geen antwoord ontvangen."
                                resultaat.Code = Result.ErrorCodes.SOAP
                            End If

                        Catch ex As Exception
                            ' The Catch runs before the Finally, so HandleException still gets the
                            ' live service object together with the request serialized by ToXML.
                            resultaat = HandleException(ex, wsService, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_opvragenBedrijfsvoorraadbewijs, ToXML(wsQuery))
                        Finally
                            ' Disposal sits in Finally so the service is released on success, on a
                            ' Nothing response and on an exception alike.
                            wsService.Dispose()
                            wsService = Nothing
                        End Try

                    End If

                    '----------------------------------------------------------------------------------
                    'VWE Webdienst
                    '----------------------------------------------------------------------------------
                Case RDW_Provider.VWE

                    ' The VWE branch looks the document up by plate plus the earlier transaction
                    ' reference (Referentieidhen), and identifies the client through the RDC
                    ' number rather than the RDW company number.
                    Dim vweService As Prinevia.RDW.VWE.ORV.wsORV
                    Dim vweQuery As New Prinevia.RDW.VWE.ORV.OpvragenInput
                    With data.Aanvraag
                        Dim vweRequest As New Prinevia.RDW.VWE.ORV.cTransOpvraging
                        vweRequest.kenteken = .Kenteken
                        vweRequest.referentieidhen = .Referentieidhen
                        vweQuery.transactieopvraging = vweRequest
                        ' The client block is built from the same username and password that are
                        ' also passed to AddSecurityHeaders below, so VWE gets the credentials
                        ' both in the message body and in the headers.
                        vweQuery.client = VWEClientORB(username, password, .RDCNummer, "")
                    End With

                    vweService = New Prinevia.RDW.VWE.ORV.wsORV
                    resultaat = AddSecurityHeaders(vweService, username, password, provider, "RDW Diensten", Nothing)
                    ' As in the RDC branch, a failed header step returns the Result from
                    ' AddSecurityHeaders without calling the service.
                    If resultaat.ToBoolean Then
                        Try
                            Dim vweOutput As Prinevia.RDW.VWE.ORV.OpvragenDocumentDataOutput
                            Dim threadRunner As New Threader
                            ' Same threaded, cast-back pattern as the RDC call, here with
                            ' OpvragenInput in and OpvragenDocumentDataOutput out.
                            vweOutput = DirectCast(threadRunner.ThreadedFunctionBlocking(Function(x) vweService.OpvragenVerslagOpnameVoorraad(DirectCast(x, Prinevia.RDW.VWE.ORV.OpvragenInput)), New Object() {vweQuery}), Prinevia.RDW.VWE.ORV.OpvragenDocumentDataOutput)
                            If Not (vweOutput Is Nothing) Then
                                ' A response that arrives but fails CheckVWEAntwoordORB on its
                                ' login result or transaction falls through to the generic "no
                                ' answer" failure below instead of being mapped.
                                If CheckVWEAntwoordORB(vweOutput.loginresult, vweOutput.transactie) Then
                                    With data.Antwoord
                                        .RDCNummer = vweOutput.client.authenticatie.eindgebruiker.klantnummer
                                        .Kenteken = vweOutput.voertuig.kenteken
                                        .ToelichtingBedrijfsvoorraadbewijs = vweOutput.transactie.toelichtingverslagopnamebedrijfsvoorraad
                                        ' VWE returns the PDF as base64 text, so it is decoded
                                        ' here before storage.
                                        .BedrijfsvoorraadbewijsPdf = Base64Decode(vweOutput.opvragendocumentdataresultaat.documentdata)
                                        If Not (vweOutput.transactie Is Nothing) Then
                                            .RDWMelding = vweOutput.transactie.kortemelding
                                        End If
                                        .AlleVelden = CreatePropertyList(vweOutput, provider, Nothing, True, "", False)
                                    End With
                                    resultaat.OK = True
                                    ' Exit Try skips the failure assignments that follow, so they
                                    ' only run when the output is Nothing or the VWE check fails;
                                    ' the Finally still disposes the service.
                                    Exit Try
                                End If
                            End If
                            ' Shared failure path for both a Nothing output and a rejected VWE
                            ' answer; the two cases cannot be told apart from the Result.
                            resultaat.OK = False
                            resultaat.Message = "Geen antwoord ontvangen."
                            resultaat.Code = Result.ErrorCodes.SOAP
                        Catch ex As Exception
                            ' Reports the failed call with the VWE request serialized, so the
                            ' logged context matches what was sent.
                            resultaat = HandleException(ex, vweService, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_opvragenBedrijfsvoorraadbewijs, ToXML(vweQuery))
                        Finally
                            vweService.Dispose()
                            vweService = Nothing
                        End Try
                    End If

                    '----------------------------------------------------------------------------------
                    'A2SP B2B
                    '----------------------------------------------------------------------------------
                Case RDW_Provider.A2SP

                    ' A2SP needs the earlier transaction reference as a number before any call is
                    ' attempted.
                    Dim b2bService As New Prinevia.RDW.A2SP.ORV.Backend_OrvService
                    resultaat = AddSecurityHeaders(b2bService, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try

                            With data.Aanvraag
                                Dim transactionId As Integer
                                ' The condition reads as: a value is present and IsNumeric accepts
                                ' it; for example "123" gives transactionId 123, while "" or "abc"
                                ' returns early with DienstOpvraag. That Return is inside the Try,
                                ' so the Finally still disposes b2bService.
                                If Not (String.IsNullOrEmpty(.Referentieidhen) OrElse Not IsNumeric(.Referentieidhen)) Then
                                    transactionId = FixDBNullInt(.Referentieidhen, 0)
                                Else
                                    resultaat.OK = False
                                    resultaat.Message = "Geen transactie referentie ID meegegeven."
                                    resultaat.Code = Result.ErrorCodes.DienstOpvraag
                                    Return resultaat
                                End If

                                Dim b2bOutput As String
                                Using threadRunner As New ThreaderV2(Of String)
                                    b2bOutput = threadRunner.ThreadedFunctionBlocking(Function() Nothing)
                                    If Not (b2bOutput Is Nothing) Then
                                        With data.Antwoord
                                        End With
                                    Else
                                        resultaat.OK = False
                                        resultaat.Message = "Geen antwoord ontvangen."
                                        resultaat.Code = Result.ErrorCodes.SOAP
                                    End If
                                End Using

                            End With

                        Catch ex As Exception
                            ' No request text is passed for A2SP, unlike the RDC and VWE branches.
                            resultaat = HandleException(ex, b2bService, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_opvragenBedrijfsvoorraadbewijs, "")
                        Finally
                            b2bService.Dispose()
                            b2bService = Nothing
                        End Try
                    End If

            End Select

        Catch ex As Exception
            ' Reached only for errors outside the per-call Try blocks; no service object is
            ' available here, so Nothing is passed.
            resultaat = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.ORX_opvragenBedrijfsvoorraadbewijs, "")
        End Try

        ' Single exit point, except for the early returns on a missing A2SP transaction reference.
        Return resultaat

    End Function

    ''' <summary>
    ''' Retrieves the release certificate for a plate through the chosen provider, following the
    ''' same request, headers, threaded call and mapping path as the stock-document function but
    ''' with certificate-specific fields.
    ''' </summary>
    Public Function dienstORX_opvragenVrijwaringsbewijs(ByRef data As dataORX_opvragenVrijwaringsbewijs, ByVal provider As RDW_Provider, ByVal username As String, ByVal password As String) As Result

        Dim resultaat As New Result(False)

        Try

            '==================================================================================
            '== Opvragen vrijwaringsbewijs
            '==================================================================================

            Select Case provider

                '----------------------------------------------------------------------------------
                'RDC Webdienst
                '----------------------------------------------------------------------------------
                Case RDW_Provider.RDC

                    ' The RDC request is identical in shape to the stock-document one; only the
                    ' service method called below differs.
                    Dim wsQuery As New Prinevia.RDW.RDC.ORX.DocumentVraag
                    With data.Aanvraag
                        wsQuery.kenteken = .Kenteken
                        wsQuery.rdwBedrijfsnummer = .RDWBedrijfsnummer
                    End With

                    Dim wsService As New Prinevia.RDW.RDC.ORX.OrxService

                    resultaat = AddSecurityHeaders(wsService, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then

                        Try

                            Dim wsResponse As Prinevia.RDW.RDC.ORX.DocumentAntwoord
                            Dim threadRunner As New Threader
                            ' Calls opvragenVrijwaringsbewijs through the same threaded pattern,
                            ' casting the Object result back to DocumentAntwoord.
                            wsResponse = DirectCast(threadRunner.ThreadedFunctionBlocking(Function(x) wsService.opvragenVrijwaringsbewijs(DirectCast(x, Prinevia.RDW.RDC.ORX.DocumentVraag)), New Object() {wsQuery}), Prinevia.RDW.RDC.ORX.DocumentAntwoord)
                            If Not (wsResponse Is Nothing) Then
                                With data.Antwoord
                                    .Kenteken = wsQuery.kenteken
                                    ' The RDC document is stored as returned, without the base64
                                    ' decoding the other two branches apply.
                                    .VrijwaringsbewijsPdf = wsResponse.document
                                    .RDWMelding = wsResponse.rdwMelding
                                    .AlleVelden = CreatePropertyList(wsResponse, provider, Nothing, True, "", False)

                                    resultaat.OK = True
                                End With
                            Else
                                resultaat.OK = False
                                resultaat.Message = "Geen antwoord ontvangen."
                                resultaat.Code = Result.ErrorCodes.SOAP
                            End If

                        Catch ex As Exception
                            resultaat = HandleException(ex, wsService, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_opvragenVrijwaringsbewijs, ToXML(wsQuery))
                        Finally
                            wsService.Dispose()
                            wsService = Nothing
                        End Try

                    End If

                    '----------------------------------------------------------------------------------
                    'VWE Webdienst
                    '----------------------------------------------------------------------------------
                Case RDW_Provider.VWE

                    Dim vweService As Prinevia.RDW.VWE.ORAD.wsORAD

                    ' VWE uses a separate service and request type for this document, and
                    ' VWEClientORAD builds the client block instead of VWEClientORB.
                    Dim vweQuery As New Prinevia.RDW.VWE.ORAD.cORAD_XMLInOpvragen
                    With data.Aanvraag
                        Dim vweRequest As New Prinevia.RDW.VWE.ORAD.cTransOpvraging
                        vweRequest.kenteken = .Kenteken
                        vweRequest.referentieidhen = .Referentieidhen
                        vweQuery.transactieopvraging = vweRequest
                        ' The RDC number from the request identifies the end client to VWE,
                        ' alongside the login credentials.
                        vweQuery.client = VWEClientORAD(username, password, .RDCNummer, "")
                    End With

                    vweService = New Prinevia.RDW.VWE.ORAD.wsORAD
                    resultaat = AddSecurityHeaders(vweService, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Dim vweOutput As Prinevia.RDW.VWE.ORAD.OpvragenDocumentDataOutput
                            Dim threadRunner As New Threader
                            ' A Nothing result or a failed CheckVWEAntwoordORAD_Vrijwaringsbewijs
                            ' check both end in the generic "no answer" failure below.
                            vweOutput = DirectCast(threadRunner.ThreadedFunctionBlocking(Function(x) vweService.OpvragenVrijwaringsbewijspdf(DirectCast(x, Prinevia.RDW.VWE.ORAD.cORAD_XMLInOpvragen)), New Object() {vweQuery}), Prinevia.RDW.VWE.ORAD.OpvragenDocumentDataOutput)
                            If Not (vweOutput Is Nothing) Then
                                ' Only an answer whose login result and transaction pass this
                                ' check is mapped into data.Antwoord.
                                If CheckVWEAntwoordORAD_Vrijwaringsbewijs(vweOutput.loginresult, vweOutput.transactie) Then
                                    With data.Antwoord
                                        .RDCNummer = vweOutput.client.authenticatie.eindgebruiker.klantnummer
                                        .Kenteken = vweOutput.voertuig.kenteken
                                        ' FixDBNullString supplies "" as the fallback when the
                                        ' explanation text has no value.
                                        .ToelichtingVrijwaringsbewijs = FixDBNullString(vweOutput.transactie.toelichtingvrijwaringsbewijs, "")
                                        ' The PDF arrives as base64 text and is decoded before
                                        ' storage.
                                        .VrijwaringsbewijsPdf = Base64Decode(vweOutput.opvragendocumentdataresultaat.documentdata)
                                        If Not (vweOutput.transactie Is Nothing) Then
                                            .RDWMelding = vweOutput.transactie.kortemelding
                                        End If
                                        .AlleVelden = CreatePropertyList(vweOutput, provider, Nothing, True, "", False)
                                    End With
                                    resultaat.OK = True
                                    ' Leaves the Try so the failure lines that follow are skipped;
                                    ' the Finally still disposes the service.
                                    Exit Try
                                End If
                            End If
                            resultaat.OK = False
                            resultaat.Message = "Geen antwoord ontvangen."
                            resultaat.Code = Result.ErrorCodes.SOAP
                        Catch ex As Exception
                            resultaat = HandleException(ex, vweService, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_opvragenVrijwaringsbewijs, ToXML(vweQuery))
                        Finally
                            vweService.Dispose()
                            vweService = Nothing
                        End Try
                    End If

                    '----------------------------------------------------------------------------------
                    'A2SP B2B
                    '----------------------------------------------------------------------------------
                Case RDW_Provider.A2SP

                    Dim b2bService As New Prinevia.RDW.A2SP.B2B.Backend_OverdrachtService
                    resultaat = AddSecurityHeaders(b2bService, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try

                            With data.Aanvraag
                                ' A2SP takes the credentials in a request header object as well as
                                ' through AddSecurityHeaders; certificaatId is set to an empty
                                ' string.
                                Dim transactionHeader As New Prinevia.RDW.A2SP.B2B.Cls_Backend_DataTypes_Rdw_RequestHeader() With {.certificaatId = "", .gebruiker = username, .wachtwoord = password}

                                Dim tranParams As New Prinevia.RDW.A2SP.B2B.Backend_Overdracht_Datatype_VrijwaringsbewijsOpvragen
                                ' Same rule as the other A2SP check: the reference must be present
                                ' and numeric, e.g. "42" becomes overdrachtId 42; otherwise the
                                ' method returns early and the Finally still disposes the service.
                                If Not (String.IsNullOrEmpty(.Referentieidhen) OrElse Not IsNumeric(.Referentieidhen)) Then
                                    tranParams.overdrachtId = FixDBNullInt(.Referentieidhen, 0)
                                Else
                                    resultaat.OK = False
                                    resultaat.Message = "Geen transactie referentie ID meegegeven."
                                    resultaat.Code = Result.ErrorCodes.DienstOpvraag
                                    Return resultaat
                                End If
                                ' Each request gets a fresh identifier from Get32CharIndentifier
                                ' as its reference.
                                tranParams.referentie = GenericFunctions.Get32CharIndentifier()

                                Dim b2bOutput As Prinevia.RDW.A2SP.B2B.Backend_Overdracht_Datatype_Output_Vrijwaringsbewijs
                                Using threadRunner As New ThreaderV2(Of Prinevia.RDW.A2SP.B2B.Backend_Overdracht_Datatype_Output_Vrijwaringsbewijs)
                                    ' ThreaderV2 is typed, so no cast is needed; the Using block
                                    ' disposes the runner once the call and the mapping are done.
                                    b2bOutput = threadRunner.ThreadedFunctionBlocking(Function() b2bService.vrijwaringsbewijsOpvragen(transactionHeader, tranParams))
                                    If Not (b2bOutput Is Nothing) Then
                                        With data.Antwoord
                                            .RDCNummer = CStr(b2bOutput.bedrijfsnummer.Value)
                                            .Kenteken = b2bOutput.kenteken
                                            ' The PDF field is base64 text and is decoded before
                                            ' storage.
                                            .VrijwaringsbewijsPdf = Base64Decode(b2bOutput.pdf)
                                            .AlleVelden = CreatePropertyList(b2bOutput, provider, Nothing, True, "", False)
                                            ' The fields above are written before the message type
                                            ' is checked, so data.Antwoord already holds the
                                            ' output even when this call is then reported as
                                            ' failed.
                                            If Not (String.IsNullOrEmpty(b2bOutput.meldingSoort)) Then
                                                ' Message types "F" and "S" count as failures; for
                                                ' example meldingSoort "F", meldingNummer 12 and
                                                ' melding "X" give the message "F.12 - X". Any other
                                                ' type, or an empty one, counts as success.
                                                If b2bOutput.meldingSoort = "F" OrElse b2bOutput.meldingSoort = "S" Then
                                                    'Storing error from A2SP
                                                    resultaat.OK = False
                                                    resultaat.Message = String.Format("{0}.{1} - {2}", b2bOutput.meldingSoort, b2bOutput.meldingNummer, b2bOutput.melding)
                                                    resultaat.Code = Result.ErrorCodes.DienstOpvraag
                                                    Exit Try
                                                End If
                                            End If
                                            ' Reached only when the message type is empty or is
                                            ' neither "F" nor "S", because Exit Try above skips
                                            ' this line.
                                            resultaat.OK = True
                                        End With
                                    Else
                                        ' A Nothing output is reported with the SOAP code,
                                        ' separate from the DienstOpvraag code used for "F" and
                                        ' "S" messages.
                                        resultaat.OK = False
                                        resultaat.Message = "Geen antwoord ontvangen."
                                        resultaat.Code = Result.ErrorCodes.SOAP
                                    End If
                                End Using

                            End With

                        Catch ex As Exception
                            ' As in the stock-document A2SP branch, the error is reported without
                            ' the request text.
                            resultaat = HandleException(ex, b2bService, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_opvragenVrijwaringsbewijs, "")
                        Finally
                            b2bService.Dispose()
                            b2bService = Nothing
                        End Try
                    End If

            End Select

        Catch ex As Exception
            ' Catches errors outside the per-call Try blocks, with the general Dienst code and no
            ' service object.
            resultaat = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.ORX_opvragenVrijwaringsbewijs, "")
        End Try

        Return resultaat

    End Function



    ''' <summary>
    ''' Queries the inspection status of a plate; only the RDC provider has a branch, so for any
    ''' other provider the Result(False) created at the start is returned without calling a service.
    ''' </summary>
    Public Function dienstORX_opvragenWokstatus(ByRef data As dataORX_opvragenWokstatus, ByVal provider As RDW_Provider, ByVal username As String, ByVal password As String) As Result

        Dim resultaat As New Result(False)

        Try

            '==================================================================================
            '== Wok status opvragen
            '==================================================================================

            Select Case provider

                '----------------------------------------------------------------------------------
                'RDC Webdienst
                '----------------------------------------------------------------------------------
                Case RDW_Provider.RDC

                    ' The status request needs only the plate.
                    Dim wsQuery As New Prinevia.RDW.RDC.ORX.StatusVrwVraag
                    With data.Aanvraag
                        wsQuery.kenteken = .Kenteken
                    End With

                    Dim wsService As New Prinevia.RDW.RDC.ORX.OrxService

                    resultaat = AddSecurityHeaders(wsService, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then

                        Try

                            Dim wsResponse As Prinevia.RDW.RDC.ORX.StatusVrwAntwoord
                            Dim threadRunner As New Threader
                            ' Calls opvragenStatusVrw through the same threaded, cast-back pattern
                            ' as the document calls.
                            wsResponse = DirectCast(threadRunner.ThreadedFunctionBlocking(Function(x) wsService.opvragenStatusVrw(DirectCast(x, Prinevia.RDW.RDC.ORX.StatusVrwVraag)), New Object() {wsQuery}), Prinevia.RDW.RDC.ORX.StatusVrwAntwoord)
                            If Not (wsResponse Is Nothing) Then
                                With data.Antwoord
                                    ' statusVrw True: the vehicle waits for inspection (J).
                                    .Wokstatus = If(wsResponse.statusVrw, RDW_Wokstatus.J, RDW_Wokstatus.N)
                                    ' The plate is taken from the request, since the mapping here
                                    ' uses no plate from the response.
                                    .Kenteken = wsQuery.kenteken
                                    .AlleVelden = CreatePropertyList(wsResponse, provider, Nothing, True, "", False)

                                    resultaat.OK = True
                                End With
                            Else
                                resultaat.OK = False
                                resultaat.Message = "Geen antwoord ontvangen."
                                resultaat.Code = Result.ErrorCodes.SOAP
                            End If

                        Catch ex As Exception
                            resultaat = HandleException(ex, wsService, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_opvragenWokstatus, ToXML(wsQuery))
                        Finally
                            wsService.Dispose()
                            wsService = Nothing
                        End Try

                    End If

            End Select

        Catch ex As Exception
            ' General failure path for errors outside the RDC call, reported with the Dienst code.
            resultaat = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.ORX_opvragenWokstatus, "")
        End Try

        ' For a provider without a Case, this returns the untouched initial Result with OK False.
        Return resultaat

    End Function


#End Region


End Class
