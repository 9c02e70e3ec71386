' Queries one of three external vehicle-data web services for the technical data of a single
' vehicle and copies the answer into a shared, provider-neutral result model. The caller fills
' data.Aanvraag and picks a provider. The matching branch adds security headers, makes one
' blocking call, and maps that provider's response shape onto data.Antwoord. Every branch writes
' its outcome into the same resultaat object. Only when resultaat.OK is set does the shared tail
' build the condensed BeknopteVelden summary from data.Antwoord, so that summary looks the same
' whichever provider answered. Each branch disposes its service proxy in a Finally block, and an
' outer handler turns any remaining exception into a Result.
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Prinevia.Generic
Partial Public Class Diensten

#Region "Voertuig"

#Region "Eerste Keuringsinstantie APK"

#Region "DienstOpvragenTechnischegegevensTbvKeuringsinstantie"
    ''' <summary>
    ''' data is passed ByRef: only data.Aanvraag is read, and data.Antwoord is filled in place, so
    ''' the caller sees the mapped fields through the same object. The returned Result tells the
    ''' caller whether those fields come from a successful call. A provider value that matches none
    ''' of the three Case branches skips the Select entirely and reaches the summary check with the
    ''' result constructed below, untouched.
    ''' </summary>
    Public Function dienstEKIAPK_OpvragenTechnischeGegevensTbvKeuringsinstantie(ByRef data As dataEKIAPK_OpvragenTechnischeGegevensTbvKeuringsinstantie, provider As RDW_Provider,
                                                                                username As String, password As String) As Diensten.Result
        ' Starting value of the result. Each provider branch overwrites it with the outcome of
        ' AddSecurityHeaders first, and then with the outcome of the service call.
        Dim resultaat As New Diensten.Result(False)
        Try
            ' Each provider has its own proxy type, request shape and response shape. The branches
            ' therefore differ in how they build the request and map the answer, but all of them
            ' fill the same data.Antwoord members.
            Select Case provider
                Case RDW_Provider.RDC
                    ' The request object for this provider is built field by field from the
                    ' caller's Aanvraag: RDCNummer, Kenteken, KINummerMelding and Meldcode.
                    ' ToXML(input) is also handed to HandleException on failure, which keeps the
                    ' request available for diagnosis.
                    Dim input As New RDC.EKIAPK.opvragenTechnischeGegevensTbvKeuringsinstantie
                    With data.Aanvraag
                        input.RDCNummer = .RDCNummer
                        input.Kenteken = .Kenteken
                        input.KINummerMelding = .KINummerMelding
                        input.Meldcode = .Meldcode
                    End With
                    ' The proxy is created outside the inner Try. This keeps it in scope for the
                    ' Finally block that disposes it and for HandleException, which receives it on
                    ' failure.
                    Dim ws As New RDC.EKIAPK.EKI
                    'Security headers
                    resultaat = AddSecurityHeaders(ws, username, password, provider, "RDW Diensten", Nothing)
                    ' The service is called only when adding the security headers succeeded.
                    ' Otherwise the Result returned by AddSecurityHeaders becomes the method's
                    ' result, and its OK value decides whether the summary tail runs.
                    If resultaat.ToBoolean Then
                        Try
                            ' Threader runs the call and blocks until it returns. The request
                            ' travels as the single element of the object array, and the lambda
                            ' receives it as i. The returned value is assigned to the typed
                            ' response variable.
                            Dim t As New Threader
                            Dim response As RDC.EKIAPK.opvragenTechnischeGegevensTbvKeuringsinstantieAntw = t.ThreadedFunctionBlocking(Function(i) ws.opvragenTechnischeGegevensTbvKeuringsinstantie(i), New Object() {input})
                            ' A missing response is reported as a SOAP error with a fixed message.
                            ' The Antwoord is left as it was and the summary is skipped because OK
                            ' is False.
                            If response IsNot Nothing Then
                                Dim soap = ws.ResponseSoapContext.Envelope.InnerXml
                                With data.Antwoord
                                    .RDCNummer = response.RDCNummer
                                    ' The collections are cleared before refilling, so calling
                                    ' this method twice with the same data object does not pile up
                                    ' entries from the earlier answer. Brandstoffen is cleared
                                    ' separately further down, before its own loop.
                                    .AsGegevens.Clear()
                                    .Bijzonderheden.Clear()
                                    .CarrosserieGegevens.Clear()
                                    ' Each repeating group in the response can be Nothing when the
                                    ' service returns no elements. The guard skips the loop
                                    ' instead of iterating Nothing, which would throw.
                                    If response.AsGegevensRDW IsNot Nothing Then
                                        For Each rdwgeg In response.AsGegevensRDW
                                            Dim asgeg As New RDW_AsType
                                            asgeg.AsVolgnummer = rdwgeg.Asvolgnummer
                                            asgeg.MaximumLastAs = rdwgeg.MaximumLastAs
                                            .AsGegevens.Add(asgeg)
                                        Next
                                    End If

                                    If response.BijzonderhedenRDW IsNot Nothing Then
                                        For Each rdwbijz In response.BijzonderhedenRDW
                                            Dim bijz As New RDW_Bijzonderheid
                                            bijz.Bijzonderheid = rdwbijz.Bijzonderheid
                                            bijz.Bijzonderheidvolgnummer = rdwbijz.Bijzonderheidvolgnummer
                                            .Bijzonderheden.Add(bijz)
                                        Next
                                    End If

                                    ' Cleared here rather than with the other collections. It is
                                    ' still emptied before the fuel entries are added, so stale
                                    ' fuels never survive a new answer.
                                    .Brandstoffen.Clear()

                                    ' A fuel entry is kept only when its code is present. An entry
                                    ' without BrandstofcodeSpecified is dropped entirely, so
                                    ' .Brandstoffen can hold fewer items than the response array.
                                    If response.BrandstofGegevens IsNot Nothing AndAlso response.BrandstofGegevens.Count > 0 Then
                                        For Each brandstof In response.BrandstofGegevens
                                            ' The *Specified flags follow the XmlSerializer
                                            ' convention for optional value-type elements. When
                                            ' the flag is False the value field just holds its
                                            ' default, so it is not copied.
                                            If brandstof.BrandstofcodeSpecified Then
                                                If brandstof.MaximumConstructieSnelheidSpecified Then
                                                    ' The maximum design speed becomes text with one
                                                    ' decimal place. For example, 120 is rendered as
                                                    ' "120.0", with the decimal separator taken from the
                                                    ' current culture.
                                                    .Brandstoffen.Add(New RDW_Brandstof() With {.Brandstofcode = brandstof.Brandstofcode, .Geluidsniveau = brandstof.Geluidsniveau, .ToerentalGeluidsniveau = brandstof.ToerentalGeluidsniveau, .OpgegevenMaximumsnelheid = brandstof.MaximumConstructieSnelheid.ToString("0.0")})
                                                Else
                                                    .Brandstoffen.Add(New RDW_Brandstof() With {.Brandstofcode = brandstof.Brandstofcode, .Geluidsniveau = brandstof.Geluidsniveau, .ToerentalGeluidsniveau = brandstof.ToerentalGeluidsniveau})
                                                End If
                                            End If
                                        Next
                                    End If

                                    ' Only the EEG body type is copied from this provider.
                                    ' Carrosserievolgnummer keeps the RDW_Carrosserie default, and
                                    ' that default is what appears before the colon in the summary
                                    ' line built later.
                                    If response.CarrosserieGegevensRDW IsNot Nothing Then
                                        For Each rdwcarr In response.CarrosserieGegevensRDW
                                            Dim carr As New RDW_Carrosserie
                                            carr.EEGCarrosserieType = rdwcarr.EegCarrosserieType
                                            .CarrosserieGegevens.Add(carr)
                                        Next
                                    End If

                                    .Chassisnummer = response.Chassisnummer
                                    .Kenteken = response.Kenteken
                                    .KINummerMelding = response.KINummerMelding
                                    .Meldcode = response.Meldcode
                                    .PlaatsChassisnummerOmschrijving = response.PlaatsChassisnummerOmschrijving
                                    .RDCNummer = response.RDCNummer
                                    .RDWMelding = response.RDWMelding
                                    ' The added-object block is optional. The classification is
                                    ' copied whenever the block exists, while the permitted-object
                                    ' kind is copied only when its Specified flag says it was
                                    ' sent.
                                    If Not response.ToegevoegdObject Is Nothing Then
                                        .ToegevoegdObject.ClassificatieToegevoegdObject = response.ToegevoegdObject.ClassificatieToegevoegdObject
                                        If response.ToegevoegdObject.SoortToegestaanObjectToegevoegdSpecified Then
                                            .ToegevoegdObject.SoortToegestaanObjectToegevoegd = response.ToegevoegdObject.SoortToegestaanObjectToegevoegd
                                        End If
                                    End If

                                    ' All of these extended fields come from one optional
                                    ' sub-object. When it is absent, every field set in this
                                    ' block, including the EEG category fields on .Antwoord
                                    ' itself, keeps its previous value.
                                    If response.UitgebreideVoertuigGegevens IsNot Nothing Then
                                        .UitgebreideVoortuiggegevens.AfstandHartKoppelingEnVoorzijdeVoertuig = response.UitgebreideVoertuigGegevens.AfstandHartKoppelingEnVoorzijdeVoertuig
                                        .UitgebreideVoortuiggegevens.Cilinders = response.UitgebreideVoertuigGegevens.Cilinders
                                        If response.UitgebreideVoertuigGegevens.DatumEersteToelatingSpecified Then
                                            .UitgebreideVoortuiggegevens.DatumEersteToelating = response.UitgebreideVoertuigGegevens.DatumEersteToelating
                                        End If
                                        ' The single EegVoertuigCategorie value feeds two target
                                        ' fields: the description here, and
                                        ' SamengesteldeVoertuigCategorie a few lines below. Both
                                        ' appear as separate rows in the summary.
                                        If Not String.IsNullOrEmpty(response.UitgebreideVoertuigGegevens.EegVoertuigCategorie) Then
                                            .EegVoertuigCategorieOmschrijving = response.UitgebreideVoertuigGegevens.EegVoertuigCategorie
                                        End If
                                        ' This Specified flag and its value are read from the
                                        ' top-level response, not from
                                        ' UitgebreideVoertuigGegevens. They are still copied only
                                        ' when the extended block is present.
                                        If response.EegVoertuigCategorieToevoegingSpecified Then
                                            .EegVoertuigCategorieToevoeging = response.EegVoertuigCategorieToevoeging
                                        End If
                                        If Not String.IsNullOrEmpty(response.UitgebreideVoertuigGegevens.EegVoertuigCategorie) Then
                                            .SamengesteldeVoertuigCategorie = response.UitgebreideVoertuigGegevens.EegVoertuigCategorie
                                        End If
                                        .UitgebreideVoortuiggegevens.InrichtingsOmschrijving = response.UitgebreideVoertuigGegevens.InrichtingsOmschrijving
                                        .UitgebreideVoortuiggegevens.MassaBedrijfsklaar = response.UitgebreideVoertuigGegevens.MassaBedrijfsklaar
                                        .UitgebreideVoortuiggegevens.MassaLeegVoertuig = response.UitgebreideVoertuigGegevens.MassaLeegVoertuig
                                        .UitgebreideVoortuiggegevens.MaximumMassaVoertuig = response.UitgebreideVoertuigGegevens.MaximumMassaVoertuig
                                        .UitgebreideVoortuiggegevens.MaximumMassaVoertuigTechnisch = response.UitgebreideVoertuigGegevens.MaximumMassaVoertuigTechnisch
                                        .UitgebreideVoortuiggegevens.Wielbasis = response.UitgebreideVoertuigGegevens.Wielbasis
                                        If response.UitgebreideVoertuigGegevens.RoetfilterVerplichtSpecified Then
                                            ' Both roetfilter fields are written only when the
                                            ' flag was sent. FixDBNullString is given "" as the
                                            ' fallback for the explanation text, so the summary's
                                            ' IsNullOrWhiteSpace test sees an empty string rather
                                            ' than an unusable value.
                                            .UitgebreideVoortuiggegevens.RoetfilterVerplicht = response.UitgebreideVoertuigGegevens.RoetfilterVerplicht.ToString()
                                            .UitgebreideVoortuiggegevens.RoetfilterToelichting = MainLib.FixDBNullString(response.UitgebreideVoertuigGegevens.RoetfilterToelichting, "")
                                        End If
                                        If response.UitgebreideVoertuigGegevens.VerlengdeCabineIndicatorSpecified Then
                                            .UitgebreideVoortuiggegevens.VerlengdeCabineIndicator = response.UitgebreideVoertuigGegevens.VerlengdeCabineIndicator.ToString()
                                        End If
                                    End If

                                    ' The inspection expiry date is copied only when sent.
                                    ' Otherwise it keeps its prior value, and the summary treats
                                    ' the Date default as "Onbekend".
                                    If response.VervaldatumKeuringSpecified Then .VervaldatumKeuring = response.VervaldatumKeuring
                                    ' Enum.GetName turns the numeric vehicle kind into the name of
                                    ' the matching VoertuigsoortRDW member. It yields Nothing when
                                    ' the value matches no member.
                                    .VoertuigSoort = [Enum].GetName(GetType(RDC.EKIAPK.VoertuigsoortRDW), response.VoertuigsoortRDW)
                                    .Merk = response.MerkRDW
                                    .Type = response.TypeBeschrijving
                                    .RDWMelding = response.RDWMelding

                                    ' CreatePropertyList builds the full field list from the raw
                                    ' response object. Each branch passes its own response type
                                    ' and the provider, so AlleVelden reflects that provider's
                                    ' field names rather than the mapped model.
                                    .AlleVelden = CreatePropertyList(response, provider, Nothing, True, "", True)
                                    ' The query timestamp is inserted at index 0 so it is always
                                    ' the first row of the full list. It uses day-month-year with
                                    ' a 24-hour time.
                                    .AlleVelden.Insert(0, New PropertyList("Datum/tijd raadpleging", Now.ToString("dd-MM-yyyy HH:mm")))

                                End With
                                ' OK is set only after every mapping step has run. An exception
                                ' part way through jumps to the Catch, and the Antwoord is then
                                ' left partly filled.
                                resultaat.OK = True
                            Else
                                resultaat.OK = False
                                resultaat.Message = "Geen antwoord ontvangen."
                                resultaat.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            ' HandleException receives the proxy and the serialized request, and
                            ' its returned Result replaces resultaat. The Finally below still
                            ' disposes the proxy after this runs.
                            resultaat = HandleException(ex, ws, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenTechnischeGegevensTbvKeuringsinstantie, ToXML(input))
                        Finally
                            ' Dispose runs on success, failure and exception alike, because it
                            ' sits in Finally. The proxy is set to Nothing afterwards, which ends
                            ' its use within this branch.
                            ws.Dispose()
                            ws = Nothing
                        End Try
                    End If
                ' For this provider the credentials and RDCNummer go into a client block built by
                ' VWEClientRV, and only kenteken and meldcode describe the vehicle.
                ' KINummerMelding from the request is not sent.
                Case RDW_Provider.VWE
                    Dim input As New VWE.RV.cRV_XMLInVersturen
                    Dim param As New VWE.RV.cVoertuigInput

                    With data.Aanvraag
                        param.kenteken = .Kenteken
                        param.meldcode = .Meldcode
                        input.client = VWEClientRV(username, password, .RDCNummer, "")
                        input.voertuig = param
                    End With

                    Dim ws As New VWE.RV.wsRV
                    'Security headers
                    resultaat = AddSecurityHeaders(ws, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            Dim t As New Threader
                            ' Same blocking pattern as the first branch. The answer is typed as
                            ' the V5 output class of this service.
                            Dim response As VWE.RV.cRV_XMLOutVersturenV5 = t.ThreadedFunctionBlocking(Function(i) ws.Versturen(i), New Object() {input})
                            ' A response counts as usable only when it exists and
                            ' CheckVWEAntwoordRV accepts both its login result and its transaction
                            ' part. A rejected login or transaction therefore falls into the same
                            ' "Geen antwoord ontvangen." SOAP error as a missing response.
                            If response IsNot Nothing AndAlso CheckVWEAntwoordRV(response.loginresult, response.transactie) Then
                                With data.Antwoord
                                    ' RDCNummer is taken from the customer number inside the
                                    ' response's client authentication block, not echoed from the
                                    ' request.
                                    .RDCNummer = response.client.authenticatie.eindgebruiker.klantnummer
                                    .AsGegevens.Clear()
                                    .Bijzonderheden.Clear()
                                    .CarrosserieGegevens.Clear()
                                    If response.technischegegevens.assen IsNot Nothing Then
                                        For Each rdwgeg In response.technischegegevens.assen
                                            Dim asgeg As New RDW_AsType
                                            asgeg.AsVolgnummer = rdwgeg.nummer
                                            asgeg.MaximumLastAs = rdwgeg.maxlast
                                            .AsGegevens.Add(asgeg)
                                        Next
                                    End If

                                    If response.technischegegevens.bijzonderheden IsNot Nothing Then
                                        For Each rdwbijz In response.technischegegevens.bijzonderheden
                                            Dim bijz As New RDW_Bijzonderheid
                                            bijz.Bijzonderheid = rdwbijz.omschrijving
                                            bijz.Bijzonderheidvolgnummer = rdwbijz.nummer
                                            .Bijzonderheden.Add(bijz)
                                        Next
                                    End If

                                    .Brandstoffen.Clear()

                                    If response.technischegegevens?.brandstofsoorten IsNot Nothing Then
                                        For Each brandstof In response.technischegegevens.brandstofsoorten
                                            ' The fuel code arrives as a string. Enum.Parse maps a
                                            ' member name or numeric text onto RDW_Brandstofcode,
                                            ' and CInt stores it as an integer. An unknown code
                                            ' makes Enum.Parse throw ArgumentException, which the
                                            ' Catch below turns into a DienstOpvraag result.
                                            .Brandstoffen.Add(New RDW_Brandstof() With {.Brandstofcode = CInt([Enum].Parse(GetType(RDW_Brandstofcode), brandstof.brandstofcode)), .Geluidsniveau = brandstof.geluidsniveau, .ToerentalGeluidsniveau = brandstof.toerentalgeluidsniveau, .OpgegevenMaximumsnelheid = brandstof.opgegevenmaximumsnelheid})
                                        Next
                                    End If

                                    If response.technischegegevens.carrosserieen IsNot Nothing Then
                                        For Each rdwcarr In response.technischegegevens.carrosserieen
                                            Dim carr As New RDW_Carrosserie
                                            ' This provider does send a sequence number per body
                                            ' type, so here the summary shows real numbers before
                                            ' each code.
                                            carr.Carrosserievolgnummer = rdwcarr.nummer
                                            carr.EEGCarrosserieType = rdwcarr.carrosseriecode
                                            .CarrosserieGegevens.Add(carr)
                                        Next
                                    End If

                                    .Chassisnummer = response.technischegegevens.chassisnummer
                                    ' In Visual Basic, comparing a string with "" also treats
                                    ' Nothing as equal, so both a missing and an empty value skip
                                    ' the parse. A name that matches no
                                    ' RDW_EEGVoertuigCategorieToevoeging member throws and ends in
                                    ' the Catch.
                                    If response.technischegegevens.eegvoertuigcategorietoevoeging <> "" Then
                                        .EegVoertuigCategorieToevoeging = CInt([Enum].Parse(GetType(RDW_EEGVoertuigCategorieToevoeging), response.technischegegevens.eegvoertuigcategorietoevoeging))
                                    End If
                                    .Kenteken = response.voertuig.kenteken
                                    ' This provider's answer carries no report number, so the
                                    ' field is set to an empty string rather than left at an
                                    ' earlier value.
                                    .KINummerMelding = ""
                                    .Meldcode = response.voertuig.meldcode
                                    .PlaatsChassisnummerOmschrijving = response.technischegegevens.plaatschassisnummer
                                    ' RDWMelding gets the short transaction message when a
                                    ' transaction block exists. Otherwise it keeps its previous
                                    ' value.
                                    If response.transactie IsNot Nothing Then .RDWMelding = response.transactie.kortemelding

                                    ' The numeric measurements from this provider are converted
                                    ' with ToString into the string fields of the shared model.
                                    ' For the first provider they are assigned without a
                                    ' conversion call.
                                    .UitgebreideVoortuiggegevens.AfstandHartKoppelingEnVoorzijdeVoertuig = response.technischegegevens.afstandvoorzhartkoppeling.ToString()
                                    .UitgebreideVoortuiggegevens.Cilinders = response.technischegegevens.aantalcilinders.ToString()
                                    .UitgebreideVoortuiggegevens.DatumEersteToelating = response.technischegegevens.datumeerstetoelating
                                    If Not String.IsNullOrEmpty(response.technischegegevens.eegvoertuigcategorieomschrijving) Then .EegVoertuigCategorieOmschrijving = response.technischegegevens.eegvoertuigcategorieomschrijving
                                    If Not String.IsNullOrEmpty(response.technischegegevens.samengesteldevoertuigcategorie) Then .SamengesteldeVoertuigCategorie = response.technischegegevens.samengesteldevoertuigcategorie
                                    .UitgebreideVoortuiggegevens.InrichtingsOmschrijving = response.technischegegevens.inrichting
                                    ' The cabin indicator and the roetfilter flag below are stored
                                    ' as this provider's text. The summary compares them
                                    ' case-insensitively with "J" to show "Ja", and any other
                                    ' non-empty value shows as "Nee".
                                    If Not String.IsNullOrEmpty(response.technischegegevens.verlengdecabineindicator) Then .UitgebreideVoortuiggegevens.VerlengdeCabineIndicator = response.technischegegevens.verlengdecabineindicator
                                    .UitgebreideVoortuiggegevens.MassaBedrijfsklaar = response.technischegegevens.massabedrijfsklaar.ToString()
                                    .UitgebreideVoortuiggegevens.MassaLeegVoertuig = response.technischegegevens.massaleegvoertuig.ToString()
                                    .UitgebreideVoortuiggegevens.MaximumMassaVoertuig = response.technischegegevens.maxmassa.ToString()
                                    .UitgebreideVoortuiggegevens.MaximumMassaVoertuigTechnisch = response.technischegegevens.maxmassatechnisch.ToString()
                                    .UitgebreideVoortuiggegevens.Wielbasis = response.technischegegevens.wielbasis.ToString()
                                    If Not String.IsNullOrEmpty(response.technischegegevens.roetfilterverplicht) Then
                                        .UitgebreideVoortuiggegevens.RoetfilterVerplicht = response.technischegegevens.roetfilterverplicht
                                        .UitgebreideVoortuiggegevens.RoetfilterToelichting = response.technischegegevens.roetfiltertoelichting
                                    End If

                                    ' The expiry date is read from the nested keuring block only
                                    ' when that block exists. Without it, VervaldatumKeuring stays
                                    ' as it was.
                                    If response.technischegegevens.keuring IsNot Nothing Then
                                        .VervaldatumKeuring = response.technischegegevens.keuring.vervaldatumapk
                                    End If

                                    .VoertuigSoort = response.technischegegevens.soort
                                    ' The null-conditional operator makes Merk and Type Nothing
                                    ' when technischegegevens is absent. The summary leaves out
                                    ' the Merk and Type rows when they are empty.
                                    .Merk = response.technischegegevens?.merk
                                    .Type = response.technischegegevens?.model

                                    ' Same full-list step as the other branches, built here from
                                    ' this provider's response type.
                                    .AlleVelden = CreatePropertyList(response, provider, Nothing, True, "", True)
                                    .AlleVelden.Insert(0, New PropertyList("Datum/tijd raadpleging", Now.ToString("dd-MM-yyyy HH:mm")))

                                End With
                                resultaat.OK = True
                            Else
                                resultaat.OK = False
                                resultaat.Message = "Geen antwoord ontvangen."
                                resultaat.Code = Result.ErrorCodes.SOAP
                            End If
                        Catch ex As Exception
                            resultaat = HandleException(ex, ws, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenTechnischeGegevensTbvKeuringsinstantie, ToXML(input))
                        Finally
                            ws.Dispose()
                            ws = Nothing
                        End Try
                    End If
                Case RDW_Provider.A2SP
                    ' This provider needs no separate request object: the caller's Aanvraag is
                    ' passed straight to the service call. Only the security headers are added to
                    ' the proxy first.
                    Dim ws As New A2SP.RV.Backend_RvService
                    'Security headers
                    resultaat = AddSecurityHeaders(ws, username, password, provider, "RDW Diensten", Nothing)
                    If resultaat.ToBoolean Then
                        Try
                            With data


                                ' ThreaderV2 is generic over the result type, so no cast is
                                ' needed. The Using block disposes the threader even when the call
                                ' or the mapping throws.
                                Using t As New ThreaderV2(Of A2SP.RV.Backend_Rv_Result_RaadpleegVoertuig)
                                    ' Inside With data, .Aanvraag refers to data.Aanvraag. The
                                    ' lambda takes no parameter and captures it directly.
                                    Dim response As A2SP.RV.Backend_Rv_Result_RaadpleegVoertuig = t.ThreadedFunctionBlocking(Function() ws.Backend_Rv_RaadpleegVoertuig(.Aanvraag))
                                    If response IsNot Nothing Then
                                        With data.Antwoord
                                            ' The RDCNummer, KINummerMelding and Meldcode in the
                                            ' Antwoord are echoed from the request rather than
                                            ' read from the response.
                                            .RDCNummer = data.Aanvraag.RDCNummer
                                            .AsGegevens.Clear()
                                            .Bijzonderheden.Clear()
                                            .CarrosserieGegevens.Clear()

                                            'Assen
                                            If response.assen IsNot Nothing Then
                                                For Each assen In response.assen
                                                    Dim aa As New RDW_AsType
                                                    ' Both axle values are nullable and are read with
                                                    ' .Value. A missing number or load throws
                                                    ' InvalidOperationException, which the Catch turns
                                                    ' into a DienstOpvraag result.
                                                    aa.AsVolgnummer = assen.nummer.Value
                                                    aa.MaximumLastAs = assen.maximumLast.Value
                                                    .AsGegevens.Add(aa)
                                                Next
                                            End If


                                            'Bijzonderheden
                                            If response.bijzonderheidsRegels IsNot Nothing Then
                                                For Each bijz In response.bijzonderheidsRegels
                                                    Dim bb As New RDW_Bijzonderheid
                                                    bb.Bijzonderheid = bijz.tekst
                                                    ' The sequence number of a special-remark line is
                                                    ' optional. When absent, Bijzonderheidvolgnummer
                                                    ' keeps its default, and the summary line then
                                                    ' starts with whatever that default renders as
                                                    ' before the colon.
                                                    If bijz.volgnummer.HasValue Then
                                                        bb.Bijzonderheidvolgnummer = bijz.volgnummer.Value.ToString()
                                                    End If
                                                    .Bijzonderheden.Add(bb)
                                                Next
                                            End If

                                            'Brandstoffen
                                            .Brandstoffen.Clear()

                                            If response.brandstofTypen IsNot Nothing Then
                                                For Each brandstof In response.brandstofTypen
                                                    ' The fuel type string is parsed into
                                                    ' RDW_Brandstofcode exactly as in the second branch.
                                                    ' The optional maximum speed is formatted with one
                                                    ' decimal, so 45 becomes "45.0" in the current
                                                    ' culture.
                                                    If brandstof.opgegevenMaximumsnelheid.HasValue Then
                                                        .Brandstoffen.Add(New RDW_Brandstof() With {.Brandstofcode = CInt([Enum].Parse(GetType(RDW_Brandstofcode), brandstof.type)), .Geluidsniveau = brandstof.geluidsniveau, .ToerentalGeluidsniveau = brandstof.toerental, .OpgegevenMaximumsnelheid = brandstof.opgegevenMaximumsnelheid.Value.ToString("0.0")})
                                                    Else
                                                        .Brandstoffen.Add(New RDW_Brandstof() With {.Brandstofcode = CInt([Enum].Parse(GetType(RDW_Brandstofcode), brandstof.type)), .Geluidsniveau = brandstof.geluidsniveau, .ToerentalGeluidsniveau = brandstof.toerental})
                                                    End If
                                                Next
                                            End If

                                            'Carrosserie type
                                            If response.carrosserieTypen IsNot Nothing Then
                                                For Each carr In response.carrosserieTypen
                                                    Dim cc As New RDW_Carrosserie
                                                    ' The body-type sequence number is optional. Only
                                                    ' the codering is always copied.
                                                    If carr.volgnummer.HasValue Then
                                                        cc.Carrosserievolgnummer = carr.volgnummer.Value
                                                    End If
                                                    cc.EEGCarrosserieType = carr.codering
                                                    .CarrosserieGegevens.Add(cc)
                                                Next
                                            End If

                                            'Alle velden van A2S
                                            .Chassisnummer = response.voertuigIdentificatieNummer
                                            ' The three category fields are each guarded by
                                            ' IsNullOrEmpty, so an absent value never overwrites a
                                            ' value already present. The toevoeging is parsed into
                                            ' its enum and fails the same way as the fuel codes on
                                            ' an unknown name.
                                            If Not String.IsNullOrEmpty(response.eegVoertuigCategorieToevoeging) Then .EegVoertuigCategorieToevoeging = CInt([Enum].Parse(GetType(RDW_EEGVoertuigCategorieToevoeging), response.eegVoertuigCategorieToevoeging))
                                            If Not String.IsNullOrEmpty(response.eegVoertuigCategorieOmschrijving) Then .EegVoertuigCategorieOmschrijving = response.eegVoertuigCategorieOmschrijving
                                            If Not String.IsNullOrEmpty(response.samengesteldeVoertuigCategorie) Then .SamengesteldeVoertuigCategorie = response.samengesteldeVoertuigCategorie
                                            .Kenteken = response.kenteken
                                            .KINummerMelding = data.Aanvraag.KINummerMelding
                                            .Meldcode = data.Aanvraag.Meldcode
                                            .PlaatsChassisnummerOmschrijving = response.plaatsVoertuigIdentificatieNummerVoluit

                                            .UitgebreideVoortuiggegevens.AfstandHartKoppelingEnVoorzijdeVoertuig = response.afstandVoorzijdeVoertuigHartKoppeling
                                            .UitgebreideVoortuiggegevens.Cilinders = response.aantalCilinders
                                            ' The date arrives as a string and is converted by
                                            ' A2SPDatestringToDate before it is stored in the Date
                                            ' field used by the summary.
                                            .UitgebreideVoortuiggegevens.DatumEersteToelating = GenericFunctions.A2SPDatestringToDate(response.datumEersteToelating)
                                            .UitgebreideVoortuiggegevens.InrichtingsOmschrijving = response.inrichtingOmschrijving

                                            If Not String.IsNullOrEmpty(response.verlengdeCabine) Then
                                                .UitgebreideVoortuiggegevens.VerlengdeCabineIndicator = response.verlengdeCabine
                                            End If

                                            ' The optional masses are written only when they have
                                            ' a value. Otherwise each field keeps what it held
                                            ' before this call.
                                            If response.massaBedrijfsklaar.HasValue Then .UitgebreideVoortuiggegevens.MassaBedrijfsklaar = response.massaBedrijfsklaar.Value.ToString()
                                            If response.massaLedig.HasValue Then .UitgebreideVoortuiggegevens.MassaLeegVoertuig = response.massaLedig.Value.ToString()
                                            .UitgebreideVoortuiggegevens.MaximumMassaVoertuig = response.maxMassa
                                            If response.technischeMaximumMassa.HasValue Then .UitgebreideVoortuiggegevens.MaximumMassaVoertuigTechnisch = response.technischeMaximumMassa.Value.ToString()
                                            .UitgebreideVoortuiggegevens.Wielbasis = response.wielBasis

                                            If Not String.IsNullOrEmpty(response.roetfilterVerplicht) Then
                                                .UitgebreideVoortuiggegevens.RoetfilterVerplicht = response.roetfilterVerplicht
                                                .UitgebreideVoortuiggegevens.RoetfilterToelichting = response.roetfilterToelichting
                                            End If

                                            ' The expiry date is converted only when a keuring
                                            ' type is present. Without one, VervaldatumKeuring is
                                            ' not touched and can show as "Onbekend" in the
                                            ' summary.
                                            If Not String.IsNullOrEmpty(response.keuringType) Then
                                                .VervaldatumKeuring = GenericFunctions.A2SPDatestringToDate(response.vervalDatumKeuring)
                                            End If

                                            .VoertuigSoort = response.voertuigSoortAanduiding

                                            .Merk = response.merk
                                            .Type = response.model

                                            ' Same full-list step as the other branches. Like
                                            ' them, it runs before any service warning is
                                            ' evaluated, so AlleVelden is filled even when the
                                            ' warning below sets OK to False.
                                            .AlleVelden = CreatePropertyList(response, provider, Nothing, True, "", True)
                                            .AlleVelden.Insert(0, New PropertyList("Datum/tijd raadpleging", Now.ToString("dd-MM-yyyy HH:mm")))

                                            ' Message kinds "F" and "S" turn the call into a
                                            ' failure even though the Antwoord has been filled.
                                            ' Any other kind, or no kind at all, counts as
                                            ' success.
                                            If Not String.IsNullOrEmpty(response.meldingSoort) Then
                                                If response.meldingSoort = "F" OrElse response.meldingSoort = "S" Then
                                                    'Zet message en OK=false
                                                    resultaat.OK = False
                                                    ' The message combines kind, number and text. For
                                                    ' example, kind "F", number 12 and text "x" give
                                                    ' "F.12 - x". Because OK is False, the summary below
                                                    ' is skipped.
                                                    resultaat.Message = $"{response.meldingSoort}.{response.meldingNummer} - {response.melding}"
                                                    resultaat.Code = Result.ErrorCodes.DienstOpvraag
                                                Else
                                                    resultaat.OK = True
                                                End If
                                            Else
                                                resultaat.OK = True
                                            End If

                                        End With
                                    Else
                                        ' A missing response from this provider gets the same
                                        ' fixed message and SOAP code as in the other two
                                        ' branches.
                                        resultaat.OK = False
                                        resultaat.Message = "Geen antwoord ontvangen."
                                        resultaat.Code = Result.ErrorCodes.SOAP
                                    End If
                                End Using
                            End With
                        Catch ex As Exception
                            ' Unlike the other branches there is no serialized request to pass on,
                            ' so an empty string goes to HandleException.
                            resultaat = HandleException(ex, ws, Result.ErrorCodes.DienstOpvraag, RDW_Dienst.EKIAPK_opvragenTechnischeGegevensTbvKeuringsinstantie, "")
                        Finally
                            ' The proxy is disposed in Finally. The ThreaderV2 has already been
                            ' disposed by its own Using block.
                            ws.Dispose()
                            ws = Nothing
                        End Try
                    End If
            End Select
            ' The condensed summary is built only after a successful call. It reads only
            ' data.Antwoord, so it works the same for every provider. It is cleared first, so
            ' repeated calls on the same data object start from an empty list.
            If resultaat.OK Then
                With data.Antwoord
                    .BeknopteVelden.Clear()
                    .BeknopteVelden.Add(New PropertyList("Datum/tijd raadpleging", Now.ToString("dd-MM-yyyy HH:mm")))

                    ' A PropertyList with an empty label and value serves as a blank separator row
                    ' between groups of the summary.
                    .BeknopteVelden.Add(New PropertyList("", ""))

                    .BeknopteVelden.Add(New PropertyList("Kenteken", .Kenteken))
                    .BeknopteVelden.Add(New PropertyList("Chassisnr.", .Chassisnummer))
                    .BeknopteVelden.Add(New PropertyList("Plaats Chassisnr", .PlaatsChassisnummerOmschrijving))
                    ' For a Date, Nothing means the default value (midnight of 1 January of year
                    ' 1). A date that was never filled therefore shows as "Onbekend" instead of
                    ' that default.
                    If .UitgebreideVoortuiggegevens.DatumEersteToelating <> Nothing Then
                        .BeknopteVelden.Add(New PropertyList("Datum Eerste Toelating", .UitgebreideVoortuiggegevens.DatumEersteToelating.ToString("dd-MM-yyyy")))
                    Else
                        .BeknopteVelden.Add(New PropertyList("Datum Eerste Toelating", "Onbekend"))
                    End If
                    If .VervaldatumKeuring <> Nothing Then
                        .BeknopteVelden.Add(New PropertyList("APK Vervaldatum", .VervaldatumKeuring.ToString("dd-MM-yyyy")))
                    Else
                        .BeknopteVelden.Add(New PropertyList("APK Vervaldatum", "Onbekend"))
                    End If
                    .BeknopteVelden.Add(New PropertyList("Voertuigsoort", .VoertuigSoort))
                    If Not String.IsNullOrEmpty(.Merk) Then .BeknopteVelden.Add(New PropertyList("Merk", .Merk))
                    If Not String.IsNullOrEmpty(.Type) Then .BeknopteVelden.Add(New PropertyList("Type", .Type))

                    .BeknopteVelden.Add(New PropertyList("Inrichting", .UitgebreideVoortuiggegevens.InrichtingsOmschrijving))
                    If Not String.IsNullOrEmpty(.UitgebreideVoortuiggegevens.VerlengdeCabineIndicator) Then
                        ' The test is case-insensitive through ToUpper, so "j" and "J" both show
                        ' "Ja". Any other non-empty value shows "Nee", and an empty value adds no
                        ' row.
                        If .UitgebreideVoortuiggegevens.VerlengdeCabineIndicator.ToUpper = "J" Then
                            .BeknopteVelden.Add(New PropertyList("Verlengde cabine indicator", "Ja"))
                        Else
                            .BeknopteVelden.Add(New PropertyList("Verlengde cabine indicator", "Nee"))
                        End If
                    End If


                    ' The body types are joined into one comma-separated string. For example,
                    ' entries (1, "X") and (2, "Y") give "1: X, 2: Y". When the list is empty the
                    ' row shows "Onbekend".
                    Dim carr As String = ""
                    If .CarrosserieGegevens.Count > 0 Then
                        For Each rdwcarr In .CarrosserieGegevens
                            If Not carr = "" Then carr &= ", "
                            carr &= rdwcarr.Carrosserievolgnummer & ": " & rdwcarr.EEGCarrosserieType
                        Next
                        .BeknopteVelden.Add(New PropertyList("Carrosserietype(n)", carr))
                    Else
                        .BeknopteVelden.Add(New PropertyList("Carrosserietype(n)", "Onbekend"))
                    End If


                    If Not String.IsNullOrEmpty(.SamengesteldeVoertuigCategorie) Then
                        .BeknopteVelden.Add(New PropertyList("Samengestelde voertuigcategorie", .SamengesteldeVoertuigCategorie))
                    End If

                    If Not String.IsNullOrEmpty(.EegVoertuigCategorieOmschrijving) Then
                        .BeknopteVelden.Add(New PropertyList("EEG Voertuigcategorie omschrijving", .EegVoertuigCategorieOmschrijving))
                    End If

                    ' A toevoeging equal to the Geen member is left out. Any other value is shown
                    ' by its enum member name.
                    If .EegVoertuigCategorieToevoeging <> RDW_EEGVoertuigCategorieToevoeging.Geen Then
                        .BeknopteVelden.Add(New PropertyList("EEG Voertuigclassificatie", [Enum].GetName(GetType(RDW_EEGVoertuigCategorieToevoeging), .EegVoertuigCategorieToevoeging)))
                    End If

                    If Not String.IsNullOrEmpty(.EegUitvoeringCategorieKentekenbewijs) Then
                        .BeknopteVelden.Add(New PropertyList("EEG Uitvoering Categorie Kentekenbewijs", .EegUitvoeringCategorieKentekenbewijs))
                    End If

                    .BeknopteVelden.Add(New PropertyList("", ""))

                    ' br numbers the fuel rows from 1, so the second fuel's rows are labelled
                    ' "Brandstof 2 code", "Brandstof 2 Geluidsniveau" and so on. Only the code row
                    ' is always added for each fuel.
                    Dim br As Integer = 1
                    For Each brandstof In .Brandstoffen
                        ' The stored integer code is turned back into its RDW_Brandstofcode member
                        ' name for display. A value with no matching member yields Nothing.
                        .BeknopteVelden.Add(New PropertyList($"Brandstof {br} code", [Enum].GetName(GetType(RDW_Brandstofcode), brandstof.Brandstofcode)))
                        If Not String.IsNullOrEmpty(brandstof.Geluidsniveau) Then .BeknopteVelden.Add(New PropertyList($"Brandstof {br} Geluidsniveau", brandstof.Geluidsniveau))
                        If Not String.IsNullOrEmpty(brandstof.ToerentalGeluidsniveau) Then .BeknopteVelden.Add(New PropertyList($"Brandstof {br} Toerental geluidsniveau", brandstof.ToerentalGeluidsniveau))
                        If Not String.IsNullOrEmpty(brandstof.OpgegevenMaximumsnelheid) Then .BeknopteVelden.Add(New PropertyList($"Brandstof {br} Opgegeven maximumsnelheid", brandstof.OpgegevenMaximumsnelheid))
                        br += 1
                    Next

                    ' The gas installation row is always added. It shows the
                    ' RDW_ClassificatieObject member name of the added-object classification.
                    .BeknopteVelden.Add(New PropertyList("Gasinstallatie", [Enum].GetName(GetType(RDW_ClassificatieObject), .ToegevoegdObject.ClassificatieToegevoegdObject)))

                    ' The roetfilter explanation is shown only when the filter is required ("J" in
                    ' any case) and the text is not blank. A non-empty flag other than "J" shows
                    ' "Nee" without any explanation.
                    If Not String.IsNullOrEmpty(.UitgebreideVoortuiggegevens.RoetfilterVerplicht) Then
                        If .UitgebreideVoortuiggegevens.RoetfilterVerplicht.ToUpper = "J" Then
                            .BeknopteVelden.Add(New PropertyList("Roetfilter verplicht", "Ja"))
                            If Not String.IsNullOrWhiteSpace(.UitgebreideVoortuiggegevens.RoetfilterToelichting) Then
                                .BeknopteVelden.Add(New PropertyList("Roetfilter toelichting", .UitgebreideVoortuiggegevens.RoetfilterToelichting))
                            End If
                        Else
                            .BeknopteVelden.Add(New PropertyList("Roetfilter verplicht", "Nee"))
                        End If
                    End If

                    .BeknopteVelden.Add(New PropertyList("Aantal Cilinders", .UitgebreideVoortuiggegevens.Cilinders))

                    .BeknopteVelden.Add(New PropertyList("", ""))

                    .BeknopteVelden.Add(New PropertyList("Maximum Massa Voertuig", .UitgebreideVoortuiggegevens.MaximumMassaVoertuig))
                    .BeknopteVelden.Add(New PropertyList("Technisch Toegestane Max. Massa", .UitgebreideVoortuiggegevens.MaximumMassaVoertuigTechnisch))
                    .BeknopteVelden.Add(New PropertyList("Massa In Rijklare Toestand", .UitgebreideVoortuiggegevens.MassaBedrijfsklaar))
                    .BeknopteVelden.Add(New PropertyList("Massa Ledig Voertuig", .UitgebreideVoortuiggegevens.MassaLeegVoertuig))

                    ' The axle loads are joined as "As n: load". For example, two axles give "As
                    ' 1: 7000, As 2: 11500". With no axles the row shows "Onbekend".
                    Dim asg As String = ""
                    If .AsGegevens.Count > 0 Then
                        For Each ass In .AsGegevens
                            If Not asg = "" Then asg &= ", "
                            asg &= "As " & ass.AsVolgnummer & ": " & ass.MaximumLastAs
                        Next
                        .BeknopteVelden.Add(New PropertyList("Maximum Last Per As", asg))
                    Else
                        .BeknopteVelden.Add(New PropertyList("Maximum Last Per As", "Onbekend"))
                    End If

                    .BeknopteVelden.Add(New PropertyList("Wielbasis", .UitgebreideVoortuiggegevens.Wielbasis))

                    .BeknopteVelden.Add(New PropertyList("", ""))
                    .BeknopteVelden.Add(New PropertyList("Afstand Tussen Voorzijde En Hart Koppeling", .UitgebreideVoortuiggegevens.AfstandHartKoppelingEnVoorzijdeVoertuig))

                    ' Only the first remark row carries the "Bijzonderheden" label and the
                    ' following rows get an empty label, so the remarks read as one group. IIf
                    ' returns Object, which is why ToString is needed for the label.
                    If .Bijzonderheden.Count > 0 Then
                        Dim bijz As Integer = 0
                        For Each bijzz In .Bijzonderheden
                            .BeknopteVelden.Add(New PropertyList(IIf(bijz = 0, "Bijzonderheden", "").ToString(), bijzz.Bijzonderheidvolgnummer & ": " & bijzz.Bijzonderheid))
                            bijz += 1
                        Next
                    Else
                        .BeknopteVelden.Add(New PropertyList("Bijzonderheden", "Geen"))
                    End If

                End With
            End If

        Catch ex As Exception
            ' This handler catches failures outside the inner Try blocks, such as exceptions
            ' raised while building the summary. It reports them with the general Dienst code, and
            ' there is no proxy to pass since each branch has already disposed its own.
            resultaat = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.EKIAPK_opvragenTechnischeGegevensTbvKeuringsinstantie, "")
        End Try
        ' The caller gets either the successful Result with data.Antwoord and BeknopteVelden
        ' filled, or the Result produced by a failed header step, a failed call or an exception
        ' handler.
        Return resultaat
    End Function
#End Region


#End Region


#End Region

End Class
