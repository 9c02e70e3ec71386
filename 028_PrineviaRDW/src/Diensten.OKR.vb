' Registers an odometer reading for a vehicle through one of three providers (RDC, VWE or A2SP)
' and copies the provider's answer back into the caller's data object. The single public method
' reads data.Aanvraag, rejects 'Geen Teller' input, builds the provider's own request, adds
' security headers and then makes the call on a blocking threaded helper. It then fills
' data.Antwoord, including a readable summary list in AlleVelden. Success or failure is reported
' through a Result object, and exceptions are turned into a Result by HandleException. The help
' functions build the VWE client authentication block and check VWE responses by throwing when a
' login code or transaction status signals an error.
Imports System.Data.SqlTypes
Imports Prinevia.Generic
Imports Microsoft.Web.Services3.Design


Partial Public Class Diensten

#Region "Declarations"


#End Region

#Region "Dienst: OKR_opvoerenTellerstandOnderhoud"

    ''' <summary>
    ''' data is passed ByRef and its Antwoord is filled in place, so the caller reads the mapped
    ''' answer from the same object it sent. A provider value that matches none of the three cases
    ''' falls through the Select unchanged and returns the initial failed Result.
    ''' </summary>
    Public Function dienstOKR_opvoerenTellerstandOnderhoud(ByRef data As dataOKR_opvoerenTellerstandOnderhoud, provider As RDW_Provider, username As String, password As String) As Result
        Dim res As Result
        ' Starting as a failed Result means every path that does not explicitly set OK to True
        ' reports failure, including an unhandled provider.
        res = New Result(False)
        Try
            Select Case provider

                ' RDC sends a request object built from the Aanvraag fields and echoes most answer
                ' fields back from that request rather than from the response.
                Case RDW_Provider.RDC
                    Dim rdw As New RDC.OKR.registrerenTellerstandVraag
                    With data.Aanvraag
                        rdw.bron = CType(.Broncode, RDC.OKR.Bron)
                        ' The RDC path rejects by value: a reading of zero or less is refused
                        ' before any network call. The VWE and A2SP paths reject by unit instead.
                        If .Tellerstand > 0 Then
                            ' The reading is sent as a string Value, and eenheidSpecified is set
                            ' to True because XML serialization leaves out a value-type element
                            ' unless its Specified flag is set.
                            rdw.tellerstand = New RDC.OKR.Tellerstand With {.eenheid = CType(data.Aanvraag.TellerEenheid, RDC.OKR.TellerstandEenheid), .Value = data.Aanvraag.Tellerstand.ToString, .eenheidSpecified = True}
                        Else
                            res.OK = False
                            res.Message = "'Geen Teller' is niet meer toegestaan bij OKR."
                            res.Code = Result.ErrorCodes.DienstOpvraag
                            Return res
                        End If
                        rdw.kenteken = .Kenteken
                        rdw.rdwBedrijfsnummer = .RDWBedrijfsnummer
                    End With
                    Dim dienst As New RDC.OKR.OkrService
                    ' The header Result replaces res. If adding headers fails, its Result is
                    ' returned as is, no call is made and the proxy is not disposed here.
                    res = AddSecurityHeaders(dienst, username, password, provider, "RDW Diensten", Nothing)
                    If res.ToBoolean Then
                        Try
                            Dim rdwAnt As RDC.OKR.registrerenTellerstandAntwoord
                            Dim t As New Threader
                            ' The request is handed to the lambda as an untyped argument and cast
                            ' back, and the blocking helper returns an Object that is cast to the
                            ' RDC answer type.
                            rdwAnt = CType(t.ThreadedFunctionBlocking(Function(d)
                                                                          Return dienst.registrerenTellerstand(CType(d, RDC.OKR.registrerenTellerstandVraag))
                                                                      End Function, rdw), RDC.OKR.registrerenTellerstandAntwoord)
                            ' A Nothing answer is reported as a SOAP error with the message 'Geen
                            ' antwoord ontvangen.'.
                            If rdwAnt IsNot Nothing Then
                                With data.Antwoord
                                    ' Bron, unit, reading, kenteken and bedrijfsnummer come from
                                    ' the sent request; only rdwMelding and registratiedatumtijd
                                    ' are taken from the response itself.
                                    .Broncode = CType(rdw.bron, RDW_OKRBroncode)
                                    .DatumTijdRegistratie = data.Aanvraag.DatumTijdRegistratie
                                    If rdw.tellerstand?.eenheid IsNot Nothing Then .TellerEenheid = CType(rdw.tellerstand.eenheid, RDW_TellerstandEenheid)
                                    ' The string reading is converted back with CType, so "123456"
                                    ' becomes 123456. A non-numeric string would throw and end in
                                    ' the inner Catch.
                                    If rdw.tellerstand?.Value IsNot Nothing Then .Tellerstand = CType(rdw.tellerstand.Value, Integer)
                                    .Kenteken = rdw.kenteken
                                    .KVKNummer = data.Aanvraag.KVKNummer
                                    .RDCNummer = data.Aanvraag.RDCNummer
                                    .RDWBedrijfsnummer = rdw.rdwBedrijfsnummer
                                    .RDWMelding = rdwAnt.rdwMelding
                                    ' Both fields come from the same response timestamp, with
                                    ' Date.MinValue as the fallback. The datum field keeps only
                                    ' the date part, and the tijd field keeps the full value for
                                    ' its time of day.
                                    .RegistratiedatumTellerstand = FixDBNullDateTime(rdwAnt.registratiedatumtijd, Date.MinValue).Date
                                    .RegistratietijdTellerstand = FixDBNullDateTime(rdwAnt.registratiedatumtijd, Date.MinValue)

                                    ' The list starts with readable rows (kenteken, reading with
                                    ' unit, date, time). It is then passed to CreatePropertyList
                                    ' together with the response object to fill AlleVelden.
                                    Dim pl As New List(Of PropertyList)
                                    pl.Add(New PropertyList("Kenteken", .Kenteken))
                                    ' On this path the unit can only be Geen_Teller if the request
                                    ' unit converted to it, because a positive reading was
                                    ' required earlier.
                                    If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                                        pl.Add(New PropertyList("Tellerstand", "Geen teller"))
                                    Else
                                        ' A reading of 12345 in kilometres is shown as "12345"
                                        ' followed by the unit text from
                                        ' TellerstandEenheidToString.
                                        pl.Add(New PropertyList("Tellerstand", $"{ .Tellerstand} {TellerstandEenheidToString(.TellerEenheid)}"))
                                    End If
                                    ' If the value counts as null, the display falls back to
                                    ' SqlDateTime.MinValue. The date row uses the dd-MM-yyyy
                                    ' pattern and the time row uses 24-hour HH:mm.
                                    pl.Add(New PropertyList("Registratiedatum", FixDBNullDateTime(.RegistratiedatumTellerstand, CType(SqlDateTime.MinValue, Date)).ToString("dd-MM-yyyy")))
                                    pl.Add(New PropertyList("Registratietijd", FixDBNullDateTime(.RegistratietijdTellerstand, CType(SqlDateTime.MinValue, Date)).ToString("HH:mm")))
                                    ' An entry with empty name and value works as a spacer row
                                    ' before the provider section header.
                                    pl.Add(New PropertyList("", ""))
                                    pl.Add(New PropertyList("RDC gegevens:", ""))
                                    .AlleVelden = CreatePropertyList(rdwAnt, provider, pl, True, "", False)
                                End With
                                res.OK = True
                            Else
                                res.OK = False
                                res.Message = "Geen antwoord ontvangen."
                                res.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            ' Errors during the call or the mapping become a DienstOpvraag Result,
                            ' and the request is passed along serialized by ToXML.
                            res = HandleException(ex, dienst, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.OKR_opvoerenTellerstandOnderhoud, ToXML(rdw))
                        Finally
                            ' Finally disposes the proxy whether the call succeeded, returned
                            ' Nothing or threw.
                            dienst.Dispose()
                            dienst = Nothing
                        End Try
                    End If

                ' VWE wraps the reading in a data object and adds a client block that carries both
                ' reseller and end-user credentials.
                Case RDW_Provider.VWE
                    Dim rdw As New VWE.OKR.VersturenTellerstandRequestV2
                    With data.Aanvraag
                        Dim tsd As New VWE.OKR.VersturenTellerstandDataV2
                        ' Only the Geen_Teller unit is refused here, so a reading of 0 with a real
                        ' unit passes through to the service.
                        If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                            res.OK = False
                            res.Message = "'Geen Teller' is niet meer toegestaan bij OKR."
                            res.Code = Result.ErrorCodes.DienstOpvraag
                            Return res
                        Else
                            tsd.tellerstand = .Tellerstand
                        End If
                        ' The unit travels as text and the bron code as its enum name. The answer
                        ' turns them back with StringToTellerstandEenheid and Enum.Parse.
                        tsd.afstandseenheidtellerstand = TellerstandEenheidToString(.TellerEenheid)
                        tsd.broncodetellerstand = .Broncode.ToString
                        tsd.kenteken = .Kenteken
                        rdw.tellerstanddata = tsd
                        ' The RDC number is used as the end-user customer number, and the empty
                        ' session key makes VWEClientOKR create an empty session object.
                        rdw.client = VWEClientOKR(username, password, .RDCNummer, "")
                    End With
                    Dim dienst As New VWE.OKR.wsOKR
                    res = AddSecurityHeaders(dienst, username, password, provider, "RDW Diensten", Nothing)
                    If res.ToBoolean Then
                        Try
                            Dim rdwAnt As VWE.OKR.VersturenTellerstandResponseV2
                            Dim t As New Threader
                            rdwAnt = CType(t.ThreadedFunctionBlocking(Function(d)
                                                                          Return dienst.VersturenTellerstandRDWv2(CType(d, VWE.OKR.VersturenTellerstandRequestV2))
                                                                      End Function, rdw), VWE.OKR.VersturenTellerstandResponseV2)
                            ' AndAlso makes sure the check helper only runs on a non-null answer.
                            ' A False from it leads to the same 'no answer' SOAP error as a
                            ' missing response.
                            If rdwAnt IsNot Nothing AndAlso CheckVWEAntwoordOKR(rdwAnt.loginresult, rdwAnt.transactie) Then
                                With data.Antwoord
                                    ' Enum.Parse throws if the returned bron code matches no
                                    ' RDW_OKRBroncode name, and that exception ends in the inner
                                    ' Catch.
                                    .Broncode = CType([Enum].Parse(GetType(RDW_OKRBroncode), rdwAnt.tellerstanddata.broncodetellerstand), RDW_OKRBroncode)
                                    ' On this path the registration timestamp comes from the
                                    ' transaction block, and both the date and time fields below
                                    ' are derived from it.
                                    .DatumTijdRegistratie = rdwAnt.transactie.datumtijdregistratierdw
                                    .TellerEenheid = StringToTellerstandEenheid(rdwAnt.tellerstanddata.afstandseenheidtellerstand)
                                    .Tellerstand = rdwAnt.tellerstanddata.tellerstand
                                    .Kenteken = rdwAnt.tellerstanddata.kenteken
                                    .RegistratiedatumTellerstand = FixDBNullDateTime(.DatumTijdRegistratie, Date.MinValue).Date
                                    .RegistratietijdTellerstand = FixDBNullDateTime(.DatumTijdRegistratie, Date.MinValue)

                                    Dim pl As New List(Of PropertyList)
                                    pl.Add(New PropertyList("Kenteken", .Kenteken))
                                    If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                                        pl.Add(New PropertyList("Tellerstand", "Geen teller"))
                                    Else
                                        pl.Add(New PropertyList("Tellerstand", $"{ .Tellerstand} {TellerstandEenheidToString(.TellerEenheid)}"))
                                    End If
                                    pl.Add(New PropertyList("Registratiedatum", FixDBNullDateTime(.RegistratiedatumTellerstand, CType(SqlDateTime.MinValue, Date)).ToString("dd-MM-yyyy")))
                                    pl.Add(New PropertyList("Registratietijd", FixDBNullDateTime(.RegistratietijdTellerstand, CType(SqlDateTime.MinValue, Date)).ToString("HH:mm")))
                                    pl.Add(New PropertyList("", ""))
                                    pl.Add(New PropertyList("VWE gegevens:", ""))
                                    .AlleVelden = CreatePropertyList(rdwAnt, provider, pl, True, "", False)
                                End With
                                res.OK = True
                            Else
                                res.OK = False
                                res.Message = "Geen antwoord ontvangen."
                                res.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            res = HandleException(ex, dienst, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.OKR_opvoerenTellerstandOnderhoud, ToXML(rdw))
                        Finally
                            dienst.Dispose()
                            dienst = Nothing
                        End Try
                    End If

                ' A2SP adds headers before building anything. The reading and the other fields go
                ' to the service as separate arguments instead of a request object.
                Case RDW_Provider.A2SP
                    Dim dienst As New A2SP.OKR.Backend_TellerstandService
                    res = AddSecurityHeaders(dienst, username, password, provider, "RDW Diensten", Nothing)
                    If res.ToBoolean Then
                        Try
                            Dim rdwAnt As A2SP.OKR.Backend_Tellerstand_Result_Registreren
                            With data.Aanvraag
                                Dim ts As New A2SP.OKR.Cls_Backend_DataTypes_Rdw_TellerSimpel
                                ' This Return sits inside the Try, so the Finally still disposes
                                ' the proxy before the failed Result goes back to the caller.
                                If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                                    res.OK = False
                                    res.Message = "'Geen Teller' is niet meer toegestaan bij OKR."
                                    res.Code = Result.ErrorCodes.DienstOpvraag
                                    Return res
                                Else
                                    ts.stand = .Tellerstand
                                End If
                                ts.eenheid = TellerstandEenheidToString(.TellerEenheid)
                                ' ThreaderV2 is typed and disposable. The lambda captures dienst
                                ' and the Aanvraag fields through the enclosing With, so no
                                ' untyped argument or cast is needed.
                                Using t As New ThreaderV2(Of A2SP.OKR.Backend_Tellerstand_Result_Registreren)
                                    rdwAnt = t.ThreadedFunctionBlocking(Function() dienst.Backend_Tellerstand_Registreren(username, password, .RDCNummer, "", .DatumTijdRegistratie, ts, .KentekenFormaat, .Kenteken))
                                    If rdwAnt IsNot Nothing Then
                                        With data.Antwoord
                                            ' The bron code arrives as text and is parsed by enum
                                            ' name; an unknown name throws into the inner Catch.
                                            .Broncode = CType([Enum].Parse(GetType(RDW_OKRBroncode), rdwAnt.codeBron), RDW_OKRBroncode)
                                            ' The date and the time arrive as separate strings and
                                            ' are converted by the A2SP helpers.
                                            .RegistratiedatumTellerstand = A2SPDatestringToDate(rdwAnt.registratieDatum)
                                            .RegistratietijdTellerstand = A2SPTimestringToDateTime(rdwAnt.registratieTijd)
                                            ' The combined timestamp takes the calendar date of
                                            ' the first value and the time of day of the second.
                                            ' For example, a date at 00:00 plus a time of 14:07:30
                                            ' gives that date at 14:07:30.
                                            .DatumTijdRegistratie = .RegistratiedatumTellerstand.Date.Add(.RegistratietijdTellerstand.TimeOfDay)

                                            ' A missing teller block or an empty unit is mapped to
                                            ' Geen_Teller with reading 0, so the summary row shows
                                            ' "Geen teller".
                                            If rdwAnt.teller Is Nothing OrElse String.IsNullOrEmpty(rdwAnt.teller.eenheid) Then
                                                .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                                                .Tellerstand = 0
                                            Else
                                                .TellerEenheid = StringToTellerstandEenheid(rdwAnt.teller.eenheid)
                                                ' A null stand falls back to 0 through FixDBNullInt.
                                                .Tellerstand = FixDBNullInt(rdwAnt.teller.stand, 0)
                                            End If

                                            .Kenteken = rdwAnt.kenteken

                                            Dim pl As New List(Of PropertyList)
                                            pl.Add(New PropertyList("Kenteken", .Kenteken))
                                            If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                                                pl.Add(New PropertyList("Tellerstand", "Geen teller"))
                                            Else
                                                pl.Add(New PropertyList("Tellerstand", $"{ .Tellerstand} {TellerstandEenheidToString(.TellerEenheid)}"))
                                            End If
                                            pl.Add(New PropertyList("Registratiedatum", FixDBNullDateTime(.RegistratiedatumTellerstand, CType(SqlDateTime.MinValue, Date)).ToString("dd-MM-yyyy")))
                                            pl.Add(New PropertyList("Registratietijd", FixDBNullDateTime(.RegistratietijdTellerstand, CType(SqlDateTime.MinValue, Date)).ToString("HH:mm")))
                                            pl.Add(New PropertyList("", ""))
                                            ' A non-empty melding adds a row in the form
                                            ' soort.nummer - text. For example, soort "W", nummer
                                            ' 12 and text "x" give "W.12 - x", followed by a
                                            ' spacer row.
                                            If Not String.IsNullOrEmpty(rdwAnt.melding) Then
                                                pl.Add(New PropertyList With {.Name = "Melding RDW", .Value = $"{rdwAnt.meldingSoort}.{rdwAnt.meldingNummer} - {rdwAnt.melding}"})
                                                pl.Add(New PropertyList("", ""))
                                            End If
                                            pl.Add(New PropertyList("A2SP gegevens:", ""))
                                            .AlleVelden = CreatePropertyList(rdwAnt, provider, pl, True, "", False)

                                            ' Soort F or S marks the registration as failed even
                                            ' though a response arrived. AlleVelden is already
                                            ' filled, so the caller still gets the details. Exit
                                            ' Try skips setting OK to True. Any other soort counts
                                            ' as success.
                                            If Not String.IsNullOrEmpty(rdwAnt.meldingSoort) Then
                                                If rdwAnt.meldingSoort = "F" _
                                                OrElse rdwAnt.meldingSoort = "S" Then
                                                    res.OK = False
                                                    res.Message = $"{rdwAnt.meldingSoort}.{rdwAnt.meldingNummer} - {rdwAnt.melding}"
                                                    res.Code = Result.ErrorCodes.DienstOpvraag
                                                    Exit Try
                                                End If
                                            End If
                                            res.OK = True
                                        End With
                                    Else
                                        ' Only a Nothing response reaches this branch; a response
                                        ' with an error melding is handled above.
                                        res.OK = False
                                        res.Message = "Geen antwoord ontvangen."
                                        res.Code = Result.ErrorCodes.SOAP
                                    End If
                                End Using
                            End With
                        Catch ex As Exception
                            ' Unlike the other branches, an empty string is passed instead of
                            ' request XML, because there is no request object to serialize.
                            res = HandleException(ex, dienst, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.OKR_opvoerenTellerstandOnderhoud, "")
                        Finally
                            dienst.Dispose()
                            dienst = Nothing
                        End Try
                    End If
            End Select

        Catch ex As Exception
            ' The outer Catch covers errors outside the inner Try blocks, such as the enum casts
            ' while building a request, VWEClientOKR or AddSecurityHeaders. It uses the broader
            ' Dienst error code.
            res = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.OKR_opvoerenTellerstandOnderhoud, "")
        End Try
        ' Apart from the early 'Geen Teller' returns, every path ends here with whatever Result
        ' the chosen branch left in res.
        Return res
    End Function

#End Region

#Region "HelpFunctions"

    ''' <summary>
    ''' Builds the VWE authentication block: the reseller part always comes from the class's
    ''' VWEReseller values, and the end-user part from the arguments. It also sets a session and a
    ''' short reference.
    ''' </summary>
    Private Function VWEClientOKR(enduserUsername As String, enduserPassword As String, enduserNr As String, Optional sessionKey As String = "") As VWE.OKR.cClient
        Dim cl As New VWE.OKR.cClient
        Dim authenticatie As New VWE.OKR.cAuthenticatie
        Dim reseller As New VWE.OKR.cReseller
        Dim eindgebruiker As New VWE.OKR.cEindgebruiker
        reseller.inlognaam = VWEResellerUser
        reseller.klantnummer = VWEResellerNr
        reseller.wachtwoord = VWEResellerPassword
        eindgebruiker.inlognaam = enduserUsername
        eindgebruiker.klantnummer = enduserNr
        eindgebruiker.wachtwoord = enduserPassword
        ' In test mode the end-user credentials are overwritten with the reseller's own values and
        ' a fixed easykeycode, so the arguments are ignored.
        If TestModus Then
            eindgebruiker.inlognaam = VWEResellerUser
            eindgebruiker.klantnummer = VWEResellerNr
            eindgebruiker.wachtwoord = VWEResellerPassword
            eindgebruiker.easykeycode = "000000"
        End If
        authenticatie.reseller = reseller
        authenticatie.eindgebruiker = eindgebruiker
        cl.authenticatie = authenticatie
        With cl
            ' An empty session key still gives a new, empty cSessie object, so sessie is never
            ' Nothing after this block.
            If sessionKey <> "" Then
                .sessie = New VWE.OKR.cSessie With {.sessionkey = sessionKey}
            Else
                .sessie = New VWE.OKR.cSessie()
            End If
            ' The reference is the last six characters of the current tick count, so a ticks value
            ' ending in 456789 gives "456789". Right returns the whole string if it is shorter.
            .referentie = New VWE.OKR.cClientReferentie With {.info = Right(Now.Ticks.ToString, 6)}
        End With
        Return cl
    End Function

    ''' <summary>
    ''' Returns True or throws, with no path returning False. A non-zero login code throws "code:
    ''' melding", so code 12 with melding "x" gives "12: x". A Nothing login result skips that
    ''' check, a Nothing transactie counts as success, and any statuscode other than "00" throws
    ''' "statuscode: kortemelding".
    ''' </summary>
    Private Function CheckVWEAntwoordEDD(ByRef loginResult As VWE.EDD.cLoginResult, ByRef transactie As VWE.EDD.TransactieOutputV3) As Boolean
        Dim res As Boolean = False
        If loginResult IsNot Nothing AndAlso loginResult.code <> 0 Then
            Dim mld As String = $"{loginResult.code}: {loginResult.melding}"
            Throw New Exception(mld)
        End If
        If transactie Is Nothing Then
            res = True
        Else
            ' The status is compared as text, so "0" or " 00" are not equal to "00" and throw.
            If transactie.statuscode <> "00" Then
                Dim mld As String = $"{transactie.statuscode}: {transactie.kortemelding}"
                Throw New Exception(mld)
            End If
            res = True
        End If
        Return res
    End Function

    ''' <summary>
    ''' Same checks as the EDD variant, applied to the ORAD login and transaction types: it throws
    ''' on a non-zero login code or a statuscode other than "00", and otherwise returns True.
    ''' </summary>
    Private Function CheckVWEAntwoordORAD(ByRef loginResult As VWE.ORAD.cLoginResult, ByRef transactie As VWE.ORAD.TransactieOutputV3) As Boolean
        Dim res As Boolean = False
        If loginResult IsNot Nothing AndAlso loginResult.code <> 0 Then
            Dim mld As String = $"{loginResult.code}: {loginResult.melding}"
            Throw New Exception(mld)
        End If
        If transactie Is Nothing Then
            res = True
        Else
            If transactie.statuscode <> "00" Then
                Dim mld As String = $"{transactie.statuscode}: {transactie.kortemelding}"
                Throw New Exception(mld)
            End If
            res = True
        End If
        Return res
    End Function

    ''' <summary>
    ''' Logic identical to CheckVWEAntwoordORAD on the same ORAD types. A Nothing transactie is
    ''' accepted, and only a non-"00" status or a failed login throws.
    ''' </summary>
    Private Function CheckVWEAntwoordORAD_Vrijwaringsbewijs(ByRef loginResult As VWE.ORAD.cLoginResult, ByRef transactie As VWE.ORAD.TransactieOutputV3) As Boolean
        Dim res As Boolean = False
        If loginResult IsNot Nothing AndAlso loginResult.code <> 0 Then
            Dim mld As String = $"{loginResult.code}: {loginResult.melding}"
            Throw New Exception(mld)
        End If
        If transactie Is Nothing Then
            res = True
        Else
            If transactie.statuscode <> "00" Then
                Dim mld As String = $"{transactie.statuscode}: {transactie.kortemelding}"
                Throw New Exception(mld)
            End If
            res = True
        End If
        Return res
    End Function

    ''' <summary>
    ''' Despite its name, this takes the ORV service's types. It throws on a failed login or a
    ''' non-"00" statuscode and otherwise returns True.
    ''' </summary>
    Private Function CheckVWEAntwoordORB(ByRef loginResult As VWE.ORV.cLoginResult, ByRef transactie As VWE.ORV.TransactieOutputV3) As Boolean
        Dim res As Boolean = False
        If loginResult IsNot Nothing AndAlso loginResult.code <> 0 Then
            Dim mld As String = $"{loginResult.code}: {loginResult.melding}"
            Throw New Exception(mld)
        End If
        If transactie Is Nothing Then
            res = True
        Else
            If transactie.statuscode <> "00" Then
                Dim mld As String = $"{transactie.statuscode}: {transactie.kortemelding}"
                Throw New Exception(mld)
            End If
            res = True
        End If
        Return res
    End Function

    ''' <summary>
    ''' Works on the ORV_B2B types, where the transaction is a TransactieResultaatOutput. The same
    ''' rules apply: it throws "code: melding" or "statuscode: kortemelding", and otherwise returns
    ''' True.
    ''' </summary>
    Private Function CheckVWEAntwoordORV_B2B(ByRef loginResult As VWE.ORV_B2B.cLoginResult, ByRef transactie As VWE.ORV_B2B.TransactieResultaatOutput) As Boolean
        Dim res As Boolean = False
        If loginResult IsNot Nothing AndAlso loginResult.code <> 0 Then
            Dim mld As String = $"{loginResult.code}: {loginResult.melding}"
            Throw New Exception(mld)
        End If
        If transactie Is Nothing Then
            res = True
        Else
            If transactie.statuscode <> "00" Then
                Dim mld As String = $"{transactie.statuscode}: {transactie.kortemelding}"
                Throw New Exception(mld)
            End If
            res = True
        End If
        Return res
    End Function

    ''' <summary>
    ''' OREH variant of the same check. It returns True when the login code is 0 or the login result
    ''' is Nothing, and when the transactie is Nothing or has status "00"; in every other case it
    ''' throws.
    ''' </summary>
    Private Function CheckVWEAntwoordOREH(ByRef loginResult As VWE.OREH.cLoginResult, ByRef transactie As VWE.OREH.TransactieOutputV3) As Boolean
        Dim res As Boolean = False
        If loginResult IsNot Nothing AndAlso loginResult.code <> 0 Then
            Dim mld As String = $"{loginResult.code}: {loginResult.melding}"
            Throw New Exception(mld)
        End If
        If transactie Is Nothing Then
            res = True
        Else
            If transactie.statuscode <> "00" Then
                Dim mld As String = $"{transactie.statuscode}: {transactie.kortemelding}"
                Throw New Exception(mld)
            End If
            res = True
        End If
        Return res
    End Function

#End Region

End Class
