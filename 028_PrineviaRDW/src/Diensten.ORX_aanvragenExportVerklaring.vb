' Requests an export registration certificate for a vehicle from one of three providers (RDC, VWE
' or A2SP) and copies the provider's reply back into the caller's data. The single method reads
' data.Aanvraag and maps the exporter, odometer and registration-document fields into the chosen
' provider's own request type. It then opens that provider's service through AddSecurityHeaders,
' makes the call through a Threader wrapper, fills data.Antwoord and returns a Result. Each branch
' disposes its service on every path once the service exists. Exceptions inside a branch's inner
' Try reach HandleException with DienstOpvraag, and any others reach the outer handler with
' Dienst.
Imports Prinevia.Common
Imports Prinevia.Generic

Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Imports RestSharp

Partial Public Class Diensten

#Region "DienstenORX"

    ''' <summary>
    ''' The answer is written into data.Antwoord in place, so the caller reads it from the same
    ''' object it passed in. data.Antwoord.Voertuig is written through without being created, so it
    ''' must already exist. A provider value that matches no Case returns the initial failed Result
    ''' untouched.
    ''' </summary>
    Public Function dienstORX_aanvragenExportVerklaring(ByRef data As dataORX_aanvragenExportVerklaring, provider As RDW_Provider, username As String, password As String) As Diensten.Result

        ' Starts as a failure; only a branch that gets a usable answer sets OK to True.
        Dim result As New Result(False)

        Try

            '***** Verstuur
            Select Case provider

                ' RDC branch: the whole request is built before any Try of its own, so a mapping
                ' error here is handled by the outer Catch with code Dienst rather than
                ' DienstOpvraag.
                Case RDW_Provider.RDC

                    Dim mydata As New Prinevia.RDW.RDC.ORX.aanvragenExportKentekenbewijsDienstverleningVraag
                    With data.Aanvraag

                        Dim rdcAdresExporteur As New Prinevia.RDW.RDC.ORX.Adres
                        rdcAdresExporteur.landcode = .Exporteur.AdresExporteur.Landcode.ToString
                        ' The street is passed through MaxLength with 24; the A2SP branch sends
                        ' the street without this limit.
                        rdcAdresExporteur.straat = Common.StringFunctions.MaxLength(.Exporteur.AdresExporteur.Straat, 24)
                        rdcAdresExporteur.woonplaats = .Exporteur.AdresExporteur.Woonplaats

                        Dim rdcExporteur As New Prinevia.RDW.RDC.ORX.Exporteur
                        rdcExporteur.adresExporteur = rdcAdresExporteur
                        rdcExporteur.legitimatieLandVanHerkomst = .Exporteur.LandVanHerkomstLegitimatie.ToString
                        rdcExporteur.naamExporteur = .Exporteur.NaamExporteur
                        rdcExporteur.legitimatienummer = .Exporteur.NummerLegitimatie
                        ' The legitimation type is converted by enum member name, so Enum.Parse
                        ' throws if the source name has no match in the RDC Legitimatiesoort enum.
                        ' That exception reaches the outer Catch.
                        rdcExporteur.legitimatiesoort = [Enum].Parse(GetType(Prinevia.RDW.RDC.ORX.Legitimatiesoort), .Exporteur.SoortLegitimatie.ToString)
                        mydata.exporteur = rdcExporteur

                        ' RDC takes either an empty GeenTeller element or a Tellerstand element,
                        ' never both.
                        If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                            Dim rdcGeenTeller As New Prinevia.RDW.RDC.ORX.GeenTeller
                            mydata.geenTeller = rdcGeenTeller
                        Else
                            Dim rdcTellerStand As New Prinevia.RDW.RDC.ORX.Tellerstand
                            rdcTellerStand.eenheid = .TellerEenheid
                            ' XmlSerializer only writes eenheid when this Specified flag is True,
                            ' so leaving it out would send the reading without its unit.
                            rdcTellerStand.eenheidSpecified = True
                            rdcTellerStand.Value = .Tellerstand.ToString
                            mydata.tellerstand = rdcTellerStand
                        End If

                        ' Item holds either a Kentekenbewijs or a Kentekencard. For any other
                        ' KentekenType, Item stays unset and the request goes out without a
                        ' document part.
                        If .KentekenType = RDW_KentekenType.Kenteken Then
                            Dim rdcKentekenbewijs As New Prinevia.RDW.RDC.ORX.Kentekenbewijs
                            rdcKentekenbewijs.controleletter = .KentekenControleLetter
                            rdcKentekenbewijs.duplicaatcode = .KentekenDuplicaatcode
                            rdcKentekenbewijs.kenteken = .Kenteken
                            rdcKentekenbewijs.meldcode = .Meldcode
                            mydata.Item = rdcKentekenbewijs
                        ElseIf .KentekenType = RDW_KentekenType.Kentekencard Then
                            Dim rdcKentekencard As New Prinevia.RDW.RDC.ORX.Kentekencard
                            rdcKentekencard.documentnummer = .CardDocumentnummer
                            rdcKentekencard.tenaamstellingscode1 = .CardTenaamstellingscode1
                            rdcKentekencard.tenaamstellingscode2 = .CardTenaamstellingscode2
                            mydata.Item = rdcKentekencard
                        End If

                        mydata.rdwBedrijfsnummer = .RDWBedrijfsnummer

                    End With

                    Dim service = New Prinevia.RDW.RDC.ORX.OrxService

                    ' If the security headers cannot be set, the Result from AddSecurityHeaders is
                    ' returned as is and the service is only disposed.
                    result = AddSecurityHeaders(service, username, password, provider, "RDW Diensten", Nothing)
                    If result.ToBoolean Then

                        Try

                            Dim threader As New Threader

                            ' The service method is handed to Threader.ThreadedFunctionBlocking
                            ' with mydata as its only argument, and the returned object is
                            ' assigned as the RDC answer type.
                            Dim myresult As Prinevia.RDW.RDC.ORX.aanvragenExportKentekenbewijsDienstverleningAntwoord = threader.ThreadedFunctionBlocking(AddressOf service.aanvragenExportKentekenbewijsDienstverlening, New Object() {mydata})

                            If myresult IsNot Nothing Then

                                ' Vehicle details are copied only when the answer carries a
                                ' voertuig. The other answer fields are copied even if they are
                                ' Nothing.
                                With data.Antwoord
                                    If myresult.voertuig IsNot Nothing Then
                                        .Voertuig.Chassisnummer = myresult.voertuig.chassisnummer
                                        .Voertuig.DatumEersteToelating = myresult.voertuig.datumEersteToelating
                                        .Voertuig.MeldendeInstantie = myresult.voertuig.meldendeInstantie
                                        .Voertuig.RDWVoertuigStatus = myresult.voertuig.voertuigstatus
                                        ' registratiedatumtijd fills both fields: the date part
                                        ' alone goes to the BeginDatum field, and the full date
                                        ' and time go to the BeginTijd field.
                                        .Voertuig.RDWVoertuigStatusBeginDatum = myresult.voertuig.registratiedatumtijd.Date
                                        .Voertuig.RDWVoertuigStatusBeginTijd = myresult.voertuig.registratiedatumtijd
                                        .Voertuig.SoortMeldendeInstantie = myresult.voertuig.soortMeldendeInstantie
                                        .Voertuig.TransactiecodeExport = myresult.voertuig.transactiecode
                                    End If
                                    .VervaldatumExportKenteken = myresult.vervaldatumExportKenteken
                                    .ExportKentekenBewijsPdf = myresult.exportkentekenbewijs
                                    .Kenteken = myresult.kenteken
                                    .ToelichtingVrijwaringsbewijs = myresult.toelichtingVrijwaringsbewijs
                                    .RDWMelding = myresult.rdwMelding

                                    ' All properties of the raw answer are also stored as a
                                    ' generic list, so values not mapped above stay available to
                                    ' the caller.
                                    .AlleVelden = CreatePropertyList(myresult, provider, Nothing, True, False, True)
                                End With

                                result.OK = True

                            Else
                                ' A Nothing answer without an exception counts as a SOAP failure.
                                result.OK = False
                                result.Message = "Geen antwoord ontvangen."
                                result.Code = Result.ErrorCodes.SOAP
                            End If

                        Catch ex As Exception
                            ' The serialized request is passed to HandleException along with the
                            ' exception and the service.
                            result = HandleException(ex, service, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_aanvragenExportVerklaring, ToXML(mydata))
                        Finally
                            ' Disposal sits in Finally, so the service is released after both
                            ' success and exception. Clearing the variable afterwards keeps it
                            ' from being used again in this branch.
                            service.Dispose()
                            service = Nothing
                        End Try

                    Else
                        service.Dispose()
                    End If

                ' VWE branch: the buyer (koper) is the exporter. VWE also takes name parts, birth
                ' date, postcode, house number and legitimation date and place, which RDC does not
                ' receive. As in the RDC branch, mapping runs outside the inner Try.
                Case RDW_Provider.VWE

                    Dim mydata As New VWE.EDD.VersturenInputV3

                    With data.Aanvraag

                        Dim vweKoper As New VWE.EDD.cKoper
                        Dim vweVoertuig As New VWE.EDD.VoertuigInputV3

                        vweKoper.achternaam = .Exporteur.AchternaamExporteur
                        vweKoper.geboortedatum = .Exporteur.GeboorteDatum
                        vweKoper.huisnummer = .Exporteur.AdresExporteur.Huisnummer
                        vweKoper.huisnummertoevoeging = .Exporteur.AdresExporteur.HuisnummerToevoeging
                        vweKoper.landcode = .Exporteur.AdresExporteur.Landcode.ToString
                        vweKoper.legitimatiedatum = .Exporteur.DatumLegitimatie
                        vweKoper.legitimatielandcode = .Exporteur.LandVanHerkomstLegitimatie.ToString
                        ' VWE receives the legitimation type as its enum name string, where RDC
                        ' parses it into its own enum and A2SP takes its integer value.
                        vweKoper.legitimatiesoortcode = .Exporteur.SoortLegitimatie.ToString
                        vweKoper.legitimatienummer = .Exporteur.NummerLegitimatie
                        vweKoper.legitimatieplaats = .Exporteur.PlaatsVanHerkomstLegitimatie
                        vweKoper.postcode = .Exporteur.AdresExporteur.Postcode
                        vweKoper.straat = Common.StringFunctions.MaxLength(.Exporteur.AdresExporteur.Straat, 24)
                        vweKoper.tussenvoegsels = .Exporteur.TussenvoegselsExporteur
                        vweKoper.voornaam = .Exporteur.VoornaamExporteur
                        vweKoper.woonplaats = .Exporteur.AdresExporteur.Woonplaats

                        vweVoertuig.kenteken = .Kenteken

                        If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                            ' "X" as the counter status code replaces both the reading and the
                            ' unit. The reply is read back the same way further down.
                            vweVoertuig.statuscodetellerstand = "X"
                        Else
                            vweVoertuig.tellerstand = .Tellerstand
                            ' The unit enum is turned into VWE's string form by ConversieFuncties,
                            ' and StringToTellerstandEenheid reverses this on the reply.
                            vweVoertuig.afstandseenheidtellerstand = ConversieFuncties.TellerstandEenheidToString(.TellerEenheid)
                        End If

                        If .KentekenType = RDW_KentekenType.Kenteken Then
                            vweVoertuig.meldcode = .Meldcode
                            vweVoertuig.kenteken = .Kenteken
                            vweVoertuig.controleletter = .KentekenControleLetter
                            vweVoertuig.duplicaatcode = .KentekenDuplicaatcode
                        ElseIf .KentekenType = RDW_KentekenType.Kentekencard Then
                            vweVoertuig.kentekendocumentnummer = .CardDocumentnummer
                            vweVoertuig.tenaamstellingscodedeel1 = .CardTenaamstellingscode1
                            vweVoertuig.tenaamstellingscodedeel2 = .CardTenaamstellingscode2
                        Else 'workaround; VWE pump meldcodes totaal te pletter, vandaar dubbele invulling
                            ' Only non-empty values are copied, so whichever of the two document
                            ' sets the caller filled in is sent, and empty strings leave the VWE
                            ' fields unset.
                            If Not String.IsNullOrEmpty(.Meldcode) Then
                                vweVoertuig.meldcode = .Meldcode
                            End If
                            If Not String.IsNullOrEmpty(.KentekenDuplicaatcode) Then
                                vweVoertuig.duplicaatcode = .KentekenDuplicaatcode
                            End If
                            If Not String.IsNullOrEmpty(.KentekenControleLetter) Then
                                vweVoertuig.controleletter = .KentekenControleLetter
                            End If
                            If Not String.IsNullOrEmpty(.Kenteken) Then
                                vweVoertuig.kenteken = .Kenteken
                            End If
                            If Not String.IsNullOrEmpty(.CardDocumentnummer) Then
                                vweVoertuig.kentekendocumentnummer = .CardDocumentnummer
                            End If
                            If Not String.IsNullOrEmpty(.CardTenaamstellingscode1) Then
                                vweVoertuig.tenaamstellingscodedeel1 = .CardTenaamstellingscode1
                            End If
                            If Not String.IsNullOrEmpty(.CardTenaamstellingscode2) Then
                                vweVoertuig.tenaamstellingscodedeel2 = .CardTenaamstellingscode2
                            End If
                        End If

                        ' Both gaiknr fields always get the same fixed literal, whatever the
                        ' input.
                        vweVoertuig.gaiknr1 = "**********"
                        vweVoertuig.gaiknr2 = "**********"

                        mydata.koper = vweKoper
                        mydata.voertuig = vweVoertuig

                        ' The client block is built from the credentials, the RDC number from the
                        ' request and an empty string as the last argument.
                        mydata.client = VWEClientEDD(username, password, .RDCNummer, "")

                    End With

                    Dim service As New VWE.EDD.xmlMode_EDD
                    result = AddSecurityHeaders(service, username, password, provider, "RDW Diensten", Nothing)
                    If result.ToBoolean Then

                        Try
                            Dim threader As New Threader

                            Dim myresult As VWE.EDD.VersturenOutputV3 = threader.ThreadedFunctionBlocking(AddressOf service.VersturenV3, New Object() {mydata})

                            ' Success needs both a non-Nothing answer and a passing
                            ' CheckVWEAntwoordEDD on the login result and transaction. A received
                            ' answer that fails the check gets the same "Geen antwoord ontvangen."
                            ' message as a missing one.
                            If myresult IsNot Nothing AndAlso CheckVWEAntwoordEDD(myresult.loginresult, myresult.transactie) Then

                                With data.Antwoord

                                    ' The chain client.authenticatie.eindgebruiker is not checked
                                    ' for Nothing, so an answer without it raises an exception
                                    ' that the Catch below handles.
                                    .RDCNummer = myresult.client.authenticatie.eindgebruiker.klantnummer

                                    ' The comparison uses ToUpper, so "x" and "X" both mean no
                                    ' counter. An empty or missing status code means a reading is
                                    ' present. For example, status "" with tellerstand 120000
                                    ' copies 120000 and converts the unit string.
                                    If String.IsNullOrEmpty(myresult.voertuig.statuscodetellerstand) OrElse myresult.voertuig.statuscodetellerstand.ToUpper <> "X" Then
                                        .Tellerstand = myresult.voertuig.tellerstand
                                        .TellerEenheid = ConversieFuncties.StringToTellerstandEenheid(myresult.voertuig.afstandseenheidtellerstand)
                                    Else
                                        .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                                    End If

                                    .Kenteken = myresult.voertuig.kenteken
                                    .Meldcode = myresult.voertuig.meldcode

                                    If myresult.transactie IsNot Nothing Then
                                        .RDWMelding = myresult.transactie.kortemelding
                                        If Not String.IsNullOrEmpty(myresult.transactie.extramelding) Then
                                            ' The extra message goes on a new line after the short
                                            ' one, so "A" and "B" become "A", a line break, then
                                            ' "B".
                                            .RDWMelding &= vbNewLine & myresult.transactie.extramelding
                                        End If

                                        .VervaldatumExportKenteken = myresult.transactie.vervaldatumexportkenteken
                                        .Voertuig.TransactiecodeExport = myresult.transactie.transactiecoderdw
                                        .Voertuig.DatumEersteToelating = myresult.transactie.datumtijdeerstetoelating
                                        ' VWE returns the PDF as a Base64 string, which is decoded
                                        ' here into the PDF field. RDC returns it ready to store.
                                        .ExportKentekenBewijsPdf = Base64Decode(myresult.transactie.exportkentekenbewijsdeel2document)
                                    End If

                                    ' Unlike the RDC call, the fourth-from-last argument here is
                                    ' an empty string and the last flag is False.
                                    .AlleVelden = CreatePropertyList(myresult, provider, Nothing, True, "", False)

                                End With

                                result.OK = True

                            Else
                                result.OK = False
                                result.Message = "Geen antwoord ontvangen."
                                result.Code = Result.ErrorCodes.SOAP
                            End If

                        Catch ex As Exception
                            ' Same handling as in the RDC branch, again with the serialized VWE
                            ' request.
                            result = HandleException(ex, service, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_aanvragenExportVerklaring, ToXML(mydata))
                        Finally
                            service.Dispose()
                            service = Nothing
                        End Try
                    Else
                        service.Dispose()
                    End If

                ' A2SP branch: the service is opened first, and the request is built inside the
                ' Try, so mapping errors such as a non-numeric house number in CInt are reported
                ' through HandleException with DienstOpvraag.
                Case RDW_Provider.A2SP

                    Dim serviceEDD As New Prinevia.RDW.A2SP.EDD.Backend_EdService

                    '* Open Service
                    result = AddSecurityHeaders(serviceEDD, username, password, provider, "RDW Diensten", Nothing)
                    If result.ToBoolean Then

                        Try

                            With data.Aanvraag

                                Dim kentekengegevens As New Prinevia.RDW.A2SP.EDD.Cls_Backend_DataTypes_Rdw_Kentekengegevens

                                ' Any KentekenType other than Kenteken is treated as a card here,
                                ' unlike the RDC branch, which sends no document for other types.
                                ' The duplicate code and registration below are sent in both
                                ' cases.
                                If .KentekenType = RDW_KentekenType.Kenteken Then
                                    kentekengegevens.controleLetterKentekenbewijs = .KentekenControleLetter
                                    kentekengegevens.meldcode = .Meldcode
                                Else
                                    kentekengegevens.kentekendocumentnummer = .CardDocumentnummer
                                    kentekengegevens.tenaamstellingscode1 = .CardTenaamstellingscode1
                                    kentekengegevens.tenaamstellingscode2 = .CardTenaamstellingscode2
                                End If

                                kentekengegevens.duplicaatcode = .KentekenDuplicaatcode
                                kentekengegevens.kenteken = .Kenteken
                                ' Both lamineercode fields always get the same fixed literal,
                                ' whatever the input.
                                kentekengegevens.lamineercode1 = "xxxxxxxxxx"
                                kentekengegevens.lamineercode2 = "xxxxxxxxxx"

                                Dim teller As New Prinevia.RDW.A2SP.EDD.Cls_Backend_DataTypes_Rdw_Teller

                                If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
                                    teller.statuscode = "X"
                                Else
                                    teller.stand = .Tellerstand
                                    ' A2SP uses the same unit string form as VWE.
                                    teller.eenheid = ConversieFuncties.TellerstandEenheidToString(.TellerEenheid) 'a2SP
                                End If

                                Dim statusVoertuigToegevoegdeGegevens As New Prinevia.RDW.A2SP.EDD.Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens
                                statusVoertuigToegevoegdeGegevens.legitimatie = New Prinevia.RDW.A2SP.EDD.Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens_Legitimatie
                                statusVoertuigToegevoegdeGegevens.naw = New Prinevia.RDW.A2SP.EDD.Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens_Naw

                                statusVoertuigToegevoegdeGegevens.legitimatie.legitimatieHerkomst = .Exporteur.LandVanHerkomstLegitimatie
                                statusVoertuigToegevoegdeGegevens.legitimatie.legitimatieNummer = .Exporteur.NummerLegitimatie
                                ' A2SP takes the legitimation type as the enum's integer value,
                                ' not its name.
                                statusVoertuigToegevoegdeGegevens.legitimatie.legitimatieSoort = CType(.Exporteur.SoortLegitimatie, Integer)

                                statusVoertuigToegevoegdeGegevens.naw.huisnummer = CInt(.Exporteur.AdresExporteur.Huisnummer)
                                statusVoertuigToegevoegdeGegevens.naw.huisnummerToevoeging = .Exporteur.AdresExporteur.HuisnummerToevoeging
                                statusVoertuigToegevoegdeGegevens.naw.landcode = .Exporteur.AdresExporteur.Landcode
                                statusVoertuigToegevoegdeGegevens.naw.naam = .Exporteur.NaamExporteur
                                statusVoertuigToegevoegdeGegevens.naw.postcode = .Exporteur.AdresExporteur.Postcode
                                statusVoertuigToegevoegdeGegevens.naw.straat = .Exporteur.AdresExporteur.Straat
                                statusVoertuigToegevoegdeGegevens.naw.woonplaats = .Exporteur.AdresExporteur.Woonplaats

                                ' The typed ThreaderV2 is disposed at End Using. The lambda builds
                                ' the input object inline from the three parts assembled above.
                                Using ts As New ThreaderV2(Of Prinevia.RDW.A2SP.EDD.Backend_Ed_Result_OpgaveKentekenUitvoerverklaring)

                                    Dim myresult As Prinevia.RDW.A2SP.EDD.Backend_Ed_Result_OpgaveKentekenUitvoerverklaring = ts.ThreadedFunctionBlocking(Function() serviceEDD.opgaveKentekenUitvoerverklaring(New Prinevia.RDW.A2SP.EDD.Cls_Backend_Input_Edd_OpgaveKentekenUitvoerverklaring With {.kenteken = kentekengegevens, .teller = teller, .statusVoertuigToegevoegdeGegevens = statusVoertuigToegevoegdeGegevens}))

                                    If myresult IsNot Nothing Then
                                        With data.Antwoord

                                            If myresult.kentekengegevens IsNot Nothing Then
                                                .Kenteken = MainLib.FixDBNullString(myresult.kentekengegevens.kenteken, "")
                                                .Meldcode = MainLib.FixDBNullString(myresult.kentekengegevens.meldcode, "")
                                            End If

                                            ' A2SP returns dates as strings, which
                                            ' A2SPDatestringToDate converts. The expiry date is
                                            ' converted even when other parts of the answer are
                                            ' missing.
                                            .VervaldatumExportKenteken = GenericFunctions.A2SPDatestringToDate(myresult.vervaldatumexportkenteken)

                                            If myresult.statusVoertuiggegevens IsNot Nothing Then
                                                .Voertuig.TransactiecodeExport = myresult.statusVoertuiggegevens.transactiecode
                                            End If

                                            If myresult.voertuiggegevens IsNot Nothing Then
                                                .Voertuig.DatumEersteToelating = GenericFunctions.A2SPDatestringToDate(myresult.voertuiggegevens.datumEersteToelating)
                                            End If

                                            ' The null-conditional operator skips the PDF when
                                            ' documenten itself is Nothing, as well as when the
                                            ' part-two document is missing.
                                            If myresult.documenten?.exportkentekenbewijsdeel2 IsNot Nothing Then
                                                .ExportKentekenBewijsPdf = Base64Decode(myresult.documenten.exportkentekenbewijsdeel2)
                                            End If

                                            ' The current .AlleVelden is passed in, where the
                                            ' other branches pass Nothing.
                                            .AlleVelden = CreatePropertyList(myresult, provider, .AlleVelden, True, "", True)

                                        End With

                                        If Not String.IsNullOrEmpty(myresult.meldingSoort) Then
                                            ' A message of type "F" or "S" turns a received answer
                                            ' into a failure, while any other type, or none, still
                                            ' counts as success. For example, type "F", number 12
                                            ' and text "t" give "F.12 - t".
                                            If myresult.meldingSoort = "F" OrElse myresult.meldingSoort = "S" Then
                                                result.OK = False
                                                result.Message = $"{myresult.meldingSoort}.{myresult.meldingNummer} - {myresult.melding}"
                                                result.Code = Result.ErrorCodes.DienstOpvraag
                                                ' Exit Select leaves the Using, With and Try blocks,
                                                ' so ts is still disposed and the Finally still
                                                ' disposes serviceEDD. result.OK = True below is
                                                ' skipped.
                                                Exit Select
                                            End If
                                        End If
                                        result.OK = True

                                    Else
                                        result.OK = False
                                        result.Message = "Geen antwoord ontvangen."
                                        result.Code = Result.ErrorCodes.SOAP
                                    End If

                                End Using

                            End With

                        Catch ex As Exception
                            ' No request XML is passed here, because the A2SP input object only
                            ' exists inside the lambda.
                            result = HandleException(ex, serviceEDD, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.ORX_aanvragenExportVerklaring, "")
                        Finally
                            serviceEDD.Dispose()
                            serviceEDD = Nothing
                        End Try

                    Else
                        ' When the headers fail, the Result from AddSecurityHeaders is returned
                        ' and the service is only disposed.
                        serviceEDD.Dispose()
                    End If

            End Select

        Catch ex As Exception
            ' Catches what the branches do not, such as RDC and VWE mapping errors. No service is
            ' passed, and the code is Dienst instead of DienstOpvraag.
            result = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.ORX_aanvragenExportVerklaring, "")
        End Try

        Return result

    End Function

#End Region

End Class
