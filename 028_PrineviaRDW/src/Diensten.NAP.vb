' Registers an odometer reading and requests a NAP determination through SOAP clients for the RDC
' and VWE providers. Each public service method follows the same steps: it copies data.Aanvraag
' into a provider request, adds security headers, runs the call through
' Threader.ThreadedFunctionBlocking, and maps the response back into data.Antwoord and a Result.
' The private VWEClient* builders fill in the reseller and end-user authentication block that VWE
' requests carry. The CheckVWEAntwoord* helpers turn VWE login or transaction errors into
' exceptions. Exceptions are passed to HandleException, and each SOAP client is disposed in a
' Finally block once its headers were added.
Imports Prinevia.Generic
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Newtonsoft.Json

Imports Ari = Prinevia.RDW


Partial Public Class Diensten
    ''' <summary>
    ''' Reseller credentials used by all three VWEClient* builders. They always fill the reseller
    ''' block, and in TestModus they also replace the end-user identity.
    ''' </summary>
    Private Const VWEResellerNr As String = "<reseller-nr>"
    Private Const VWEResellerUser As String = "<reseller-user>"
    Private Const VWEResellerPassword As String = "<reseller-password>"

    ''' <summary>
    ''' Builds the VWE client block for the EKIAPK namespace: authentication (reseller plus end
    ''' user), a session and a reference. The result is ready to attach to a request's client field.
    ''' </summary>
    Private Function VWEClientEKIAPK(enduserUsername As String, enduserPassword As String, enduserNr As String, Optional ByVal sessionKey As String = "") As VWE.EKIAPK.cClient
        Dim client = New VWE.EKIAPK.cClient
        Dim authenticatie = New VWE.EKIAPK.cAuthenticatie
        Dim reseller = New VWE.EKIAPK.cReseller
        Dim enduser = New VWE.EKIAPK.cEindgebruiker

        reseller.inlognaam = VWEResellerUser
        reseller.klantnummer = VWEResellerNr
        reseller.wachtwoord = VWEResellerPassword

        enduser.inlognaam = enduserUsername
        enduser.klantnummer = enduserNr
        enduser.wachtwoord = enduserPassword

        ' In TestModus the caller's end-user arguments are overwritten, so the request
        ' authenticates with the reseller identity and a fixed easykeycode.
        If Me.TestModus Then
            enduser.inlognaam = VWEResellerUser
            enduser.klantnummer = VWEResellerNr
            enduser.wachtwoord = VWEResellerPassword
            enduser.easykeycode = "000000"
        End If

        authenticatie.reseller = reseller
        authenticatie.eindgebruiker = enduser

        client.authenticatie = authenticatie

        ' sessie is never left Nothing. An empty sessionKey (the default) gives a cSessie without
        ' a key, and any other value is copied into sessionkey.
        If sessionKey <> "" Then client.sessie = New VWE.EKIAPK.cSessie With {.sessionkey = sessionKey} Else client.sessie = New VWE.EKIAPK.cSessie

        ' The reference is the last six characters of the current tick count as text. For example,
        ' ticks 638412345678901234 give "901234", so two calls within the same tick get the same
        ' reference.
        client.referentie = New VWE.EKIAPK.cClientReferentie With {.info = Right(Now.Ticks.ToString, 6)}

        Return client
    End Function


    ''' <summary>
    ''' Same construction as VWEClientEKIAPK but with RV namespace types. The generated types of
    ''' different namespaces cannot be swapped, so any change to the authentication rules has to be
    ''' repeated in the EKIAPK, RV and NAP builders.
    ''' </summary>
    Private Function VWEClientRV(enduserUsername As String, enduserPassword As String, enduserNr As String, Optional ByVal sessionKey As String = "") As VWE.RV.cClient
        Dim client = New VWE.RV.cClient
        Dim authenticatie = New VWE.RV.cAuthenticatie
        Dim reseller = New VWE.RV.cReseller
        Dim enduser = New VWE.RV.cEindgebruiker

        reseller.inlognaam = VWEResellerUser
        reseller.klantnummer = VWEResellerNr
        reseller.wachtwoord = VWEResellerPassword

        enduser.inlognaam = enduserUsername
        enduser.klantnummer = enduserNr
        enduser.wachtwoord = enduserPassword

        If Me.TestModus Then
            enduser.inlognaam = VWEResellerUser
            enduser.klantnummer = VWEResellerNr
            enduser.wachtwoord = VWEResellerPassword
            enduser.easykeycode = "000000"
        End If

        authenticatie.reseller = reseller
        authenticatie.eindgebruiker = enduser

        client.authenticatie = authenticatie

        If sessionKey <> "" Then client.sessie = New VWE.RV.cSessie With {.sessionkey = sessionKey} Else client.sessie = New VWE.RV.cSessie

        client.referentie = New VWE.RV.cClientReferentie With {.info = Right(Now.Ticks.ToString, 6)}

        Return client
    End Function

    ''' <summary>
    ''' Returns True or throws; the shown code has no path that returns False. A missing loginResult
    ''' or a missing transactie counts as no error. The exception text is "code: message", so the
    ''' caller's Catch sees the provider's own reason.
    ''' </summary>
    Private Function CheckVWEAntwoordNAP(ByRef loginResult As VWE.NAP.cLoginResult, ByRef transactie As VWE.NAP.cTransactieOutput) As Boolean
        Dim ok = False
        ' The login check runs first, so a failed login throws even when the transaction status
        ' would have been "00".
        If loginResult IsNot Nothing AndAlso loginResult.code <> 0 Then
            Throw New Exception(loginResult.code.ToString & ": " & loginResult.melding)
        End If

        If transactie Is Nothing Then
            ok = True
        Else
            ' statuscode is compared as text, so only exactly "00" passes; "0" or " 00" would
            ' throw.
            If transactie.statuscode <> "00" Then
                Throw New Exception(transactie.statuscode & ": " & transactie.kortemelding)
            Else
                ok = True
            End If
        End If

        Return ok
    End Function


    ''' <summary>
    ''' Registers a kilometer reading. data is updated in place through data.Antwoord. resultaat
    ''' starts as a failed Result, so a provider value not handled by the Select returns failure
    ''' with no call made. Errors inside a call are reported with ErrorCodes.DienstOpvraag plus the
    ''' request XML. Errors before that, such as while building the request, reach the outer Catch
    ''' with ErrorCodes.Dienst and no client.
    ''' </summary>
    Public Function dienstNAP_opvoerenKilometerstand(ByRef data As dataNAP_opvoerenKilometerstand, provider As RDW_Provider, username As String, password As String) As Ari.Diensten.Result
        Dim resultaat = New Result(False)
        Try
            Select Case provider
                Case RDW_Provider.RDC
                    Dim rdcAanvraag As New Rdc.NAP.opvoerenKilometerstand
                    With data.Aanvraag
                        rdcAanvraag.RDCNummer = .RDCNummer
                        rdcAanvraag.AanvragenEPas = .AanvragenEPas
                        rdcAanvraag.EPasEmailAdres = .EPasEmailAdres
                        rdcAanvraag.Kenteken = .Kenteken
                        rdcAanvraag.Kilometerstand = .Kilometerstand
                    End With

                    Dim client As New Rdc.NAP.NAPFACADE
                    ' The call runs only when AddSecurityHeaders reports success; otherwise its
                    ' Result is returned unchanged and no client is disposed.
                    resultaat = Me.AddSecurityHeaders(client, username, password, provider, "", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Try
                                ' ThreadedFunctionBlocking invokes the client method with the
                                ' argument array and waits for it. The Object it returns is cast
                                ' with CType, so a wrong response type throws and lands in the
                                ' inner Catch.
                                Dim threadHelper As New Threader
                                Dim antwoord As Rdc.NAP.opvoerenKilometerstandAntw =
                                    CType(threadHelper.ThreadedFunctionBlocking(AddressOf client.opvoerenKilometerstand, New Object() {rdcAanvraag}), Rdc.NAP.opvoerenKilometerstandAntw)
                                If antwoord IsNot Nothing Then
                                    With data.Antwoord
                                        .RDCNummer = antwoord.RDCNummer
                                        .EPasEmailAdres = antwoord.EPasEmailAdres
                                        .EPasNummer = antwoord.EPasNummer
                                        ' Nested response parts are copied only when present, into
                                        ' the existing sub-objects of data.Antwoord; when a part
                                        ' is absent, those sub-objects keep their previous values.
                                        If antwoord.InvoerKilometerRegistratie IsNot Nothing Then
                                            .InvoerKilometerRegistratie.DatumMutatie = antwoord.InvoerKilometerRegistratie.DatumMutatie
                                            .InvoerKilometerRegistratie.EigenStand = antwoord.InvoerKilometerRegistratie.EigenStand
                                            .InvoerKilometerRegistratie.KilometerStand = antwoord.InvoerKilometerRegistratie.KilometerStand
                                            .InvoerKilometerRegistratie.Tellervervanging = antwoord.InvoerKilometerRegistratie.Tellervervanging
                                        End If
                                        .Kenteken = antwoord.Kenteken
                                        If antwoord.KilometerRegistraties IsNot Nothing Then
                                            ' History rows are appended, and the list is not
                                            ' cleared first, so reusing the same data object for a
                                            ' second call adds to the earlier rows.
                                            For Each kr In antwoord.KilometerRegistraties
                                                Dim rdw_kr = New RDW_KilometerRegistratie
                                                rdw_kr.DatumMutatie = kr.DatumMutatie
                                                rdw_kr.EigenStand = kr.EigenStand
                                                rdw_kr.KilometerStand = kr.KilometerStand
                                                rdw_kr.Tellervervanging = kr.Tellervervanging
                                                .KilometerRegistraties.Add(rdw_kr)
                                            Next
                                        End If
                                        .ReturnCode = antwoord.ReturnCode
                                        .Trendbreuk = antwoord.Trendbreuk
                                        If antwoord.Voertuig IsNot Nothing Then
                                            .Voertuig.Bouwjaar = antwoord.Voertuig.Bouwjaar
                                            .Voertuig.brandstofcode = antwoord.Voertuig.Brandstofcode
                                            .Voertuig.DatumEersteInschrijving = antwoord.Voertuig.DatumEersteInschrijving
                                            .Voertuig.DatumVervalAPK = antwoord.Voertuig.DatumVervalAPK
                                            .Voertuig.Merk = antwoord.Voertuig.Merk
                                            .Voertuig.Model = antwoord.Voertuig.Model
                                            ' Tellersoort is copied only when its Specified flag
                                            ' is set, following the XmlSerializer pattern for
                                            ' optional value-type elements.
                                            If antwoord.Voertuig.TellersoortSpecified Then .Voertuig.Tellersoort = antwoord.Voertuig.Tellersoort
                                            .Voertuig.Uitvoering = antwoord.Voertuig.Uitvoering
                                            .Voertuig.WijzeInvoer = antwoord.Voertuig.WijzeInvoer
                                        End If
                                        .AlleVelden = CreatePropertyList(antwoord, provider, Nothing, True, "", True)

                                        'Succes of falen kenmerken
                                        resultaat = New Result(False)
                                        ' ToUpper makes the match case-insensitive, so "i02" still
                                        ' counts as success. A Nothing ReturnCode throws here and
                                        ' is handled by the inner Catch.
                                        Dim rv = .ReturnCode.ToUpper
                                        Select Case rv
                                            Case "F00"
                                                .ReturnMessage = "Kilometerstand akkoord"
                                                resultaat.OK = True
                                            Case "F02"
                                                .ReturnMessage = "Kilometerstand mag niet kleiner of gelijk aan nul zijn"
                                            Case "F06"
                                                .ReturnMessage = "De kilometerstand mag niet afgerond zijn"
                                            Case "F08"
                                                .ReturnMessage = "De opgegeven kilometerstand is te hoog voor de soort teller"
                                            Case "I02"
                                                .ReturnMessage = "Uw registratie heeft een trendbreuk veroorzaakt"
                                                resultaat.OK = True
                                            Case "I04"
                                                .ReturnMessage = "De datum van de kilometerstand komt al voor in de historie"
                                            Case "I07"
                                                .ReturnMessage = "Uw registratie heeft een trendbreuk veroorzaakt"
                                                resultaat.OK = True
                                            Case "S02"
                                                .ReturnMessage = "Van het opgegeven kenteken zijn geen gegevens bekend"
                                            Case "X01"
                                                .ReturnMessage = "Deelnemer heeft geen geldig abonnement voor deze operatie"
                                            Case "X06"
                                                .ReturnMessage = "Er zijn teveel kilometerstanden geregistreerd"
                                            Case "X07"
                                                .ReturnMessage = "De status van dit voertuig is ongeldig"
                                            Case "X09"
                                                .ReturnMessage = "Dit voertuig heeft de status gestolen"
                                            Case "X10"
                                                .ReturnMessage = "Dit voertuig wacht op keuring"
                                            Case "Z01"
                                                .ReturnMessage = "Systeemfout"
                                            Case "Z02"
                                                .ReturnMessage = "Systeemfout"
                                        End Select
                                        ' For an unlisted code ReturnMessage is not assigned in
                                        ' this Select, so the message combines the code with
                                        ' whatever text was already there. F02 gives "F02 -
                                        ' Kilometerstand mag niet kleiner of gelijk aan nul zijn".
                                        resultaat.Message = .ReturnCode & " - " & .ReturnMessage

                                        ' Putting the status row at index 0 makes it the first
                                        ' entry of the field list built just above.
                                        .AlleVelden.Insert(0, New PropertyList("Status", .ReturnMessage))
                                    End With
                                Else
                                    ' An empty response is reported as a SOAP error rather than as
                                    ' an exception.
                                    resultaat.OK = False
                                    resultaat.Message = "Geen antwoord ontvangen."
                                    resultaat.Code = Ari.Diensten.Result.ErrorCodes.SOAP
                                End If
                            Catch ex As Exception
                                ' HandleException receives the live client and the request
                                ' serialized with ToXML, and its Result replaces resultaat.
                                resultaat = Me.HandleException(ex, client, Ari.Diensten.Result.ErrorCodes.DienstOpvraag, RDW_Dienst.NAP_opvoerenKilometerstand, ToXML(rdcAanvraag))
                            End Try
                        Finally
                            ' Disposal runs whether the call succeeded, returned nothing or threw.
                            client.Dispose()
                            client = Nothing
                        End Try
                    End If
                Case RDW_Provider.VWE
                    ' The VWE request carries an empty NAP password and takes its identity from
                    ' the client block. CInt rounds halves to even, so 12345.5 becomes 12346. A
                    ' value that cannot be converted throws before the inner Try and is reported
                    ' with ErrorCodes.Dienst.
                    Dim vweAanvraag = New VWE.NAP.OpvoerenKMStandIn
                    With data.Aanvraag
                        Dim napIn = New VWE.NAP.NAPOpvoerenKMstandIn
                        Dim voertuigIn = New VWE.NAP.VoertuigIn
                        napIn.wachtwoord = ""
                        voertuigIn.kenteken = .Kenteken
                        voertuigIn.kilometerstand = CInt(.Kilometerstand)
                        vweAanvraag.nap = napIn
                        vweAanvraag.voertuig = voertuigIn
                        ' The caller's username and password become the end-user login, and
                        ' RDCNummer becomes the end-user customer number, unless TestModus
                        ' overrides them.
                        vweAanvraag.client = Me.VWEClientNAP(username, password, .RDCNummer, "")
                    End With

                    Dim client As New VWE.NAP.wsNAP
                    ' Unlike the RDC branch, this passes "RDW Diensten" as the fifth argument of
                    ' AddSecurityHeaders.
                    resultaat = Me.AddSecurityHeaders(client, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Try
                                Dim threadHelper As New Threader
                                Dim antwoord As VWE.NAP.OpvoerenKMStandOut =
                                    CType(threadHelper.ThreadedFunctionBlocking(AddressOf client.OpvoerenKMStand, New Object() {vweAanvraag}), VWE.NAP.OpvoerenKMStandOut)
                                ' AndAlso ensures the check runs only on a non-null response.
                                ' Because CheckVWEAntwoordNAP throws on any error, the Else below
                                ' is reached only when the response is Nothing; provider errors go
                                ' to the Catch instead.
                                If antwoord IsNot Nothing AndAlso Me.CheckVWEAntwoordNAP(antwoord.loginresult, antwoord.transactie) Then
                                    With data.Antwoord
                                        ' The customer number is read back from the client block
                                        ' echoed in the response. The e-pass fields are set to
                                        ' empty strings in this branch.
                                        .RDCNummer = antwoord.client.authenticatie.eindgebruiker.klantnummer
                                        .EPasEmailAdres = ""
                                        .EPasNummer = ""
                                        If antwoord.voertuig IsNot Nothing Then .Kenteken = antwoord.voertuig.kenteken

                                        ' History is read only when the reported count is
                                        ' positive. EigenStand is always False for these rows, and
                                        ' each numeric kmstand is converted to text with CStr.
                                        If antwoord.nap.aantalkilometerstanden > 0 Then
                                            For Each kmStand In antwoord.nap.kilometerhistorie
                                                Dim rdw_kr = New RDW_KilometerRegistratie
                                                rdw_kr.DatumMutatie = kmStand.datum
                                                rdw_kr.EigenStand = False
                                                rdw_kr.KilometerStand = CStr(kmStand.kmstand)
                                                rdw_kr.Tellervervanging = kmStand.vervangenteller
                                                .KilometerRegistraties.Add(rdw_kr)
                                            Next
                                        End If

                                        ' ReturnCode becomes the text "True" instead of a provider
                                        ' code. No ReturnMessage or Status row is added, and
                                        ' resultaat.Message keeps the value from
                                        ' AddSecurityHeaders.
                                        .ReturnCode = CStr(True)
                                        .Trendbreuk = antwoord.nap.trendbreukaanwezig

                                        ' Only build year, first registration date, make and model
                                        ' are mapped from the VWE vehicle; other Voertuig fields
                                        ' are not changed by this branch.
                                        If antwoord.voertuig IsNot Nothing Then
                                            .Voertuig.Bouwjaar = CStr(antwoord.voertuig.bouwjaar)
                                            .Voertuig.DatumEersteInschrijving = antwoord.voertuig.datumdeel1
                                            .Voertuig.Merk = antwoord.voertuig.merk
                                            .Voertuig.Model = antwoord.voertuig.modeltype
                                        End If

                                        .AlleVelden = CreatePropertyList(antwoord, provider, Nothing, True, "", True)
                                    End With
                                    resultaat.OK = True
                                Else
                                    resultaat.OK = False
                                    resultaat.Message = "Geen antwoord ontvangen."
                                    resultaat.Code = Ari.Diensten.Result.ErrorCodes.SOAP
                                End If
                            Catch ex As Exception
                                resultaat = Me.HandleException(ex, client, Ari.Diensten.Result.ErrorCodes.DienstOpvraag, RDW_Dienst.NAP_opvoerenKilometerstand, ToXML(vweAanvraag))
                            End Try
                        Finally
                            client.Dispose()
                            client = Nothing
                        End Try
                    End If
            End Select
        Catch ex As Exception
            resultaat = Me.HandleException(ex, Nothing, Ari.Diensten.Result.ErrorCodes.Dienst, RDW_Dienst.NAP_opvoerenKilometerstand, "")
        End Try
        Return resultaat
    End Function

    ''' <summary>
    ''' Requests a NAP determination. Only the RDC case exists, so any other provider returns the
    ''' initial failed Result with no message. Any non-null response counts as success; NAPStatus is
    ''' copied without interpretation.
    ''' </summary>
    Public Function dienstNAP_opvragenNAPBepaling(ByRef data As dataNAP_opvragenNAPBepaling, provider As RDW_Provider, username As String, password As String) As Ari.Diensten.Result
        Dim resultaat = New Result(False)
        Try
            Select Case provider
                Case RDW_Provider.RDC
                    Dim rdcAanvraag As New Rdc.NAPCheck.opvragenNAPBepaling
                    With data.Aanvraag
                        rdcAanvraag.Kenteken = .Kenteken
                        rdcAanvraag.Kilometerstand = .Kilometerstand
                    End With

                    Dim client As New Rdc.NAPCheck.NAPCONSUMENTFACADE
                    resultaat = Me.AddSecurityHeaders(client, username, password, provider, "", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Try
                                Dim threadHelper As New Threader
                                Dim antwoord As Rdc.NAPCheck.opvragenNAPBepalingAntw =
                                    CType(threadHelper.ThreadedFunctionBlocking(AddressOf client.opvragenNAPBepaling, New Object() {rdcAanvraag}), Rdc.NAPCheck.opvragenNAPBepalingAntw)
                                If antwoord IsNot Nothing Then
                                    With data.Antwoord
                                        .Bouwjaar = antwoord.Bouwjaar
                                        .Kenteken = antwoord.Kenteken
                                        .Kilometerstand = antwoord.Kilometerstand
                                        .Merk = antwoord.Merk
                                        .Model = antwoord.Model
                                        .NAPStatus = antwoord.NAPStatus
                                        ' Tellersoort follows the same Specified-flag rule as in
                                        ' the kilometer registration.
                                        If antwoord.TellersoortSpecified Then .Tellersoort = antwoord.Tellersoort
                                        .Uitvoering = antwoord.Uitvoering
                                        .AlleVelden = CreatePropertyList(antwoord, provider, Nothing, True, "", True)
                                    End With
                                    resultaat.OK = True
                                Else
                                    resultaat.OK = False
                                    resultaat.Message = "Geen antwoord ontvangen."
                                    resultaat.Code = Ari.Diensten.Result.ErrorCodes.SOAP
                                End If
                            Catch ex As Exception
                                resultaat = Me.HandleException(ex, client, Ari.Diensten.Result.ErrorCodes.DienstOpvraag, RDW_Dienst.NAPCheck_opvragenNAPBepaling, ToXML(rdcAanvraag))
                            End Try
                        Finally
                            client.Dispose()
                            client = Nothing
                        End Try
                    End If
            End Select
        Catch ex As Exception
            resultaat = Me.HandleException(ex, Nothing, Ari.Diensten.Result.ErrorCodes.Dienst, RDW_Dienst.NAPCheck_opvragenNAPBepaling, "")
        End Try
        Return resultaat
    End Function


    ''' <summary>
    ''' Builds the client block used by the VWE branch of dienstNAP_opvoerenKilometerstand. The
    ''' reseller block, the TestModus override, the session handling and the six-character tick
    ''' reference work as in VWEClientEKIAPK.
    ''' </summary>
    Private Function VWEClientNAP(enduserUsername As String, enduserPassword As String, enduserNr As String, Optional ByVal sessionKey As String = "") As VWE.NAP.cClient
        Dim client = New VWE.NAP.cClient
        Dim authenticatie = New VWE.NAP.cAuthenticatie
        Dim reseller = New VWE.NAP.cReseller
        Dim enduser = New VWE.NAP.cEindgebruiker

        reseller.inlognaam = VWEResellerUser
        reseller.klantnummer = VWEResellerNr
        reseller.wachtwoord = VWEResellerPassword

        enduser.inlognaam = enduserUsername
        enduser.klantnummer = enduserNr
        enduser.wachtwoord = enduserPassword

        If Me.TestModus Then
            enduser.inlognaam = VWEResellerUser
            enduser.klantnummer = VWEResellerNr
            enduser.wachtwoord = VWEResellerPassword
            enduser.easykeycode = "000000"
        End If

        authenticatie.reseller = reseller
        authenticatie.eindgebruiker = enduser

        client.authenticatie = authenticatie

        If sessionKey <> "" Then client.sessie = New VWE.NAP.cSessie With {.sessionkey = sessionKey} Else client.sessie = New VWE.NAP.cSessie

        client.referentie = New VWE.NAP.cClientReferentie With {.info = Right(Now.Ticks.ToString, 6)}

        Return client
    End Function


    ''' <summary>
    ''' Applies the same rules as CheckVWEAntwoordNAP to the OKR types: a non-zero login code or a
    ''' statuscode other than "00" throws, and otherwise it returns True. The message text comes
    ''' from melding rather than kortemelding.
    ''' </summary>
    Private Function CheckVWEAntwoordOKR(ByRef loginResult As VWE.OKR.cLoginResult, ByRef transactie As VWE.OKR.TransactieData) As Boolean
        Dim ok = False
        If loginResult IsNot Nothing AndAlso loginResult.code <> 0 Then
            Throw New Exception(loginResult.code.ToString & ": " & loginResult.melding)
        End If

        If transactie Is Nothing Then
            ok = True
        Else
            If transactie.statuscode <> "00" Then
                Throw New Exception(transactie.statuscode & ": " & transactie.melding)
            Else
                ok = True
            End If
        End If

        Return ok
    End Function

End Class
