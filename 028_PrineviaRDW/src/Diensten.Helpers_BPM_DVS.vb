' Helper routines for the partial Diensten class wrap two vehicle-data lookups, BPM and DVS, over
' SOAP proxies for several RDW_Provider values, and share one error and logging path. Each service
' method copies its request data into a provider-specific request object and adds security headers
' through AddSecurityHeaders. Only when that returns a true result does it call the proxy through
' a Threader. It then copies the answer back into the data object's Antwoord and returns a Result.
' Failures go through HandleException, which builds the Result and writes a block to a daily log
' file via WriteToLog. VWE answers are checked by CheckVWEAntwoord* helpers, which throw so that
' the surrounding Catch handles them.
Imports Prinevia.QuickORM
Imports System.Web.Services.Protocols
Imports Microsoft.Web.Services3
Imports System.Xml
Imports Prinevia.Generic

Partial Public Class Diensten
    ''' <summary>
#Region "Member variables"
    Private m_CertificateName As String = ""
    ''' <summary>
    ''' Initialised to True here; the code below reads the TestModus property instead.
    ''' </summary>
    Private m_testModus As Boolean = True
#End Region

#Region "Local Functions & Subs"
#Region "HandleException(ex As Exception, dienst As RDW_Dienst, proxy As SoapHttpClientProtocol, exceptionCode as Result.ErrorCodes) As Result"
    ''' <summary>
    ''' Rewrites a service URL between its acceptance and production form for the given provider.
    ''' Providers not listed come back unchanged. RDC and VWE results are lowercased as a whole,
    ''' while ROB and A2SP keep the original casing.
    ''' </summary>
    Private Function FixEndpoint(currentAddress As String, ByVal provider As RDW_Provider, ByVal testMode As Boolean) As String
        Dim newAddress As String = currentAddress
        Select Case provider
            Case RDW_Provider.RDC
                If Not testMode Then
                    newAddress = currentAddress.ToLower.Replace("acc-", "").Replace("/acc", "")
                Else
                    ' Adds the prefix only if no "acc-" is present, so an address that is already
                    ' an acceptance address is not prefixed twice.
                    If currentAddress.ToLower.IndexOf("acc-") < 0 Then
                        newAddress = currentAddress.ToLower.Replace("https://", "https://acc-")
                    End If
                End If
            Case RDW_Provider.VWE
                If Not testMode Then
                    ' The two replacements run in order, so "acceptatie-xmlmode-easy" first
                    ' becomes "acceptatie-xmlmode" and then "xmlmode".
                    newAddress = currentAddress.ToLower.Replace("xmlmode-easy", "xmlmode")
                    newAddress = newAddress.ToLower.Replace("acceptatie-xmlmode", "xmlmode")
                Else
                    newAddress = currentAddress.ToLower.Replace("acceptatie-xmlmode-easy", "acceptatie-xmlmode")
                End If
            Case RDW_Provider.ROB
                If Not testMode Then
                    ' ROB is only changed for production; in test mode the staging address is kept
                    ' as given.
                    newAddress = currentAddress.Replace("services.stg.", "services.")
                End If
            Case RDW_Provider.A2SP
                ' Only the one acceptance host is matched; any other A2SP address passes through
                ' unchanged in both modes.
                If testMode Then
                    newAddress = currentAddress.Replace("https://apiacceptatie.cartalk.nl", "https://rdwapiacceptatie.cartalk.nl")
                Else
                    newAddress = currentAddress.Replace("https://apiacceptatie.cartalk.nl", "https://rdwapi.cartalk.nl")
                End If
        End Select
        Return newAddress
    End Function
    ''' <summary>
    ''' Turns any exception into a failed Result and logs it. SOAP faults get Code SOAP and a
    ''' readable message plus the fault detail. Other exceptions get the passed exceptionCode, with
    ''' the message taken from the response envelope's faultstring when one can be found.
    ''' </summary>
    Private Function HandleException(ByRef ex As Exception, proxy As SoapHttpClientProtocol, Optional ByVal exceptionCode As Result.ErrorCodes = Result.ErrorCodes.Unknown, Optional dienst As RDW_Dienst = 0, Optional extendedXMLinfo As String = "") As Result
        Dim dienstResult As New Result
        Dim msg As String = ""
        Dim msgSoort As String = ""

        With dienstResult
            .Message = ex.Message
            .OK = False
            If TypeOf ex Is SoapException Then
                msgSoort = "SOAP Error"
                Dim exSoap As SoapException = TryCast(ex, SoapException)
                If exSoap IsNot Nothing AndAlso exSoap.Detail IsNot Nothing AndAlso exSoap.Detail.InnerText <> "" Then
                    ' The fault message is shortened at its first underscore and split into words
                    ' by StringToReadableFormat, then the detail text follows after a blank line.
                    .Message = StringToReadableFormat(exSoap.Message) & ":" & vbCrLf & vbCrLf & exSoap.Detail.InnerText
                Else
                    .Message = StringToReadableFormat(exSoap.Message)
                End If
                .Exception = exSoap
                .Code = Result.ErrorCodes.SOAP
            Else
                msgSoort = "Error"

                If TypeOf proxy Is WebServicesClientProtocol Then
                    Dim proxyBase As WebServicesClientProtocol = proxy
                    ' The null-conditional operators give Nothing when there is no response
                    ' context or envelope, so the faultstring search is skipped.
                    Dim strXML As String = proxyBase.ResponseSoapContext?.Envelope?.InnerXml
                    If Not String.IsNullOrEmpty(strXML) Then
                        ' iStart points just past the opening tag. If the closing tag is missing,
                        ' iEinde is -1 and the iEinde > iStart test rejects the extraction,
                        ' leaving ex.Message in place.
                        Dim iStart As Integer = strXML.IndexOf("<faultstring>") + "<faultstring>".Length
                        Dim iEinde As Integer = strXML.IndexOf("</faultstring>")
                        If iStart > 0 AndAlso iEinde > iStart Then
                            .Message = strXML.Substring(iStart, iEinde - iStart)
                        End If
                    End If
                End If

                ' Fallback for an empty message: the inner exception's message is appended after a
                ' blank line when it has text.
                If String.IsNullOrEmpty(.Message) Then
                    If ex.InnerException IsNot Nothing AndAlso ex.InnerException.Message <> "" Then
                        .Message = ex.Message & vbNewLine & vbNewLine & ex.InnerException.Message
                    Else
                        .Message = ex.Message
                    End If
                End If

                .Exception = ex
                .Code = exceptionCode
            End If
        End With

        If proxy IsNot Nothing Then
            ' Reading the envelope can throw, for example when the response context exists but has
            ' no envelope. The Catch then logs only the message, without endpoint or XML.
            Try
                If TypeOf proxy Is WebServicesClientProtocol AndAlso DirectCast(proxy, WebServicesClientProtocol).ResponseSoapContext IsNot Nothing Then
                    msg = "Exception:" & vbCrLf &
                        dienstResult.Message & vbCrLf & vbCrLf &
                        "Endpoint: " & proxy.Url & vbCrLf &
                        "XML Response:" & vbCrLf & DirectCast(proxy, WebServicesClientProtocol).ResponseSoapContext.Envelope.InnerXml & vbCrLf & vbCrLf
                Else
                    msg = "Exception:" & vbCrLf &
                        dienstResult.Message & vbCrLf & vbCrLf &
                        "Endpoint: " & proxy.Url & vbCrLf & vbCrLf
                End If
            Catch logEx As Exception
                msg = "Exception:" & vbCrLf &
                    dienstResult.Message & vbCrLf & vbCrLf
            End Try
        Else
            msg = "Exception:" & vbCrLf &
                dienstResult.Message & vbCrLf & vbCrLf
        End If

        ' Prepends are applied in this order, so the log reads: Dienst line, Extended XML,
        ' Exception and endpoint, then Stack Trace last.
        If extendedXMLinfo <> "" Then msg = "Extended XML:" & vbCrLf & extendedXMLinfo & vbCrLf & vbCrLf & msg
        ' Enum.GetName returns Nothing for a value that is not a single named member, so such a
        ' combined value logs an empty "Dienst:" name.
        If dienst <> 0 Then msg = "Dienst: " & System.Enum.GetName(GetType(RDW_Dienst), dienst) & vbCrLf & msg
        If ex.StackTrace <> "" Then msg &= "Stack Trace:" & vbCrLf & ex.StackTrace

        WriteToLog(msgSoort, msg)

        Return dienstResult
    End Function
#End Region
#Region "GetActieveDienstenVoorProvider"
    ''' <summary>
    ''' Returns a fixed RDW_Dienst value per provider by casting a provider-specific constant. ROB
    ''' and any other provider get 0.
    ''' </summary>
    Public Function GetActieveDienstenVoorProvider(ByVal provider As RDW_Provider) As RDW_Dienst
        Dim result As RDW_Dienst = 0

        Select Case provider
            Case RDW_Provider.RDC
                result = CType(4194189311UL, RDW_Dienst)
            Case RDW_Provider.VWE
                result = CType(3782361085UL, RDW_Dienst)
            Case RDW_Provider.A2SP
                result = CType(3783147518UL, RDW_Dienst)
        End Select

        Return result
    End Function
#End Region
#Region "SetRDWProvider(provider As RDW_Provider)"
    ''' <summary>
    ''' Shared, so it changes g_RDWProvider without needing a Diensten instance.
    ''' </summary>
    Public Shared Sub SetRDWProvider(ByVal provider As RDW_Provider)
        g_RDWProvider = provider
    End Sub
#End Region
#Region "StringToReadableFormat(ByVal value As String) As String"
    ''' <summary>
    ''' Makes an identifier readable. It cuts at the first underscore, uppercases the first
    ''' character and inserts a space before an uppercase letter that follows a non-uppercase one.
    ''' Example: "invalidLoginName_X" becomes "invalidLoginName", then "Invalid Login Name". Runs of
    ''' capitals stay together, so "XMLError" is unchanged.
    ''' </summary>
    Private Function StringToReadableFormat(ByVal value As String) As String
        Dim newValue As String = ""

        ' Null or empty input returns String.Empty before any Substring call can fail.
        If String.IsNullOrEmpty(value) OrElse value.Length = 0 Then Return String.Empty
        If value.IndexOf("_") >= 0 Then value = value.Substring(0, value.IndexOf("_"))

        For i As Integer = 0 To value.Length - 1

            If i = 0 Then
                newValue &= value.Substring(i, 1).ToUpper
            ElseIf Char.IsUpper(value.Substring(i, 1)) Then
                ' Safe to look at i - 1 here because the i = 0 case is handled in the first
                ' branch.
                If Not Char.IsUpper(value.Substring(i - 1, 1)) Then
                    newValue &= " " & value.Substring(i, 1)
                Else
                    newValue &= value.Substring(i, 1)
                End If

            Else
                newValue &= value.Substring(i, 1)
            End If

        Next

        Return newValue
    End Function
#End Region
#Region "WriteToLog(title As String, ByVal message As String)"
    ''' <summary>
    ''' Appends a block to RDW_yyyyMMdd.log in m_pathLogFile, so each day gets one file and repeated
    ''' calls add to it. The block is a title line with the time, framed by 80 '=' characters, then
    ''' the message and blank lines. Any I/O error is swallowed so that logging cannot turn a
    ''' handled failure into a new exception.
    ''' </summary>
    Private Sub WriteToLog(title As String, ByVal message As String)
        Try

            Using sw As New IO.StreamWriter(IO.Path.Combine(m_pathLogFile, "RDW_" & Now.ToString("yyyyMMdd") & ".log"), True)
                sw.WriteLine(Space(80).Replace(" ", "="))
                sw.WriteLine(Now.ToString("HH:mm:ss") & ": " & title)
                sw.WriteLine(Space(80).Replace(" ", "="))
                sw.WriteLine(message)
                sw.WriteLine(Space(80).Replace(" ", "=") & vbNewLine & vbNewLine & vbNewLine & vbNewLine)
            End Using

        Catch ex As Exception
            'Not possible to log
        End Try
    End Sub
#End Region
#Region "ToXML(item As Object) As String"
    ''' <summary>
    ''' Serialises the request for the "Extended XML" part of the log; returns an empty string if
    ''' serialisation throws, which makes HandleException leave that section out.
    ''' </summary>
    Private Function ToXML(ByVal item As Object) As String
        Dim result As String = ""
        Try
            result = Prinevia.QuickORM.Legacy.IxnotiaXmlConvertor.ToXml(item)
        Catch ex As Exception
            'Can not serialize
        End Try
        Return result
    End Function
#End Region
#Region "TellerstandEenheidToString(tellerstandEenheid As RDW_TellerstandEenheid) As String"
    ''' <summary>
    ''' Maps the unit to its one-letter code; unknown values give an empty string.
    ''' </summary>
    Public Shared Function TellerstandEenheidToString(ByVal tellerstandEenheid As RDW_TellerstandEenheid) As String
        Select Case tellerstandEenheid
            Case RDW_TellerstandEenheid.Kilometer : Return "K"
            Case RDW_TellerstandEenheid.Miles : Return "M"
            Case RDW_TellerstandEenheid.Geen_Teller : Return "G"
            Case RDW_TellerstandEenheid.Uren : Return "U"
            Case Else : Return ""
        End Select
    End Function
#End Region
#Region "Sub Function TellerstandEenheidToRDWEenheid(tellerstandEenheid As String) As RDW_TellerstandEenheid"
    ''' <summary>
    ''' Reverse of TellerstandEenheidToString, not case-sensitive. "X" is also read as Geen_Teller,
    ''' and any other letter defaults to Kilometer. The ToUpper call needs a non-null argument.
    ''' </summary>
    Public Shared Function TellerstandEenheidToRDWEenheid(tellerstandEenheid As String) As RDW_TellerstandEenheid
        tellerstandEenheid = tellerstandEenheid.ToUpper
        Select Case tellerstandEenheid
            Case "K" : Return RDW_TellerstandEenheid.Kilometer
            Case "M" : Return RDW_TellerstandEenheid.Miles
            Case "G", "X" : Return RDW_TellerstandEenheid.Geen_Teller
            Case "U" : Return RDW_TellerstandEenheid.Uren
            Case Else : Return RDW_TellerstandEenheid.Kilometer
        End Select
    End Function
#End Region
#End Region

    ''' <summary>
    ''' Stores the mode and log folder through their properties; TestModus is later read by
    ''' VWEClientBPM.
    ''' </summary>
    Public Sub New(testMode As Boolean, pathLogFile As String)
        TestModus = testMode
        Me.PathLogFile = pathLogFile
    End Sub

#Region "BPM (opvragen Bijgesloten Prijs Motor)"

    'Key's
    'Kentekengegevens
    'Kenteken
    'Meldcode
    'Inruildatum

#Region "CheckVWEAntwoordBPM(ByRef loginResult As VWE.BPM.cLoginResult, ByRef resultaat As VWE.BPM.Resultaat) As Boolean"
    ''' <summary>
    ''' Throws when the login code is non-zero, or when the result code is non-zero, using the
    ''' readable enum name. Otherwise it returns True, so a caller's False branch is never reached
    ''' without an exception.
    ''' </summary>
    Private Function CheckVWEAntwoordBPM(ByRef loginResult As VWE.BPM.cLoginResult, ByRef resultaat As VWE.BPM.Resultaat) As Boolean
        Dim result As Boolean = False
        If loginResult IsNot Nothing AndAlso loginResult.code <> 0 Then
            Throw New Exception(loginResult.code.ToString & ": " & loginResult.melding)
        End If

        ' resultaat must not be Nothing; dienstBPM passes
        ' antw.doorverkoop_complete_output.Resultaat directly.
        If resultaat.CodeNumber <> 0 Then
            Throw New Exception(resultaat.CodeNumber.ToString & ": " & StringToReadableFormat(System.Enum.GetName(GetType(VWE.BPM.ResultaatCode), resultaat.Code)))
        End If

        result = True

        Return result
    End Function
#End Region

    ''' <summary>
    ''' Looks up the open BPM amount for a vehicle. The RDC path uses RDCNummer, Kenteken, Meldcode
    ''' and Inruildatum; the VWE path uses Kenteken and Inruildatum with client credentials.
    ''' Providers other than RDC and VWE leave the Result at its initial False state with no
    ''' message.
    ''' </summary>
    Public Function dienstBPM(ByRef data As dataBPM, provider As RDW_Provider, username As String, password As String) As Result

        Dim dienstResult As New Result(False)
        Try
            Select Case provider
                Case RDW_Provider.RDC
                    Dim opdracht As New RDC.BPM.opvragenBpmGegevens
                    With data.Aanvraag
                        opdracht.RDCNummer = .RDCNummer
                        opdracht.Kenteken = .Kenteken
                        opdracht.Meldcode = .Meldcode
                        opdracht.Inruildatum = .Inruildatum
                    End With
                    Dim proxy As New RDC.BPM.BPM

                    ' Later steps run only if the headers were added; otherwise the Result from
                    ' AddSecurityHeaders is returned as is.
                    dienstResult = AddSecurityHeaders(proxy, username, password, provider, "", Nothing)

                    If dienstResult.ToBoolean Then
                        Try
                            ' The request goes in as the single element of the parameter array,
                            ' and the lambda passes it on to opvragenBpmGegevens.
                            Dim antw As RDC.BPM.opvragenBpmGegevensAntw = (New Threader).ThreadedFunctionBlocking(Function(param) proxy.opvragenBpmGegevens(param), {opdracht})
                            If antw IsNot Nothing Then
                                With data.Antwoord
                                    .Kenteken = antw.Kenteken
                                    .Meldcode = antw.Meldcode
                                    .OpenstaandBPMBedrag = Convert.ToDouble(antw.OpenstaandBPMBedrag)
                                    .AlleVelden = CreatePropertyList(antw, provider, Nothing, True, "", True)
                                End With
                                dienstResult.OK = True
                            Else
                                dienstResult.OK = False
                                dienstResult.Message = "Geen antwoord ontvangen."
                                dienstResult.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            ' Errors during the call are logged with the serialised request and
                            ' code DienstOpvraag. Errors outside this inner Try reach the outer
                            ' Catch with code Dienst and no proxy.
                            dienstResult = HandleException(ex, proxy, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.BPM_opvragenBpmGegevens, ToXML(opdracht))
                        End Try
                    End If

                Case RDW_Provider.VWE
                    Dim opdracht As New VWE.BPM.cBPM_XMLInBPMDoorverkoopComplete
                    Dim opvragen As New VWE.BPM.cDoorverkoopCompleteInput

                    With data.Aanvraag
                        opvragen.kenteken = .Kenteken
                        opvragen.datumopvragen = .Inruildatum
                        ' The RDC number from the request is used as the VWE end-user customer
                        ' number.
                        opdracht.client = VWEClientBPM(username, password, .RDCNummer, "")
                        opdracht.doorverkoop_complete_input = opvragen
                    End With

                    Dim proxy As New VWE.BPM.wsBPM()

                    dienstResult = AddSecurityHeaders(proxy, username, password, provider, "RDW Diensten", Nothing)

                    If dienstResult.ToBoolean Then
                        Try
                            Dim antw As VWE.BPM.cBPMDoorverkoopComplete_XMLOut = (New Threader).ThreadedFunctionBlocking(Function(param) proxy.getBPMDoorverkoopComplete(param), {opdracht})
                            If antw IsNot Nothing Then
                                ' Login or result errors are thrown here and land in the Catch
                                ' below, so OK stays False with the VWE code in the message.
                                If CheckVWEAntwoordBPM(antw.loginresult, antw.doorverkoop_complete_output.Resultaat) Then
                                    With data.Antwoord
                                        .Kenteken = antw.voertuig.kenteken
                                        ' VWE returns no meldcode, so a fixed placeholder is
                                        ' stored.
                                        .Meldcode = "0000"
                                        ' FixDBNullDouble supplies 0 when RestBPM has no value.
                                        .OpenstaandBPMBedrag = MainLib.FixDBNullDouble(antw.doorverkoop_complete_output.RestBPM, 0)
                                        .AlleVelden = CreatePropertyList(antw, provider, Nothing, True, "", True)
                                    End With
                                    dienstResult.OK = True
                                End If
                            Else
                                dienstResult.OK = False
                                dienstResult.Message = "Geen antwoord ontvangen."
                                dienstResult.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            dienstResult = HandleException(ex, proxy, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.BPM_opvragenBpmGegevens, ToXML(opdracht))
                        End Try
                    End If

            End Select
        Catch ex As Exception
            dienstResult = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.BPM_opvragenBpmGegevens, "")
        End Try

        Return dienstResult
    End Function

#Region "VWEClientBPM(enduserUsername As String, enduserPassword As String, enduserNr As String, sessionKey As String = """") As VWE.BPM.cClient"
    ''' <summary>
    ''' Builds the VWE client block: reseller credentials from the VWEReseller* values, end-user
    ''' credentials from the arguments, and a session. In TestModus the end user is replaced by the
    ''' reseller account with a fixed easykeycode.
    ''' </summary>
    Private Function VWEClientBPM(enduserUsername As String, enduserPassword As String, enduserNr As String, Optional sessionKey As String = "") As VWE.BPM.cClient
        Dim result As New VWE.BPM.cClient

        Dim resellerAuth As New VWE.BPM.cAuthenticatie
        Dim reseller As New VWE.BPM.cReseller With {.inlognaam = VWEResellerUser, .klantnummer = VWEResellerNr, .wachtwoord = VWEResellerPassword}
        Dim eindgebruiker As New VWE.BPM.cEindgebruiker With {.inlognaam = enduserUsername, .klantnummer = enduserNr, .wachtwoord = enduserPassword}
        If TestModus Then
            eindgebruiker.inlognaam = VWEResellerUser
            eindgebruiker.klantnummer = VWEResellerNr
            eindgebruiker.wachtwoord = VWEResellerPassword
            eindgebruiker.easykeycode = "000000"
        End If

        resellerAuth.reseller = reseller
        resellerAuth.eindgebruiker = eindgebruiker

        result.authenticatie = resellerAuth
        ' An empty sessionKey still sends an empty cSessie object rather than leaving sessie
        ' unset.
        If sessionKey <> "" Then
            result.sessie = New VWE.BPM.cSessie With {.sessionkey = sessionKey}
        Else
            result.sessie = New VWE.BPM.cSessie()
        End If
        ' The reference is the last six digits of the current tick count, so calls in the same
        ' tick share a reference.
        result.referentie = New VWE.BPM.cClientReferentie With {.info = Right(Now.Ticks.ToString, 6)}
        Return result
    End Function
#End Region

#End Region

#Region "DVS (Document verificatie system)"

    'RDC
    'RDCNummer
    'Rijbewijsnummer
    'Geboortedatum

    Public Function dienstDVS(ByRef data As dataDVS, provider As RDW_Provider, username As String, password As String) As Result
        ' Checks a driving licence by number and birth date. The RDC path sends a DVS request; the
        ' A2SP path passes the aanvraag object directly. Other providers return the initial False
        ' Result.
        Dim dienstResult As New Result(False)
        Try
            Select Case provider
                Case RDW_Provider.RDC
                    Dim opdracht As New RDC.DVS.DVS_Aanvraag
                    With data.Aanvraag
                        ' The birth date is formatted yyyyMMdd, and REFERENTIE is a random number
                        ' from 0 to 1000000 taken from Rnd.
                        opdracht.DOCUMENTVERIFICATIESYSTEEM = New RDC.DVS.DOCUMENTVERIFICATIESYSTEEM With {
                        .ALGEMENEGEGEVENS = New RDC.DVS.AlgemeneGegevens With {
                        .RDCNUMMER = data.Aanvraag.RDCNummer,
                        .REFERENTIE = CInt(Rnd() * 1000000.0F).ToString,
                        .WACHTWOORD1 = "",
                        .WACHTWOORD2 = ""
                    },
                        .GEBOORTEDATUM = data.Aanvraag.Geboortedatum.ToString("yyyyMMdd"),
                        .RIJBEWIJSNUMMER = data.Aanvraag.Rijbewijsnummer
                    }
                    End With

                    Dim proxy As New RDC.DVS.dvsdiensten

                    dienstResult = AddSecurityHeaders(proxy, username, password, provider, "", Nothing)

                    If dienstResult.ToBoolean Then
                        Try
                            Dim antw As RDC.DVS.DOCUMENTVERIFICATIESYSTEEMANTWOORD = (New Threader).ThreadedFunctionBlocking(Function(param) proxy.documentVerificatieSysteem(param), {opdracht})
                            With data.Antwoord
                                ' The validity fields are read from the raw response envelope,
                                ' four ChildNodes levels down from its second child, not from
                                ' antw. If the response has another shape, the null access is
                                ' caught and logged below.
                                .SetRijbewijsGeldigFromString(proxy.ResponseSoapContext.Envelope.ChildNodes(1).ChildNodes(0).ChildNodes(0).ChildNodes(0).Item("RIJBEWIJSGELDIG").InnerText)
                                .AlleVelden = New List(Of PropertyList)
                                ' AlleVelden is rebuilt from scratch with the two envelope fields,
                                ' replacing any earlier list.
                                .AlleVelden.Add(New PropertyList With {.Name = "Rijbewijs Geldig", .Value = proxy.ResponseSoapContext.Envelope.ChildNodes(1).ChildNodes(0).ChildNodes(0).ChildNodes(0).Item("RIJBEWIJSGELDIG").InnerText})
                                .AlleVelden.Add(New PropertyList With {.Name = "Korte Melding RDW", .Value = proxy.ResponseSoapContext.Envelope.ChildNodes(1).ChildNodes(0).ChildNodes(0).ChildNodes(0).Item("KORTEMELDINGRDW").InnerText})
                            End With
                            dienstResult.OK = True
                        Catch ex As Exception
                            dienstResult = HandleException(ex, proxy, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.DVS_documentVerificatieSysteem, ToXML(opdracht))
                        End Try
                    End If
                Case RDW_Provider.A2SP
                    Dim proxy As New A2SP.DVS.Backend_RijbewijsValidatieService

                    dienstResult = AddSecurityHeaders(proxy, username, password, provider, "RDW Diensten", Nothing)

                    If dienstResult.ToBoolean Then
                        Try
                            Dim antwoordDVS As A2SP.DVS.Backend_RijbewijsValidatie_Result_Controleren
                            Dim aanvraag As dataDVS.aanvraagClass = data.Aanvraag
                            ' The Using disposes the threader when the block exits, including
                            ' through Exit Select below.
                            Using blockingThreader As New ThreaderV2(Of A2SP.DVS.Backend_RijbewijsValidatie_Result_Controleren)
                                antwoordDVS = blockingThreader.ThreadedFunctionBlocking(Function() proxy.RijbewijsValideren(aanvraag))
                                If antwoordDVS IsNot Nothing Then
                                    With data.Antwoord
                                        .SetRijbewijsGeldigFromString(antwoordDVS.rijbewijsGeldig)
                                        .AlleVelden = New List(Of PropertyList)
                                        ' The "Ja"/"Nee" value is derived from RijbewijsGeldig as
                                        ' just set from the response string.
                                        .AlleVelden.Add(New PropertyList With {.Name = "Rijbewijs Geldig", .Value = IIf(data.Antwoord.RijbewijsGeldig, "Ja", "Nee").ToString})
                                        .AlleVelden.Add(New PropertyList With {.Name = "Rijbewijs nummer", .Value = antwoordDVS.zoekRijbewijsnummer})
                                        ' The birth date is converted from the A2SP string format
                                        ' by A2SPDatestringToDate before display.
                                        .AlleVelden.Add(New PropertyList With {.Name = "Geboortedatum", .Value = GenericFunctions.A2SPDatestringToDate(antwoordDVS.zoekGeboortedatum)})
                                        If Not String.IsNullOrEmpty(antwoordDVS.melding) Then .AlleVelden.Add(New PropertyList With {.Name = "Melding RDW", .Value = String.Format("{0}.{1} - {2}", antwoordDVS.meldingSoort, antwoordDVS.meldingNummer, antwoordDVS.melding)})
                                        .AlleVelden.Add(New PropertyList("", ""))
                                        .AlleVelden.Add(New PropertyList("A2SP gegevens:", ""))
                                        ' The list built so far is passed in, and
                                        ' CreatePropertyList's return replaces AlleVelden. The
                                        ' heading rows added above therefore come before the A2SP
                                        ' fields.
                                        .AlleVelden = CreatePropertyList(antwoordDVS, provider, .AlleVelden, True, "", True)
                                    End With
                                    If Not String.IsNullOrEmpty(antwoordDVS.meldingSoort) Then
                                        ' Message types "F" and "S" mark the call as failed even
                                        ' though AlleVelden is already filled. The Result message
                                        ' repeats the soort.nummer - melding text.
                                        If antwoordDVS.meldingSoort = "F" OrElse antwoordDVS.meldingSoort = "S" Then
                                            dienstResult.OK = False
                                            dienstResult.Message = String.Format("{0}.{1} - {2}", antwoordDVS.meldingSoort, antwoordDVS.meldingNummer, antwoordDVS.melding)
                                            dienstResult.Code = Result.ErrorCodes.DienstOpvraag
                                            ' Exit Select skips the OK = True below; the Using and
                                            ' the Finally still run on the way out.
                                            Exit Select
                                        End If
                                    End If
                                    dienstResult.OK = True
                                Else
                                    dienstResult.OK = False
                                    dienstResult.Message = "Geen antwoord ontvangen."
                                    dienstResult.Code = Result.ErrorCodes.SOAP
                                End If
                            End Using
                        Catch ex As Exception
                            dienstResult = HandleException(ex, proxy, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.DVS_documentVerificatieSysteem, "")
                        Finally
                            ' The Finally disposes the proxy after success, failure and Exit
                            ' Select alike.
                            proxy.Dispose()
                            proxy = Nothing
                        End Try
                    End If
            End Select
        Catch ex As Exception
            dienstResult = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.DVS_documentVerificatieSysteem, "")
        End Try

        Return dienstResult
    End Function

#End Region

#Region "IKI aansprakelijkheidskrediet"

#Region "CheckVWEAntwoordEKIAPK(ByRef loginResult As VWE.EKIAPK.cLoginResult, ByRef transactie As VWE.EKIAPK.cTransactieOutput) As Boolean"
    ''' <summary>
    ''' Same check as for BPM but on a transaction output: a non-zero login code throws. A missing
    ''' transactie counts as success, and any statuscode other than "00" throws with the short
    ''' message.
    ''' </summary>
    Private Function CheckVWEAntwoordEKIAPK(ByRef loginResult As VWE.EKIAPK.cLoginResult, ByRef transactie As VWE.EKIAPK.cTransactieOutput) As Boolean
        Dim result As Boolean = False
        If loginResult IsNot Nothing AndAlso loginResult.code <> 0 Then
            Throw New Exception(loginResult.code.ToString & ": " & loginResult.melding)
        End If

        If transactie Is Nothing Then
            result = True
        Else
            If transactie.statuscode <> "00" Then
                'In getTransatieInputEASY is statuscode een string maar in getTransactieInput is het een integer...
                Throw New Exception(transactie.statuscode & ": " & transactie.kortemelding)
            End If
            result = True
        End If

        Return result
    End Function
#End Region

#Region "CheckVWEAntwoordRV(ByRef loginResult As VWE.RV.cLoginResult, ByRef transactie As VWE.RV.cTransactieOutput) As Boolean"
    ''' <summary>
    ''' Same rules as CheckVWEAntwoordEKIAPK, applied to the VWE.RV types: it throws on a login code
    ''' or a statuscode other than "00", and otherwise returns True.
    ''' </summary>
    Private Function CheckVWEAntwoordRV(ByRef loginResult As VWE.RV.cLoginResult, ByRef transactie As VWE.RV.cTransactieOutput) As Boolean

        Dim result As Boolean = False
        If loginResult IsNot Nothing AndAlso loginResult.code <> 0 Then
            Throw New Exception(loginResult.code.ToString & ": " & loginResult.melding)
        End If

        If transactie Is Nothing Then
            result = True
        Else
            If transactie.statuscode <> "00" Then
                'In getTransatieInputEASY is statuscode een string maar in getTransactieInput is het een integer...
                Throw New Exception(transactie.statuscode & ": " & transactie.kortemelding)
            End If
            result = True
        End If

        Return result
    End Function
#End Region

#End Region

End Class
