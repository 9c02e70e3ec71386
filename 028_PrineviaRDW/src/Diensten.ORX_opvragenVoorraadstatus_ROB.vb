' Queries a vehicle's stock status through one of three SOAP backends chosen by RDW_Provider,
' builds the nested VWE authentication client objects for several service namespaces, fetches a
' PDF over VWE, and calls a REST API for ROB service requests. Each SOAP path runs in the same
' order: build the request from data.Aanvraag, call AddSecurityHeaders on the proxy, make the call
' only if that Result is true, map the answer into data.Antwoord, and dispose the proxy in a
' Finally. Failures come back as a Result from HandleException instead of being thrown. The REST
' methods share BaseUrl, c_TimeOut and the ROB_ properties, which must be set before any call.
Imports System.Xml.Serialization
Imports System.Web.Services.Protocols
Imports System.Net
Imports System.Xml.XPath
Imports Prinevia.Generic.GenericFunctions
Imports System.Web.Services
Imports Prinevia.RDW.ROB
Imports RestSharp
Imports Newtonsoft.Json

Partial Public Class Diensten


    ''' <summary>
    ''' Timeout in milliseconds: 30 * 1000 = 30000 ms, or 30 seconds. In this file it is assigned to
    ''' each RestClient's Timeout.
    ''' </summary>
    Private Const c_TimeOut As Integer = 30 * 1000

#Region "RDW/VWE_ORV RDW Voorraadstatus opvragen"
    ''' <summary>
    ''' Fills data.Antwoord in place and returns the outcome as a Result that starts as False. If
    ''' provider matches none of the three Case values, nothing runs and that False Result is
    ''' returned unchanged. The outer Try catches failures that happen before an inner Try begins,
    ''' such as request building or AddSecurityHeaders.
    ''' </summary>
    Public Function dienstORX_opvragenVoorraadstatus(ByRef data As dataORX_opvragenVoorraadstatus, provider As RDW_Provider, ByVal username As String, ByVal password As String) As Result
        Dim resultaat As New Result(False)
        Try
            Select Case provider
                Case RDW_Provider.RDC
                    Dim request_raadplegenVoorraadStatusVraag As New RDC.ORX.raadplegenVoorraadStatusVraag
                    With data.Aanvraag
                        request_raadplegenVoorraadStatusVraag.rdwBedrijfsnummer = .RDWBedrijfsnummer
                        request_raadplegenVoorraadStatusVraag.kenteken = .Kenteken
                    End With
                    Dim web_OrxService = New RDC.ORX.OrxService
                    ' Replaces resultaat with the header outcome. When it is not true, the call is
                    ' skipped and the caller receives this header Result as the method's answer.
                    resultaat = AddSecurityHeaders(web_OrxService, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Dim raadplegenVoorraadStatusAntwoord As RDC.ORX.raadplegenVoorraadStatusAntwoord
                            ' Runs the SOAP call through Threader's blocking wrapper, so execution
                            ' waits here for the answer. A Nothing return is reported below as "no
                            ' answer received" with the SOAP error code.
                            raadplegenVoorraadStatusAntwoord = New Threader().ThreadedFunctionBlocking(AddressOf web_OrxService.raadplegenVoorraadStatus, request_raadplegenVoorraadStatusVraag)
                            If raadplegenVoorraadStatusAntwoord IsNot Nothing Then
                                With data.Antwoord
                                    .Kenteken = raadplegenVoorraadStatusAntwoord.kenteken
                                    .Bedrijfsnummer = raadplegenVoorraadStatusAntwoord.rdwBedrijfsnummer
                                    .Melding = raadplegenVoorraadStatusAntwoord.rdwMelding
                                    ' XML serialization pairs an optional value-type element with
                                    ' a Specified flag. Without the flag, DoelSoortVoorraad keeps
                                    ' whatever value it already had instead of getting the enum's
                                    ' default.
                                    If raadplegenVoorraadStatusAntwoord.doelSoortVoorraadSpecified Then
                                        .DoelSoortVoorraad = raadplegenVoorraadStatusAntwoord.doelSoortVoorraad.ToString
                                    End If
                                    .VoorraadOptiecode = raadplegenVoorraadStatusAntwoord.voorraadOptie.Code.ToString
                                    .VoorraadOptietekst = raadplegenVoorraadStatusAntwoord.voorraadOptie.Value
                                    .Melding = raadplegenVoorraadStatusAntwoord.rdwMelding
                                    ' Besides the mapped fields, the whole response object is
                                    ' turned into a property list, so callers can read fields that
                                    ' this method does not map.
                                    .AlleVelden = CreatePropertyList(raadplegenVoorraadStatusAntwoord, provider, Nothing, True, "", False)
                                End With
                                resultaat.OK = True
                            Else
                                resultaat.OK = False
                                resultaat.Message = "Geen antwoord ontvangen."
                                resultaat.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            ' The proxy and the request serialized to XML are handed to
                            ' HandleException as context. Its Result replaces resultaat, so OK
                            ' ends up as whatever that handler sets.
                            resultaat = HandleException(ex, web_OrxService, Result.ErrorCodes.Dienst, RDW_Dienst.ORV_IntrekkenVerkoop, ToXML(request_raadplegenVoorraadStatusVraag))
                        Finally
                            ' Runs whether the call succeeded or threw, so the proxy is released
                            ' on both paths before the method returns.
                            web_OrxService.Dispose()
                            web_OrxService = Nothing
                        End Try
                    End If

                ' For this provider, credentials travel both in the security headers and inside
                ' the request body through the client object that VWEClientORB builds.
                Case RDW_Provider.VWE
                    Dim RaadplegingVoorraadInput As New VWE.ORV.RaadplegingVoorraadInput
                    With data.Aanvraag
                        RaadplegingVoorraadInput.kenteken = .Kenteken
                        RaadplegingVoorraadInput.client = VWEClientORB(username, password, .RDWBedrijfsnummer, "")
                    End With
                    Dim web_wsORV = New VWE.ORV.wsORV
                    resultaat = AddSecurityHeaders(web_wsORV, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Dim raadplegenVoorraadStatusAntwoord As VWE.ORV.RaadplegingVoorraadOutput = New Threader().ThreadedFunctionBlocking(AddressOf web_wsORV.RaadplegenInVoorraadOpTeNemenVoertuig, RaadplegingVoorraadInput)
                            If raadplegenVoorraadStatusAntwoord IsNot Nothing Then
                                With data.Antwoord
                                    ' This response does not carry the plate or the company
                                    ' number, so both are copied back from the request.
                                    .Kenteken = data.Aanvraag.Kenteken
                                    .Bedrijfsnummer = data.Aanvraag.RDWBedrijfsnummer
                                    .Melding = raadplegenVoorraadStatusAntwoord.transactiemeldingen.kortemelding
                                    ' When the response has no voorraad block, the three stock
                                    ' fields stay untouched and the call still counts as OK.
                                    If raadplegenVoorraadStatusAntwoord.voorraad IsNot Nothing Then
                                        .DoelSoortVoorraad = raadplegenVoorraadStatusAntwoord.voorraad.soortvoorraad '  soortvoorraad As String 'SOO: soortvoorraad
                                        .VoorraadOptiecode = raadplegenVoorraadStatusAntwoord.voorraad.registratietypecode
                                        .VoorraadOptietekst = raadplegenVoorraadStatusAntwoord.voorraad.registratietype
                                    End If
                                    .AlleVelden = CreatePropertyList(raadplegenVoorraadStatusAntwoord, provider, Nothing, True, "", False)
                                End With
                                resultaat.OK = True
                            Else
                                resultaat.OK = False
                                resultaat.Message = "Geen antwoord ontvangen."
                                resultaat.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            resultaat = HandleException(ex, web_wsORV, Result.ErrorCodes.Dienst, RDW_Dienst.ORV_IntrekkenVerkoop, ToXML(RaadplegingVoorraadInput))
                        Finally
                            web_wsORV.Dispose()
                            web_wsORV = Nothing
                        End Try
                    End If

                ' For this provider, credentials are also sent in a per-call request header object
                ' built from the same username and password, with an empty certificate id.
                Case RDW_Provider.A2SP
                    Dim web_Backend_OverdrachtService As New A2SP.B2B.Backend_OverdrachtService()
                    resultaat = AddSecurityHeaders(web_Backend_OverdrachtService, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            With data.Aanvraag
                                Dim raadplegenVoorraadStatusAntwoord As A2SP.B2B.Backend_Overdracht_Datatype_Output_RaadplegenOverdracht
                                Dim requestHeader As New A2SP.B2B.Cls_Backend_DataTypes_Rdw_RequestHeader() With {.certificaatId = "", .gebruiker = username, .wachtwoord = password}
                                Dim requestRaadplegen As New A2SP.B2B.Backend_Overdracht_Datatype_RaadplegenOverdracht()
                                ' CInt throws on a company number that is not numeric, for example
                                ' "12A". The Catch below then reports it through HandleException
                                ' with an empty request text.
                                requestRaadplegen.bedrijfsnummerVerkoper = CInt(.RDWBedrijfsnummer)
                                requestRaadplegen.kenteken = .Kenteken
                                ' A new reference is generated for every query, so two identical
                                ' queries are sent with different references.
                                requestRaadplegen.referentie = Get32CharIndentifier()
                                ' The typed ThreaderV2 is disposed by the Using block. The lambda
                                ' captures the header and the request, so both must be fully built
                                ' before this point.
                                Using oThreader As New ThreaderV2(Of A2SP.B2B.Backend_Overdracht_Datatype_Output_RaadplegenOverdracht)()
                                    raadplegenVoorraadStatusAntwoord = oThreader.ThreadedFunctionBlocking(Function() web_Backend_OverdrachtService.raadplegen(requestHeader, requestRaadplegen))
                                    If raadplegenVoorraadStatusAntwoord IsNot Nothing Then
                                        With data.Antwoord
                                            .Kenteken = raadplegenVoorraadStatusAntwoord.kenteken
                                            .Bedrijfsnummer = raadplegenVoorraadStatusAntwoord.bedrijfsnummerVerkoper
                                            .Melding = raadplegenVoorraadStatusAntwoord.melding
                                            .DoelSoortVoorraad = raadplegenVoorraadStatusAntwoord.transactiecodeBedrijfsvoorraad
                                            .VoorraadOptiecode = raadplegenVoorraadStatusAntwoord.statusKoopintentie
                                            .VoorraadOptietekst = raadplegenVoorraadStatusAntwoord.statusKoopintentieOmschrijving
                                            .AlleVelden = CreatePropertyList(raadplegenVoorraadStatusAntwoord, provider, Nothing, True, "", False)
                                        End With
                                        ' The answer is copied into data.Antwoord before this
                                        ' check, so the caller can read its fields even when OK
                                        ' ends up False. Only meldingSoort "F" or "S" marks a
                                        ' failure. Any other value, or an empty one, counts as
                                        ' success.
                                        If Not String.IsNullOrEmpty(raadplegenVoorraadStatusAntwoord.meldingSoort) Then
                                            If raadplegenVoorraadStatusAntwoord.meldingSoort = "F" OrElse raadplegenVoorraadStatusAntwoord.meldingSoort = "S" Then
                                                resultaat.OK = False
                                                ' Builds a message such as meldingSoort "F",
                                                ' meldingNummer 12 and melding "x", which gives
                                                ' "F.12 - x".
                                                resultaat.Message = $"{raadplegenVoorraadStatusAntwoord.meldingSoort}.{raadplegenVoorraadStatusAntwoord.meldingNummer} - {raadplegenVoorraadStatusAntwoord.melding}"
                                                resultaat.Code = Result.ErrorCodes.DienstOpvraag
                                            Else
                                                resultaat.OK = True
                                            End If
                                        Else
                                            resultaat.OK = True
                                        End If
                                    Else
                                        resultaat.OK = False
                                        resultaat.Message = "Geen antwoord ontvangen."
                                        resultaat.Code = Result.ErrorCodes.SOAP
                                    End If
                                End Using
                            End With
                        Catch ex As Exception
                            ' Unlike the other two providers, no serialized request is passed as
                            ' context here.
                            resultaat = HandleException(ex, web_Backend_OverdrachtService, Result.ErrorCodes.Dienst, RDW_Dienst.ORV_IntrekkenVerkoop, "")
                        Finally
                            web_Backend_OverdrachtService.Dispose()
                            web_Backend_OverdrachtService = Nothing
                        End Try
                    End If

            End Select
        Catch ex As Exception
            ' The outer handler has no proxy to pass, because the failure may have happened before
            ' or while a proxy was created.
            resultaat = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.ORV_IntrekkenVerkoop, "")
        End Try
        Return resultaat
    End Function
#End Region

#Region "VWE EDD clients"
    ''' <summary>
    ''' Builds the nested client object: reseller credentials from the class-level VWEReseller
    ''' values, and end-user credentials from the arguments. In TestModus, the end-user fields are
    ''' overwritten with the reseller's own credentials plus a fixed easykeycode, so the arguments
    ''' are ignored. An empty sessionKey still produces an empty cSessie instead of leaving sessie
    ''' Nothing.
    ''' </summary>
    Private Function VWEClientEDD(enduserUsername As String, enduserPassword As String, enduserNr As String, Optional sessionKey As String = "") As VWE.EDD.cClient
        Dim client As New VWE.EDD.cClient
        Dim authenticatie As New VWE.EDD.cAuthenticatie
        Dim reseller As New VWE.EDD.cReseller
        Dim eindgebruiker As New VWE.EDD.cEindgebruiker
        reseller.inlognaam = VWEResellerUser
        reseller.klantnummer = VWEResellerNr
        reseller.wachtwoord = VWEResellerPassword
        eindgebruiker.inlognaam = enduserUsername
        eindgebruiker.klantnummer = enduserNr
        eindgebruiker.wachtwoord = enduserPassword
        If TestModus Then
            eindgebruiker.inlognaam = VWEResellerUser
            eindgebruiker.klantnummer = VWEResellerNr
            eindgebruiker.wachtwoord = VWEResellerPassword
            eindgebruiker.easykeycode = "000000" ' For testing only this code should be used (30-2-2018)
        End If
        authenticatie.reseller = reseller
        authenticatie.eindgebruiker = eindgebruiker
        client.authenticatie = authenticatie
        If sessionKey <> "" Then
            client.sessie = New VWE.EDD.cSessie With {.sessionkey = sessionKey}
        Else
            client.sessie = New VWE.EDD.cSessie
        End If
        ' Right returns the last six characters, or the whole string if it is shorter. Ticks
        ' 638400000001234567 gives "234567". Calls made within the same tick range can therefore
        ' share a reference.
        client.referentie = New VWE.EDD.cClientReferentie With {.info = Right(Now.Ticks.ToString, 6)} ' last 6 digits from Now.Ticks, a long
        Return client
    End Function
#End Region

#Region "VWE ORB clients"
    ''' <summary>
    ''' Same construction as the EDD builder, but with the ORV namespace types, which are distinct
    ''' types and cannot be shared. Both the stock-status query and the PDF retrieval in this file
    ''' use this builder.
    ''' </summary>
    Private Function VWEClientORB(enduserUsername As String, enduserPassword As String, enduserNr As String, Optional sessionKey As String = "") As VWE.ORV.cClient
        Dim client As New VWE.ORV.cClient
        Dim authenticatie As New VWE.ORV.cAuthenticatie
        Dim reseller As New VWE.ORV.cReseller
        Dim eindgebruiker As New VWE.ORV.cEindgebruiker
        reseller.inlognaam = VWEResellerUser
        reseller.klantnummer = VWEResellerNr
        reseller.wachtwoord = VWEResellerPassword
        eindgebruiker.inlognaam = enduserUsername
        eindgebruiker.klantnummer = enduserNr
        eindgebruiker.wachtwoord = enduserPassword
        If TestModus Then
            eindgebruiker.inlognaam = VWEResellerUser
            eindgebruiker.klantnummer = VWEResellerNr
            eindgebruiker.wachtwoord = VWEResellerPassword
            eindgebruiker.easykeycode = "000000" ' For testing only this code should be used (30-2-2018)
        End If
        authenticatie.reseller = reseller
        authenticatie.eindgebruiker = eindgebruiker
        client.authenticatie = authenticatie
        If sessionKey <> "" Then
            client.sessie = New VWE.ORV.cSessie With {.sessionkey = sessionKey}
        Else
            client.sessie = New VWE.ORV.cSessie
        End If
        client.referentie = New VWE.ORV.cClientReferentie With {.info = Right(Now.Ticks.ToString, 6)} ' last 6 digits from Now.Ticks, a long
        Return client
    End Function
#End Region

#Region "VWE ORV_B2B clients"
    ''' <summary>
    ''' Same construction again, for the ORV_B2B namespace types, including the TestModus override
    ''' and the six-digit tick reference.
    ''' </summary>
    Private Function VWEClientORV_B2B(enduserUsername As String, enduserPassword As String, enduserNr As String, Optional sessionKey As String = "") As VWE.ORV_B2B.cClient
        Dim client As New VWE.ORV_B2B.cClient
        Dim authenticatie As New VWE.ORV_B2B.cAuthenticatie
        Dim reseller As New VWE.ORV_B2B.cReseller
        Dim eindgebruiker As New VWE.ORV_B2B.cEindgebruiker
        reseller.inlognaam = VWEResellerUser
        reseller.klantnummer = VWEResellerNr
        reseller.wachtwoord = VWEResellerPassword
        eindgebruiker.inlognaam = enduserUsername
        eindgebruiker.klantnummer = enduserNr
        eindgebruiker.wachtwoord = enduserPassword
        If TestModus Then
            eindgebruiker.inlognaam = VWEResellerUser
            eindgebruiker.klantnummer = VWEResellerNr
            eindgebruiker.wachtwoord = VWEResellerPassword
            eindgebruiker.easykeycode = "000000" ' For testing only this code should be used (30-2-2018)
        End If
        authenticatie.reseller = reseller
        authenticatie.eindgebruiker = eindgebruiker
        client.authenticatie = authenticatie
        If sessionKey <> "" Then
            client.sessie = New VWE.ORV_B2B.cSessie With {.sessionkey = sessionKey}
        Else
            client.sessie = New VWE.ORV_B2B.cSessie
        End If
        client.referentie = New VWE.ORV_B2B.cClientReferentie With {.info = Right(Now.Ticks.ToString, 6)} ' last 6 digits from Now.Ticks, a long
        Return client
    End Function
#End Region

#Region "VWE ORAD clients"
    ''' <summary>
    ''' Same construction for the ORAD namespace types. The session stays an empty object unless a
    ''' non-empty sessionKey is given.
    ''' </summary>
    Private Function VWEClientORAD(enduserUsername As String, enduserPassword As String, enduserNr As String, Optional sessionKey As String = "") As VWE.ORAD.cClient
        Dim client As New VWE.ORAD.cClient
        Dim authenticatie As New VWE.ORAD.cAuthenticatie
        Dim reseller As New VWE.ORAD.cReseller
        Dim eindgebruiker As New VWE.ORAD.cEindgebruiker
        reseller.inlognaam = VWEResellerUser
        reseller.klantnummer = VWEResellerNr
        reseller.wachtwoord = VWEResellerPassword
        eindgebruiker.inlognaam = enduserUsername
        eindgebruiker.klantnummer = enduserNr
        eindgebruiker.wachtwoord = enduserPassword
        If TestModus Then
            eindgebruiker.inlognaam = VWEResellerUser
            eindgebruiker.klantnummer = VWEResellerNr
            eindgebruiker.wachtwoord = VWEResellerPassword
            eindgebruiker.easykeycode = "000000" ' For testing only this code should be used (30-2-2018)
        End If
        authenticatie.reseller = reseller
        authenticatie.eindgebruiker = eindgebruiker
        client.authenticatie = authenticatie
        If sessionKey <> "" Then
            client.sessie = New VWE.ORAD.cSessie With {.sessionkey = sessionKey}
        Else
            client.sessie = New VWE.ORAD.cSessie
        End If
        client.referentie = New VWE.ORAD.cClientReferentie With {.info = Right(Now.Ticks.ToString, 6)} ' last 6 digits from Now.Ticks, a long
        Return client
    End Function
#End Region

#Region "VWE OREH clients"
    ''' <summary>
    ''' Same construction for the OREH namespace types, with the same TestModus credential override.
    ''' </summary>
    Private Function VWEClientOREH(enduserUsername As String, enduserPassword As String, enduserNr As String, Optional sessionKey As String = "") As VWE.OREH.cClient
        Dim client As New VWE.OREH.cClient
        Dim authenticatie As New VWE.OREH.cAuthenticatie
        Dim reseller As New VWE.OREH.cReseller
        Dim eindgebruiker As New VWE.OREH.cEindgebruiker
        reseller.inlognaam = VWEResellerUser
        reseller.klantnummer = VWEResellerNr
        reseller.wachtwoord = VWEResellerPassword
        eindgebruiker.inlognaam = enduserUsername
        eindgebruiker.klantnummer = enduserNr
        eindgebruiker.wachtwoord = enduserPassword
        If TestModus Then
            eindgebruiker.inlognaam = VWEResellerUser
            eindgebruiker.klantnummer = VWEResellerNr
            eindgebruiker.wachtwoord = VWEResellerPassword
            eindgebruiker.easykeycode = "000000" ' For testing only this code should be used (30-2-2018)
        End If
        authenticatie.reseller = reseller
        authenticatie.eindgebruiker = eindgebruiker
        client.authenticatie = authenticatie
        If sessionKey <> "" Then
            client.sessie = New VWE.OREH.cSessie With {.sessionkey = sessionKey}
        Else
            client.sessie = New VWE.OREH.cSessie
        End If
        client.referentie = New VWE.OREH.cClientReferentie With {.info = Right(Now.Ticks.ToString, 6)} ' last 6 digits from Now.Ticks, a long
        Return client
    End Function
#End Region

#Region "VWE ORB opvragen vrijwaringsbewijs"
    ''' <summary>
    ''' Retrieves a document by plate and transaction id. vrijwaringsbewijsPDF is assigned only on
    ''' full success, so on any failure the caller's array keeps its previous value.
    ''' </summary>
    Private Function VWEdienstORB_opvragenVrijwaringsbewijs(kenteken As String, transactionId As String, username As String, password As String, usernumber As String, ByRef vrijwaringsbewijsPDF As Byte()) As Result
        Dim resultaat As New Result(False)
        Try
            Dim request_OpvragenInput As New VWE.ORV.OpvragenInput
            Dim request_cTransOpvraging As New VWE.ORV.cTransOpvraging
            request_cTransOpvraging.kenteken = kenteken
            ' The caller's transactionId becomes the referentieidhen field of the lookup.
            request_cTransOpvraging.referentieidhen = transactionId
            request_OpvragenInput.transactieopvraging = request_cTransOpvraging
            request_OpvragenInput.client = VWEClientORB(username, password, usernumber, "")
            Dim web_wsORV As New VWE.ORV.wsORV
            resultaat = AddSecurityHeaders(web_wsORV, username, password, RDW_Provider.VWE, "RDW Diensten", Nothing)
            If resultaat.ToBoolean Then
                Try
                    Dim response_wsORV As VWE.ORV.OpvragenDocumentDataOutput = New Threader().ThreadedFunctionBlocking(AddressOf web_wsORV.OpvragenVrijwaringsbewijsV2, request_OpvragenInput)
                    ' A response that fails CheckVWEAntwoordORB is reported the same way as a
                    ' missing response, with the SOAP code and "no answer received".
                    If response_wsORV IsNot Nothing AndAlso CheckVWEAntwoordORB(response_wsORV.loginresult, response_wsORV.transactie) Then
                        ' A response that arrives but reports no success is thrown on purpose. The
                        ' Catch below then turns its statusmelding into a Result with the
                        ' DienstOpvraag code and the request XML.
                        If Not response_wsORV.opvragendocumentdataresultaat.succes Then Throw New Exception(response_wsORV.opvragendocumentdataresultaat.statusmelding)
                        ' The document comes back Base64-encoded and is decoded to raw bytes for
                        ' the caller.
                        vrijwaringsbewijsPDF = Base64Decode(response_wsORV.opvragendocumentdataresultaat.documentdata)
                        resultaat.OK = True
                    Else
                        resultaat.OK = False
                        resultaat.Message = "Geen antwoord ontvangen."
                        resultaat.Code = Result.ErrorCodes.SOAP
                    End If
                Catch ex As Exception
                    resultaat = HandleException(ex, web_wsORV, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_opvragenVrijwaringsbewijs, ToXML(request_OpvragenInput))
                Finally
                    web_wsORV.Dispose()
                    web_wsORV = Nothing
                End Try
            End If
        Catch ex As Exception
            resultaat = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.ORX_opvragenVrijwaringsbewijs, "")
        End Try
        Return resultaat
    End Function
#End Region

#Region "ROB API"
    ''' <summary>
    ''' Read on every access, so a change to TestModus takes effect on the next REST call. Both URLs
    ''' come from application settings.
    ''' </summary>
    Private ReadOnly Property BaseUrl As String
        Get
            If TestModus Then
                Return My.Settings.Prinevia_RDW_ROB_Api_Test
            Else
                Return My.Settings.Prinevia_RDW_ROB_Api
            End If
        End Get
    End Property

    ''' <summary>
    ''' Sent as "Bearer {value}" in every ROB request. It is not checked here, so an empty value
    ''' sends just "Bearer ".
    ''' </summary>
    Property ROB_Bearer As String
    ''' <summary>
    ''' Sent as supplierId when a draft service request is created.
    ''' </summary>
    Property ROB_Klantnummer As Integer
    ''' <summary>
    ''' This name and the phone number below fill the appointment contact of a new draft.
    ''' </summary>
    Property ROB_Contactpersoon As String
    Property ROB_ContactTelefoonnummer As String

#Region "RobApi_V2 Service Request request - the beginning of a serviceret request"

    ''' <param name="requestId">The unique ID of the service request.</param>
    Public Function dienstROB_EF_GetServiceRequest_V2(requestId As String) As ROB_Result(Of ROB_ServiceRequest_Result)
        ' Exactly one of ErrorMessage, ROB_ErrorResponse or Data is set per call. requestId is
        ' inserted into the URL path as given, without escaping.
        Dim resultaat As New ROB_Result(Of ROB_ServiceRequest_Result)
        Dim client = New RestSharp.RestClient($"{BaseUrl}/v2/servicerequests/{requestId}")
        client.Timeout = c_TimeOut

        Dim oRestrequest = New RestRequest(Method.[GET])
        oRestrequest.AddHeader("Authorization", $"Bearer {ROB_Bearer}")

        Try

            ' Execute is synchronous and waits up to the timeout. The HTTP status code is not
            ' examined. Only the transport error text and the body decide the outcome.
            Dim aResponse As IRestResponse = client.Execute(oRestrequest)
            ' The order matters: a transport error wins first. Next, a plain substring test sends
            ' any body containing "errors", anywhere, to the error model. Only then is the body
            ' parsed as data. A Nothing Content makes the ElseIf test false and falls through to
            ' the data branch.
            If Not String.IsNullOrEmpty(aResponse.ErrorMessage) Then
                resultaat.ErrorMessage = aResponse.ErrorMessage
            ElseIf aResponse.Content?.Contains("errors") Then
                resultaat.ROB_ErrorResponse = JsonConvert.DeserializeObject(Of ROB_ErrorResponse)(aResponse.Content)
            Else
                resultaat.Data = JsonConvert.DeserializeObject(Of ROB_ServiceRequest_Result)(aResponse.Content)
            End If
        Catch ex As Exception
            ' JSON parse failures and other exceptions end up here, carrying only their message
            ' text.
            resultaat.ErrorMessage = ex.Message
        End Try
        Return resultaat
    End Function

#End Region

#Region "RobApi_V2 Service Request list - the kickoff of the Service request process"

    ''' <summary>
    ''' Lists service requests with the same bearer header and the same three-way handling of the
    ''' response as the single-request lookup.
    ''' </summary>
    Public Function dienstROB_EF_GetServiceRequests_V2() As ROB_Result(Of ROB_ServiceRequests_Result)
        Dim resultaat As New ROB_Result(Of ROB_ServiceRequests_Result)

        Dim client = New RestSharp.RestClient($"{BaseUrl}/v2/servicerequests")
        client.Timeout = c_TimeOut
        Dim oRestrequest = New RestRequest(Method.[GET])
        oRestrequest.AddHeader("Authorization", $"Bearer {ROB_Bearer}")

        Try
            ' The outcome is classified in the same order as the single lookup: transport error,
            ' then an "errors" substring, then the data model.
            Dim aResponse As IRestResponse = client.Execute(oRestrequest)
            If Not String.IsNullOrEmpty(aResponse.ErrorMessage) Then
                resultaat.ErrorMessage = aResponse.ErrorMessage
            ElseIf aResponse.Content?.Contains("errors") Then
                resultaat.ROB_ErrorResponse = JsonConvert.DeserializeObject(Of ROB_ErrorResponse)(aResponse.Content)
            Else
                resultaat.Data = JsonConvert.DeserializeObject(Of ROB_ServiceRequests_Result)(aResponse.Content)
            End If
        Catch ex As Exception
            resultaat.ErrorMessage = ex.Message
        End Try
        Return resultaat
    End Function

#End Region


#Region "RobApi_V2 Service Add Request - Create a new draft service request. DMS ref is workOrderNumber."

    ''' <summary>
    ''' Creates a service request in draft status. The work order number is sent as the
    ''' appointment's workOrderNumber, and the odometer reading is carried as the value of one fixed
    ''' component. datum becomes workshopDate and is converted to UTC on serialization.
    ''' </summary>
    Public Function dienstROB_EF_AddDraftServiceRequest_V2(werkordernr As String, kenteken As String, meldcode As String, tellerstand As Integer, datum As Date, duurInDagen As Integer, Optional opmerking As String = "") As ROB_Result(Of ROB_ServiceAddRequest_Result)
        Dim resultaat As New ROB_Result(Of ROB_ServiceAddRequest_Result)
        Dim data As New ROB_ServiceAddRequest
        data.status = "draft"
        ' With no remark, remarks stays Nothing and is left out of the JSON by the serializer
        ' settings below.
        If Not String.IsNullOrEmpty(opmerking) Then
            data.remarks = New ROB_ServiceAddRequest.cRemarks With {.supplier = opmerking}
        End If
        data.supplierId = ROB_Klantnummer
        ' The plate is normalized to upper case without dashes, so "ab-12-cd" is sent as "AB12CD".
        ' meldcode is sent unchanged as PartialVin.
        data.vehicle = New ROB_ServiceAddRequest.cVehicle With {.LicensePlate = kenteken.ToUpper.Replace("-", ""), .PartialVin = meldcode}
        data.appointment = New ROB_ServiceAddRequest.cAppointment With {.estimatedDurationInDays = duurInDagen, .workOrderNumber = werkordernr, .workshopDate = datum, .contact = New ROB_ServiceAddRequest.Contact With {.name = ROB_Contactpersoon, .phone = ROB_ContactTelefoonnummer}}
        ' The duration always goes into the appointment, but is set at the top level only when it
        ' is positive. Zero or negative values leave that field at its default.
        If duurInDagen > 0 Then data.estimatedDurationInDays = duurInDagen
        data.Components = New List(Of ROB_ServiceAddRequest.cComponent)
        ' A single component with a fixed id and fixed codes. tellerstand 123456 is sent as the
        ' string "123456".
        data.Components.Add(New ROB_ServiceAddRequest.cComponent With {.Id = "0f000000-0000-0000-0000-000000000001", .Rob = New ROB_ServiceAddRequest.Rob With {.Code = "5401"}, .Operation = New ROB_ServiceAddRequest.Operation With {.Code = "19"}, .Reason = New ROB_ServiceAddRequest.Reason With {.Code = "99"}, .Value = tellerstand.ToString})

        Dim client = New RestSharp.RestClient($"{BaseUrl}/v2/servicerequests")
        client.Timeout = c_TimeOut

        Dim oRestrequest = New RestRequest(Method.[POST])
        ' Declares the body as JSON. The serialized payload itself is attached by AddParameter
        ' below.
        oRestrequest.AddHeader("Content-Type", "application/json")
        oRestrequest.AddHeader("Authorization", $"Bearer {ROB_Bearer}")
        ' DateTimeZoneHandling.Utc converts dates to UTC before writing them.
        ' NullValueHandling.Ignore drops every property that is Nothing, so unset optional parts
        ' are omitted rather than sent as null.
        Dim serializedAddRequest = JsonConvert.SerializeObject(data, New JsonSerializerSettings() With {.DateTimeZoneHandling = Newtonsoft.Json.DateTimeZoneHandling.Utc,
                                                                                                        .NullValueHandling = NullValueHandling.Ignore})
        ' With ParameterType.RequestBody, the first argument is used as the content type and the
        ' JSON string becomes the raw POST body.
        oRestrequest.AddParameter("application/json", serializedAddRequest, RestSharp.ParameterType.RequestBody)

        Try
            ' The response is classified in the same order as the GET methods. On success, Data
            ' holds the created request as parsed from the body.
            Dim aResponse As IRestResponse = client.Execute(oRestrequest)
            If Not String.IsNullOrEmpty(aResponse.ErrorMessage) Then
                resultaat.ErrorMessage = aResponse.ErrorMessage
            ElseIf aResponse.Content?.Contains("errors") Then
                resultaat.ROB_ErrorResponse = JsonConvert.DeserializeObject(Of ROB_ErrorResponse)(aResponse.Content)
            Else
                resultaat.Data = JsonConvert.DeserializeObject(Of ROB_ServiceAddRequest_Result)(aResponse.Content)
            End If
        Catch ex As Exception
            resultaat.ErrorMessage = ex.Message
        End Try
        Return resultaat
    End Function

#End Region


#End Region


End Class
