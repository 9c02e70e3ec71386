' Two operations fetch data from one of three remote services, chosen by the provider argument
' (RDC, VWE or A2SP), and copy the reply into the caller's data object. Every branch follows the
' same path: build the request from data.Aanvraag, create the service proxy, attach the
' credentials with AddSecurityHeaders, run the call through a blocking threader, map the reply
' into data.Antwoord with a full property list in AlleVelden, and dispose the proxy. The outcome
' comes back as a Result whose OK, Message and Code each branch sets. Exceptions become a Result
' through HandleException: a per-call code inside a branch, a general code outside it.
#Region "Imports"


Imports Prinevia.Common

Imports Prinevia.Generic
Imports Prinevia.Generic.MainLib
Imports Prinevia.RDW.RDC.ZakerHelper

Imports RestSharp
Imports RestSharp.Authenticators


#End Region

Partial Public Class Diensten
    Inherits System.Web.Services.WebService

    ''' <summary>
    ''' Fetches a report for the vehicle and transaction given in data.Aanvraag and writes the
    ''' decoded report and reply fields into data.Antwoord, which is why data is ByRef. A provider
    ''' value that matches none of the three cases skips every branch and returns the initial
    ''' Result(False) unchanged.
    ''' </summary>
    Public Function dienstEKIAPK_opvragenAPKrapport(ByRef data As dataEKIAPK_opvragenAPKrapport, _
                                                    ByVal provider As RDW_Provider, _
                                                    ByVal username As String, ByVal password As String) As Result

        ' The anonymous object exists so that the With parms block below can reach the credentials
        ' as .Username and .Password.
        Dim parms As New With {.Username = username, .Password = password}
        ' Starts as failed. Each branch replaces it with the AddSecurityHeaders result, so a
        ' failed header setup is returned as is and the service is never called.
        Dim rc As New Result(False)

        Try

            With parms

                Select Case provider

                    Case RDW_Provider.RDC
                        Dim oInput As New RDC.EKIAPK.opvragenAPKrapport()
                        With data.Aanvraag
                            oInput.Kenteken = .Kenteken
                            oInput.KINummerMelding = .KINummerMelding
                            ' With the Specified flags False, the XML serializer leaves the
                            ' melding date and time out of the request, so those fields are not
                            ' sent.
                            oInput.MeldingsdatumKeuringsinstantieSpecified = False
                            oInput.MeldingstijdKeuringsinstantieSpecified = False
                            oInput.RDCNummer = .RDCNummer
                            ' The local enum is converted to the RDC enum through its underlying
                            ' value, so the two enums must keep matching numbers.
                            oInput.SoortErkenningKeuringsinstantie = CType(.SoortErkenningKeuringsinstantie, RDC.EKIAPK.SoortErkenningKeuringsinstantie)
                            oInput.TransactiecodeErkenning = .TransactiecodeErkenning
                        End With

                        Dim oServiceEKIAPK As New RDC.EKIAPK.EKI()
                        ' The first With is parms again here, so .Username and .Password are the
                        ' method's credentials.
                        rc = AddSecurityHeaders(oServiceEKIAPK, .Username, .Password, provider, "RDW Diensten", Nothing)

                        If rc.ToBoolean() Then
                            Try
                                Dim oThreaderEKIAPK As New Threader()
                                ' The threader runs the proxy method with oInput and blocks until
                                ' it returns the reply, or Nothing if no reply comes.
                                Dim oResult As RDC.EKIAPK.opvragenAPKrapportAntw = _
                                    oThreaderEKIAPK.ThreadedFunctionBlocking( _
                                        AddressOf oServiceEKIAPK.opvragenAPKrapport, oInput)

                                If oResult IsNot Nothing Then
                                    With data.Antwoord
                                        ' The report arrives Base64-encoded and is stored decoded.
                                        .APKrapport = Base64Decode(oResult.APKrapport)
                                        .Kenteken = oResult.Kenteken
                                        .KINummerMelding = oResult.KINummerMelding
                                        .MeldingsdatumKeuringsinstantie = oResult.MeldingsdatumKeuringsinstantie
                                        .MeldingstijdKeuringsinstantie = oResult.MeldingstijdKeuringsinstantie
                                        .RDCNummer = oResult.RDCNummer
                                        .SoortErkenningKeuringsinstantie = CType(oResult.SoortErkenningKeuringsinstantie, RDW_SoortErkenningKeuringsinstantie)
                                        .RDWMelding = oResult.RDWMelding
                                        ' AlleVelden receives a property list built from the whole
                                        ' reply object, so fields that are not mapped one by one
                                        ' above still reach the caller.
                                        .AlleVelden = CreatePropertyList(oResult, provider, Nothing, True, "", True)
                                    End With

                                    rc.OK = True
                                Else
                                    rc.OK = False
                                    rc.Message = "Geen antwoord ontvangen."
                                    rc.Code = Result.ErrorCodes.SOAP
                                End If

                            Catch exc As Exception
                                ' The serialized request goes along with the error code for this
                                ' call, so the failing input is kept with the error.
                                rc = HandleException(exc, oServiceEKIAPK, _
                                                     Result.ErrorCodes.DienstOpvraag, _
                                                     RDW_Dienst.EKIAPK_opvragenAPKrapport, _
                                                     ToXML(oInput))
                            Finally
                                ' Finally disposes the proxy whether the call succeeded, returned
                                ' Nothing or threw.
                                oServiceEKIAPK.Dispose()
                                oServiceEKIAPK = Nothing
                            End Try
                        End If

                    Case RDW_Provider.VWE
                        ' The VWE request nests a query object inside an input object that also
                        ' carries the client credentials block.
                        Dim oInput As New VWE.EKIAPK.cAPK_XMLInOpvragenKeuringsrapport
                        Dim oOpvragen As New VWE.EKIAPK.cOpvragenKeuringsrapport

                        With data.Aanvraag
                            oOpvragen.kenteken = .Kenteken
                            ' The VWE reference field is filled from TransactiecodeErkenning.
                            oOpvragen.referentieidhen = .TransactiecodeErkenning
                            oOpvragen.istestkeuringsrapport = False

                            ' Inside With data.Aanvraag the leading dot refers to the request, so
                            ' the credentials must be named through parms explicitly; .RDCNummer
                            ' here is the request's number.
                            oInput.client = VWEClientEKIAPK(parms.Username, parms.Password, .RDCNummer, "")

                            oInput.opvragenkeuringsrapport = oOpvragen
                        End With

                        Dim oServiceEKIAPK As New VWE.EKIAPK.wsAPK()
                        rc = AddSecurityHeaders(oServiceEKIAPK, .Username, .Password, provider, "RDW Diensten", Nothing)

                        If rc.ToBoolean() Then
                            Try
                                Dim oThreaderEKIAPK As New Threader()
                                Dim oResult As VWE.EKIAPK.cAPK_XMLOutOpvragenKeuringsrapport = _
                                    oThreaderEKIAPK.ThreadedFunctionBlocking( _
                                        AddressOf oServiceEKIAPK.opvragenKeuringsrapport, oInput)

                                If oResult IsNot Nothing Then
                                    ' A reply that fails the login check on loginresult is
                                    ' reported the same way as no reply at all: SOAP code and the
                                    ' same message.
                                    If CheckVWEAntwoordEKIAPK(oResult.loginresult, Nothing) Then
                                        With data.Antwoord

                                            ' A transaction the service marks as not OK is thrown
                                            ' as an exception carrying the service's error text.
                                            ' The catch below turns it into a DienstOpvraag
                                            ' result, and none of the data.Antwoord fields have
                                            ' been written by then.
                                            If Not oResult.opvragenkeuringsrapportresult.transactieok Then
                                                Throw New Exception(oResult.opvragenkeuringsrapportresult.foutomschrijving)
                                            End If

                                            ' Only the decoded PDF report and the property list
                                            ' are mapped from the VWE reply; the other Antwoord
                                            ' fields keep the values they already had.
                                            .APKrapport = Base64Decode(oResult.pdfkeuringsrapport)

                                            .AlleVelden = CreatePropertyList(oResult, provider, Nothing, True, "", True)
                                        End With

                                        rc.OK = True
                                    Else
                                        rc.OK = False
                                        rc.Message = "Geen antwoord ontvangen."
                                        rc.Code = Result.ErrorCodes.SOAP
                                    End If
                                Else
                                    rc.OK = False
                                    rc.Message = "Geen antwoord ontvangen."
                                    rc.Code = Result.ErrorCodes.SOAP
                                End If

                            Catch exc As Exception
                                rc = HandleException(exc, oServiceEKIAPK, _
                                                     Result.ErrorCodes.DienstOpvraag, _
                                                     RDW_Dienst.EKIAPK_opvragenAPKrapport, _
                                                     ToXML(oInput))
                            Finally
                                oServiceEKIAPK.Dispose()
                                oServiceEKIAPK = Nothing
                            End Try
                        End If

                    Case RDW_Provider.A2SP
                        Dim oServiceEKIAPK As New RDW.A2SP.APK.Backend_ApkService()

                        ' The A2SP branch uses parms explicitly and builds no request object, so
                        ' its error handling below has no serialized input to pass.
                        rc = AddSecurityHeaders(oServiceEKIAPK, parms.Username, parms.Password, provider, "RDW Diensten", Nothing)

                        If rc.ToBoolean() Then
                            Try
                                Dim oAanvraag As dataEKIAPK_opvragenAPKrapport.aanvraagClass = data.Aanvraag

                                Dim sErkenningSoort As String = ""
                                ' The service takes the approval kind as a single letter: "z" only
                                ' for AZ, and "l" for every other value, including unknown ones.
                                If oAanvraag.SoortErkenningKeuringsinstantie = RDW_SoortErkenningKeuringsinstantie.AZ Then
                                    sErkenningSoort = "z"
                                Else
                                    sErkenningSoort = "l"
                                End If

                                Dim oResult As A2SP.APK.Backend_Apk_Result_AanvraagRapport
                                ' ThreaderV2 is typed to the reply class and sits in a Using
                                ' block, so it is disposed after the call. The lambda reads
                                ' oAanvraag and sErkenningSoort when it runs.
                                Using oThreaderEKIAPK As New ThreaderV2(Of RDW.A2SP.APK.Backend_Apk_Result_AanvraagRapport)()
                                    oResult = oThreaderEKIAPK.ThreadedFunctionBlocking(
                                               Function()
                                                   Return oServiceEKIAPK.aanvraagRapport(oAanvraag.Kenteken, oAanvraag.TransactiecodeErkenning, sErkenningSoort)
                                               End Function)

                                    If oResult IsNot Nothing Then

                                        With data.Antwoord
                                            .APKrapport = Base64Decode(oResult.rapport)

                                            ' The report and the property list are filled before
                                            ' the melding check, so a failed result still leaves
                                            ' the returned data in data.Antwoord.
                                            .AlleVelden = CreatePropertyList(oResult, provider, Nothing, True, "", True)

                                            ' The flag stays True unless a failing melding set the
                                            ' result, so OK is only switched on when no such
                                            ' melding came back.
                                            Dim bCheckMelding As Boolean = True
                                            If Not String.IsNullOrEmpty(oResult.meldingSoort) Then
                                                ' Only melding kinds "F" and "S" fail the call, with
                                                ' a message such as "F.123 - melding". Any other
                                                ' kind, or none, counts as success.
                                                If oResult.meldingSoort = "F" OrElse oResult.meldingSoort = "S" Then
                                                    rc.OK = False
                                                    rc.Message = String.Format("{0}.{1} - {2}", oResult.meldingSoort, oResult.meldingNummer, oResult.melding)
                                                    rc.Code = Result.ErrorCodes.DienstOpvraag
                                                    bCheckMelding = False
                                                End If
                                            End If

                                            If bCheckMelding Then
                                                rc.OK = True
                                            End If

                                        End With

                                    Else
                                        rc.OK = False
                                        rc.Message = "Geen antwoord ontvangen."
                                        rc.Code = Result.ErrorCodes.SOAP
                                    End If

                                End Using

                            Catch exc As Exception
                                ' An empty string is passed where the other providers pass the
                                ' serialized request, because this branch sends plain arguments.
                                rc = HandleException(exc, oServiceEKIAPK, _
                                          Result.ErrorCodes.DienstOpvraag, _
                                          RDW_Dienst.EKIAPK_opvragenAPKrapport, _
                                          "")
                            Finally
                                oServiceEKIAPK.Dispose()
                                oServiceEKIAPK = Nothing
                            End Try
                        End If

                End Select 'provider
            End With 'parms
        Catch exc As System.Exception
            ' This outer catch covers failures outside the inner Try blocks, such as building the
            ' request, the enum conversions or AddSecurityHeaders. It reports the general Dienst
            ' code and no service object.
            rc = HandleException(exc, Nothing, _
                 Result.ErrorCodes.Dienst, _
                 RDW_Dienst.EKIAPK_opvragenAPKrapport, _
                 "")

        End Try

        Return rc

    End Function

    ''' <summary>
    ''' Looks up an institution by its number and fills data.Antwoord with its name, address,
    ''' contact data and list of approvals. Each approval carries a cusum value, whether that value
    ''' is OK, and the approval kind and status. It follows the same provider dispatch and Result
    ''' handling as the report call above.
    ''' </summary>
    Public Function dienstEKIAPK_opvragenKeuringsinstantie(ByRef data As RDW.dataEKIAPK_opvragenKeuringsinstantie, ByVal provider As Prinevia.RDW.RDW_Provider, ByVal username As String, ByVal password As String) As Result
        Dim parms As New With {.Username = username, .Password = password}
        Dim rc As New Result(False)

        Try
            With parms
                Select Case provider
                    Case RDW_Provider.RDC
                        Dim oInput As New RDC.EKIAPK.opvragenKeuringsinstantie()
                        With data.Aanvraag
                            oInput.KINummer = .KINummer
                            oInput.RDCNummer = .RDCNummer
                        End With

                        Dim oServiceEKIAPK As New RDC.EKIAPK.EKI()
                        rc = AddSecurityHeaders(oServiceEKIAPK, .Username, .Password, provider, "RDW Diensten", Nothing)

                        If rc.ToBoolean() Then
                            Try
                                Dim oThreaderEKIAPK As New Threader()
                                Dim oResult As RDC.EKIAPK.opvragenKeuringsinstantieAntw = _
                                    oThreaderEKIAPK.ThreadedFunctionBlocking( _
                                        AddressOf oServiceEKIAPK.opvragenKeuringsinstantie, oInput)

                                If oResult IsNot Nothing Then
                                    With data.Antwoord

                                        ' The address is only copied when the reply has one;
                                        ' otherwise the Antwoord address keeps its existing
                                        ' values.
                                        If oResult.AdresKeuringsinstantie IsNot Nothing Then
                                            .AdresKeuringsinstantie.Huisnummer = FixDBNullString(oResult.AdresKeuringsinstantie.Huisnummer, "")
                                            .AdresKeuringsinstantie.HuisnummerToevoeging = FixDBNullString(oResult.AdresKeuringsinstantie.HuisnummerToevoeging, "")
                                            ' Each address part passes through FixDBNullString
                                            ' with a fallback argument: "NL" for the country code
                                            ' and an empty string for the rest.
                                            .AdresKeuringsinstantie.Landcode = FixDBNullString(oResult.AdresKeuringsinstantie.Landcode, "NL")
                                            .AdresKeuringsinstantie.Postcode = FixDBNullString(oResult.AdresKeuringsinstantie.Postcode, "")
                                            .AdresKeuringsinstantie.Straat = FixDBNullString(oResult.AdresKeuringsinstantie.Straat, "")
                                            .AdresKeuringsinstantie.Woonplaats = FixDBNullString(oResult.AdresKeuringsinstantie.Woonplaats, "")

                                            ' The Specified flag shows whether the serializer
                                            ' received this optional field; without it the
                                            ' Antwoord value is left as it is.
                                            If (oResult.AdresKeuringsinstantie.WoonwagenAanBoordVerwijzingSpecified) Then
                                                .AdresKeuringsinstantie.WoonwagenAanBoordVerwijzing = CType(oResult.AdresKeuringsinstantie.WoonwagenAanBoordVerwijzing, RDW_WoonwagenAanBoordVerwijzing)
                                            End If

                                        End If

                                        .KINummer = FixDBNullString(oResult.KINummer, "")
                                        .NaamKeuringsinstantie = FixDBNullString(oResult.NaamKeuringsinstantie, "")
                                        .RDCNummer = FixDBNullString(oResult.RDCNummer, "")
                                        .RDWMelding = FixDBNullString(oResult.RDWMelding, "")

                                        ' The numeric kind passes through FixDBNullDecimal with
                                        ' fallback 0 and is then converted with CInt, which rounds
                                        ' a fractional value to the nearest integer.
                                        .SoortKeuringsinstantie = CInt(FixDBNullDecimal(oResult.SoortKeuringsinstantie, 0D))
                                        .TelefoonnummerKeuringsinstantie = FixDBNullString(oResult.TelefoonnummerKeuringsinstantie, "")

                                        ' Approvals are appended to the existing Erkenningen list;
                                        ' nothing here clears it first, so entries already in
                                        ' data.Antwoord stay in front of the new ones.
                                        For Each oErkenning As RDC.EKIAPK.ErkenningenErkenning In oResult.Erkenningen
                                            Dim oRDWErkenning As New RDW_Erkenning()
                                            With oRDWErkenning
                                                .CusumstandKeuringsinstantie = FixDBNullDecimal(oErkenning.CusumstandKeuringsinstantie, 0D)

                                                ' The test ignores case: "G" or "g" marks the cusum
                                                ' status as not OK, while an empty value, Nothing or
                                                ' any other letter counts as OK.
                                                If Not (String.IsNullOrEmpty(oErkenning.StatusCusumstand)) AndAlso oErkenning.StatusCusumstand.ToUpper = "G" Then
                                                    .StatusCusumstandOK = False
                                                Else
                                                    .StatusCusumstandOK = True
                                                End If

                                                .SoortErkenningKeuringsinstantie = CType(oErkenning.SoortErkenningKeuringsinstantie, RDW_SoortErkenningKeuringsinstantie)
                                                .StatusErkenningKeuringsinstantie = CType(oErkenning.StatusErkenningKeuringsinstantie, RDW_StatusErkenningKeuringsinstantie)
                                                ' The RDC reply carries no workshop mark, so it is
                                                ' set to an empty string.
                                                .MerktekenWerkplaats = ""
                                            End With

                                            .Erkenningen.Add(oRDWErkenning)
                                        Next

                                        ' The property list is built after the explicit mapping
                                        ' and covers the whole reply, including fields not copied
                                        ' above.
                                        .AlleVelden = CreatePropertyList(oResult, provider, Nothing, True, "", True)
                                    End With

                                    rc.OK = True
                                Else
                                    rc.OK = False
                                    rc.Message = "Geen antwoord ontvangen."
                                    rc.Code = Result.ErrorCodes.SOAP
                                End If

                            Catch exc As Exception
                                ' The serialized request is passed with the error, the same as in
                                ' the report call.
                                rc = HandleException(exc, oServiceEKIAPK, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenKeuringsinstantie, ToXML(oInput))
                            Finally
                                oServiceEKIAPK.Dispose()
                                oServiceEKIAPK = Nothing
                            End Try
                        End If

                    Case RDW_Provider.VWE
                        Dim oInput As New VWE.EKIAPK.cAPK_XMLInOpvragenKiGegevens
                        Dim oOpvragen As New VWE.EKIAPK.cOpvragenKiGegevens

                        With data.Aanvraag
                            ' Only the institution number goes into the VWE query; the RDC number
                            ' travels in the client block built just below.
                            oOpvragen.kinummer = .KINummer

                            oInput.client = VWEClientEKIAPK(parms.Username, parms.Password, .RDCNummer, "")

                            oInput.opvragenkigegevens = oOpvragen
                        End With

                        Dim oServiceEKIAPK As New VWE.EKIAPK.wsAPK()
                        rc = AddSecurityHeaders(oServiceEKIAPK, .Username, .Password, provider, "RDW Diensten", Nothing)

                        If rc.ToBoolean() Then
                            Try
                                Dim oThreaderEKIAPK As New Threader()
                                Dim oResult As VWE.EKIAPK.cAPK_XMLOutOpvragenKiGegevensV2 = _
                                    oThreaderEKIAPK.ThreadedFunctionBlocking( _
                                        AddressOf oServiceEKIAPK.opvragenKiGegevens, oInput)

                                If oResult IsNot Nothing Then
                                    If CheckVWEAntwoordEKIAPK(oResult.loginresult, Nothing) Then

                                        ' A failed transaction becomes an exception carrying the
                                        ' service's error text and is converted by the catch into
                                        ' a DienstOpvraag result, before any Antwoord field is
                                        ' written.
                                        If Not oResult.opvragenkigegevensresult.transactieok Then
                                            Throw New Exception(oResult.opvragenkigegevensresult.foutomschrijving)
                                        End If

                                        With data.Antwoord
                                            ' Here the RDC number comes from the customer number
                                            ' in the reply's client authentication block, not from
                                            ' the request.
                                            .RDCNummer = oResult.client.authenticatie.eindgebruiker.klantnummer
                                            .RDWMelding = ""

                                            For Each oBevoegdheid As VWE.EKIAPK.CKIBevoegdheidV2 In oResult.kibevoegdheden
                                                Dim oRDWErkenning As New RDW_Erkenning()
                                                With oRDWErkenning
                                                    ' An empty cusum string leaves the value unset. Any
                                                    ' other string is parsed by CDec under the current
                                                    ' culture, and text that does not parse throws into
                                                    ' the catch below.
                                                    If oBevoegdheid.cusumstand <> "" Then
                                                        .CusumstandKeuringsinstantie = CDec(oBevoegdheid.cusumstand)
                                                    End If

                                                    ' Same rule as in the RDC branch: "G", in either
                                                    ' case, means not OK, and anything else means OK.
                                                    If Not (String.IsNullOrEmpty(oBevoegdheid.statuscusumstand)) AndAlso oBevoegdheid.statuscusumstand.ToUpper = "G" Then
                                                        .StatusCusumstandOK = False
                                                    Else
                                                        .StatusCusumstandOK = True
                                                    End If

                                                    ' The kind and status arrive as text and are matched
                                                    ' to enum member names by Enum.Parse. A name that
                                                    ' matches no member throws ArgumentException, which
                                                    ' ends up as a DienstOpvraag error.
                                                    .SoortErkenningKeuringsinstantie = CType([Enum].Parse(GetType(RDW_SoortErkenningKeuringsinstantie), oBevoegdheid.soortbevoegdheid), RDW_SoortErkenningKeuringsinstantie)
                                                    .StatusErkenningKeuringsinstantie = CType([Enum].Parse(GetType(RDW_StatusErkenningKeuringsinstantie), oBevoegdheid.status), RDW_StatusErkenningKeuringsinstantie)
                                                    ' Only the VWE branch fills the workshop mark from
                                                    ' the reply.
                                                    .MerktekenWerkplaats = oBevoegdheid.merktekenwerkplaats
                                                End With

                                                .Erkenningen.Add(oRDWErkenning)
                                            Next

                                            .AlleVelden = CreatePropertyList(oResult, provider, Nothing, True, "", True)
                                        End With

                                        rc.OK = True
                                    Else
                                        rc.OK = False
                                        rc.Message = "Geen antwoord ontvangen."
                                        rc.Code = Result.ErrorCodes.SOAP
                                    End If
                                Else
                                    rc.OK = False
                                    rc.Message = "Geen antwoord ontvangen."
                                    rc.Code = Result.ErrorCodes.SOAP
                                End If

                            Catch exc As Exception
                                rc = HandleException(exc, oServiceEKIAPK, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenKeuringsinstantie, ToXML(oInput))
                            Finally
                                oServiceEKIAPK.Dispose()
                                oServiceEKIAPK = Nothing
                            End Try
                        End If

                    Case RDW_Provider.A2SP
                        Dim oServiceEKIAPK As New RDW.A2SP.APK.Backend_ApkService()
                        rc = AddSecurityHeaders(oServiceEKIAPK, .Username, .Password, provider, "RDW Diensten", Nothing)

                        If rc.ToBoolean() Then
                            Try
                                Dim oAanvraag As dataEKIAPK_opvragenKeuringsinstantie.aanvraagClass = data.Aanvraag
                                Dim oResult As A2SP.APK.Backend_Apk_Result_OpvragenKeuringsinstantieGegevens
                                Using oThreaderEKIAPK As New ThreaderV2(Of RDW.A2SP.APK.Backend_Apk_Result_OpvragenKeuringsinstantieGegevens)()
                                    oResult = oThreaderEKIAPK.ThreadedFunctionBlocking( _
                                        Function() oServiceEKIAPK.opvragenKeuringsinstantieGegevens(oAanvraag.KINummer))

                                    If oResult IsNot Nothing Then
                                        With data.Antwoord
                                            ' The A2SP reply gives no RDC number, so the one from
                                            ' the request is copied back.
                                            .RDCNummer = data.Aanvraag.RDCNummer
                                            .RDWMelding = ""

                                            For Each oBevoegdheid In oResult.erkenningGegevens
                                                Dim oRDWErkenning As New RDW_Erkenning()
                                                With oRDWErkenning
                                                    ' cusumStand is a nullable value read with .Value,
                                                    ' so a missing value throws and is handled by the
                                                    ' catch below.
                                                    .CusumstandKeuringsinstantie = CDec(oBevoegdheid.cusumStand.Value)
                                                    ' The danger-zone flag is inverted: True in the
                                                    ' reply gives False for StatusCusumstandOK. The
                                                    ' result of Not on the nullable is unwrapped with
                                                    ' .Value.
                                                    .StatusCusumstandOK = (Not oBevoegdheid.inGevarenzone).Value
                                                    .SoortErkenningKeuringsinstantie = CType([Enum].Parse(GetType(RDW_SoortErkenningKeuringsinstantie), oBevoegdheid.soortErkenning), RDW_SoortErkenningKeuringsinstantie)
                                                    .StatusErkenningKeuringsinstantie = CType([Enum].Parse(GetType(RDW_StatusErkenningKeuringsinstantie), oBevoegdheid.statusErkenning), RDW_StatusErkenningKeuringsinstantie)
                                                End With

                                                .Erkenningen.Add(oRDWErkenning)
                                            Next

                                            .AlleVelden = CreatePropertyList(oResult, provider, Nothing, True, "", True)

                                            Dim bCheckMelding As Boolean = True
                                            ' Melding handling matches the report call: only kinds
                                            ' "F" and "S" fail the result, and the approvals and
                                            ' property list are already in data.Antwoord by then.
                                            If Not String.IsNullOrEmpty(oResult.meldingSoort) Then
                                                If oResult.meldingSoort = "F" OrElse oResult.meldingSoort = "S" Then
                                                    rc.OK = False
                                                    rc.Message = String.Format("{0}.{1} - {2}", oResult.meldingSoort, oResult.meldingNummer, oResult.melding)
                                                    rc.Code = Result.ErrorCodes.DienstOpvraag
                                                    bCheckMelding = False
                                                End If
                                            End If

                                            If bCheckMelding Then
                                                rc.OK = True
                                            End If
                                        End With
                                    Else
                                        rc.OK = False
                                        rc.Message = "Geen antwoord ontvangen."
                                        rc.Code = Result.ErrorCodes.SOAP
                                    End If
                                End Using
                            Catch exc As Exception
                                ' No serialized input exists in this branch, so an empty string is
                                ' passed.
                                rc = HandleException(exc, oServiceEKIAPK, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenKeuringsinstantie, "")
                            Finally
                                oServiceEKIAPK.Dispose()
                                oServiceEKIAPK = Nothing
                            End Try
                        End If
                End Select
            End With
        Catch exc As Exception
            ' Failures outside the provider calls are reported with the general Dienst code, the
            ' same as in the report call.
            rc = HandleException(exc, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.EKIAPK_opvragenKeuringsinstantie, "")
        End Try

        Return rc
    End Function

End Class
