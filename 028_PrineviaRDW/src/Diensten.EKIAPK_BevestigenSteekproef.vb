' Confirms a sample check (steekproef) for an EKIAPK request with one of three providers and
' writes the reply back into the caller's data. Each provider branch builds its own request from
' data.Aanvraag, adds security headers through AddSecurityHeaders, and makes a blocking service
' call on a threader. A non-null reply fills data.Antwoord.SteekproefBevestigd and AlleVelden.
' Errors are not thrown to the caller; they come back as a Result built by HandleException.
Imports System.Web.Services.Protocols
Imports Prinevia.Generic.cStringFunctions
Imports Prinevia.Generic.cFile
Imports Prinevia.RDW.Diensten.RDWSettings
Imports RestSharp
Imports System.Xml.Serialization
Imports cDataFunctions = Prinevia.Generic.cDataFunctions(Of System.Web.Services.Protocols.SoapHttpClientProtocol)

Partial Public Class Diensten

#Region " EKIAPK "

    ''' <summary>
    ''' data is passed ByRef and its Antwoord is filled in place. The Result starts as not OK, so a
    ''' provider value outside the three cases returns that failure unchanged.
    ''' </summary>
    Public Function dienstEKIAPK_BevestigenSteekproef(ByRef data As dataEKIAPK_BevestigenSteekproef, ByVal provider As RDW_Provider, ByVal username As String, ByVal password As String) As Result
        Dim uitkomst As New Result(False)
        Try
            With Me
                Select Case provider
                    Case RDW_Provider.RDC
                        Dim antw As RDC.EKIAPK.bevestigenSteekproefAntw = Nothing
                        Dim rdcVerzoek As New RDC.EKIAPK.bevestigenSteekproef

                        With data.Aanvraag
                            rdcVerzoek.RDCNummer = .RDCNummer
                            rdcVerzoek.KINummerMelding = .KINummerMelding
                            rdcVerzoek.Kenteken = .Kenteken
                            rdcVerzoek.TransactiecodeErkenning = .TransactieCodeErkenning
                            ' The Specified flags must be True, or XML serialization leaves the
                            ' date and time fields out of the request.
                            rdcVerzoek.BevestigingsdatumSpecified = True
                            rdcVerzoek.Bevestigingsdatum = .BevestigingsDatum
                            rdcVerzoek.BevestigingstijdSpecified = True
                            ' Formatting to "HH:mm:ss.fff" and parsing back keeps only the time of
                            ' day to the millisecond. Date.Parse gives a time-only string the
                            ' current date, so 14:05:09.1234567 becomes today at 14:05:09.123.
                            rdcVerzoek.Bevestigingstijd = Date.Parse(.BevestigingsTijd.ToString("HH:mm:ss.fff"))
                        End With

                        Dim wsRDW As New RDC.EKIAPK.EKI
                        ' If adding headers fails, its Result is returned as is and the service is
                        ' never called.
                        uitkomst = .AddSecurityHeaders(wsRDW, username, password, provider)
                        If uitkomst.ToBoolean Then
                            Try
                                ' The request goes in as an Object array and is cast back inside
                                ' the lambda. The call blocks until the service returns.
                                antw = CType(New Threader().ThreadedFunctionBlocking(Function(arg) wsRDW.bevestigenSteekproef(CType(arg, RDC.EKIAPK.bevestigenSteekproef)), New Object() {rdcVerzoek}), RDC.EKIAPK.bevestigenSteekproefAntw)
                                If antw IsNot Nothing Then
                                    With data.Antwoord
                                        .SteekproefBevestigd = antw.SteekproefBevestigd
                                        .AlleVelden = CreatePropertyList(antw, provider)
                                    End With
                                    uitkomst.OK = True
                                Else
                                    ' A missing reply is reported as a SOAP error.
                                    uitkomst.OK = False : uitkomst.Message = "Geen antwoord ontvangen." : uitkomst.Code = Result.ErrorCodes.SOAP
                                End If
                            Catch ex As Exception
                                ' The request serialized to XML is passed along with the
                                ' exception, so the failure can be tied to what was sent.
                                uitkomst = HandleException(ex, wsRDW, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_bevestigenSteekproef, ToXML(rdcVerzoek))
                            Finally
                                ' Runs whether the call succeeded or threw, so the proxy is
                                ' disposed on both paths.
                                wsRDW.Dispose()
                                wsRDW = Nothing
                            End Try
                        End If

                    Case RDW_Provider.VWE
                        Dim vweVerzoek As New VWE.EKIAPK.cAPK_XMLInSteekproef
                        Dim opvraging As New VWE.EKIAPK.cTransOpvraging

                        With data.Aanvraag
                            opvraging.kenteken = .Kenteken
                            opvraging.referentieidhen = .TransactieCodeErkenning
                            ' The VWE request carries the username, password and RDC number in its
                            ' client block instead of in the transaction fields.
                            vweVerzoek.client = VWEClientEKIAPK(username, password, .RDCNummer)
                            vweVerzoek.transactieopvraging = opvraging
                        End With

                        Dim wsRDW As New VWE.EKIAPK.wsAPK
                        uitkomst = .AddSecurityHeaders(wsRDW, username, password, provider)
                        If uitkomst.ToBoolean Then
                            Try
                                Dim antw = CType(New Threader().ThreadedFunctionBlocking(Function(arg) wsRDW.Transactie_Opvraging_SteekproefV5(CType(arg, VWE.EKIAPK.cAPK_XMLInSteekproef)), New Object() {vweVerzoek}), VWE.EKIAPK.cAPK_XMLOutSteekproefV5)
                                ' A reply counts only if CheckVWEAntwoordEKIAPK accepts both the
                                ' login result and the transaction. A rejected reply gets the same
                                ' "no answer" SOAP error as a null one.
                                If antw IsNot Nothing AndAlso CheckVWEAntwoordEKIAPK(antw.loginresult, antw.transactie) Then
                                    With data.Antwoord
                                        ' If there is no transaction, SteekproefBevestigd keeps
                                        ' its previous value, but the call is still reported as
                                        ' OK.
                                        If antw.transactie IsNot Nothing Then
                                            .SteekproefBevestigd = antw.transactie.isteruggemeldrdw
                                        End If
                                        .AlleVelden = CreatePropertyList(antw, provider)
                                    End With
                                    uitkomst.OK = True
                                Else
                                    uitkomst.OK = False : uitkomst.Message = "Geen antwoord ontvangen." : uitkomst.Code = Result.ErrorCodes.SOAP
                                End If
                            Catch ex As Exception
                                uitkomst = HandleException(ex, wsRDW, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_bevestigenSteekproef, ToXML(vweVerzoek))
                            Finally
                                wsRDW.Dispose()
                                wsRDW = Nothing
                            End Try
                        End If

                    Case RDW_Provider.A2SP
                        Dim wsOKR As New A2SP.APK.Backend_ApkService
                        uitkomst = .AddSecurityHeaders(wsOKR, username, password, provider)
                        If uitkomst.ToBoolean Then
                            Try
                                ' The request is copied to a local variable because a VB lambda
                                ' cannot use a ByRef parameter such as data. The whole Aanvraag
                                ' object is sent unchanged.
                                Dim aanvraag = data.Aanvraag
                                ' The Using block disposes the typed threader once the call
                                ' returns or throws.
                                Using threadV2 As New ThreaderV2(Of A2SP.APK.Backend_Apk_Result_BevestigSteekproef)
                                    Dim antw = threadV2.ThreadedFunctionBlocking(Function() wsOKR.BevestigSteekproef(aanvraag))
                                    If antw IsNot Nothing Then
                                        With data.Antwoord
                                            ' A null bevestigd leaves SteekproefBevestigd as it
                                            ' was.
                                            If antw.bevestigd.HasValue Then
                                                .SteekproefBevestigd = antw.bevestigd.Value
                                            End If
                                            .AlleVelden = CreatePropertyList(antw, provider)
                                        End With
                                        uitkomst.OK = True
                                    Else
                                        uitkomst.OK = False : uitkomst.Message = "Geen antwoord ontvangen." : uitkomst.Code = Result.ErrorCodes.SOAP
                                    End If
                                End Using
                            Catch ex As Exception
                                ' Unlike the other two branches, no request XML is passed to
                                ' HandleException here.
                                uitkomst = HandleException(ex, wsOKR, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_bevestigenSteekproef)
                            Finally
                                wsOKR.Dispose()
                                wsOKR = Nothing
                            End Try
                        End If
                End Select

            End With
        Catch ex As Exception
            ' This catches errors outside the service calls, such as building a request, and
            ' reports them with the general Dienst error code.
            uitkomst = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.EKIAPK_bevestigenSteekproef)
        End Try
        Return uitkomst
    End Function

#End Region

End Class
