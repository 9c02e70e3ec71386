' Each routine here reads the input controls for one RDW service, fills the Aanvraag part of a
' request object, and sends it to the matching m_RDWDiensten method with the provider from
' rgProvider and the active user's credentials. When Result.OK is set, the Antwoord's AlleVelden
' is bound to that service's grid, and some services also update local records or raise
' _RDWTransactie. On failure the grid is cleared and Result.Message is shown. Autodemontage can
' chain into the vrijwaringsbewijs and voorraadbewijs requests, passing the kenteken and reference
' from its own answer.
Imports System.Drawing.Printing
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.RDW.EventData

Partial Public Class ucDiensten
    Inherits EasyCore.WinForms.UcBaseFunctionkeysDevX

    ''' <summary>
    ''' Sends a changed home and correspondence address for an inspector's pass; the home address is
    ''' always sent as Dutch, while the correspondence address takes its country from the Landcode
    ''' editor.
    ''' </summary>
    Private Sub verwerkWijzigenKeurmeester()
        Dim Gegevens As New dataEKIAPK_wijzigenAdresKeurmeester
        With Gegevens.Aanvraag
            .PasnummerKeurmeester = APKWijzigKM_Pasnummer.Text
            .PincodeKeurmeester = APKWijzigKM_Pincode.Text
            .AdresKeurmeester.Huisnummer = APKWijzigKM_Huisnummer.Text
            .AdresKeurmeester.HuisnummerToevoeging = APKWijzigKM_HuisnummerToevoeging.Text
            .AdresKeurmeester.Postcode = APKWijzigKM_Postcode.Text
            .AdresKeurmeester.Straat = APKWijzigKM_Straat.Text
            .AdresKeurmeester.Woonplaats = APKWijzigKM_Plaats.Text
            .AdresKeurmeester.Landcode = "NL"
            .CorrespondentieAdresKeurmeester.Huisnummer = APKWijzigKM_CorHuisnummer.Text
            .CorrespondentieAdresKeurmeester.HuisnummerToevoeging = APKWijzigKM_CorHuisnummerToevoeging.Text
            .CorrespondentieAdresKeurmeester.Postcode = APKWijzigKM_CorPostcode.Text
            .CorrespondentieAdresKeurmeester.Straat = APKWijzigKM_CorStraat.Text
            .CorrespondentieAdresKeurmeester.Woonplaats = APKWijzigKM_CorPlaats.Text
            .CorrespondentieAdresKeurmeester.Landcode = APKWijzigKM_CorLandcode.EditValue

            ' RDCNummer ties the request to the active user number held by the control.
            .RDCNummer = m_ActiveUsernumber
        End With
        ' The provider comes from rgProvider's current selection, and the username and password
        ' come from the control's active-user fields, so a login must be set before calling.
        Dim Result As Diensten.Result = m_RDWDiensten.dienstEKIAPK_wijzigenAdresKeurmeester(Gegevens, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
        If Result.OK Then
            With Gegevens.Antwoord
                ' Binding AlleVelden lets the grid show every answer field without a column per
                ' field.
                gcAPKWijzigKM.DataSource = .AlleVelden
            End With
        Else
            ' Clearing the grid keeps an earlier successful answer from being shown next to this
            ' error.
            gcAPKWijzigKM.DataSource = Nothing
            EcMsgBox.Show("Er is een fout opgetreden:_" & Result.Message, MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Registers a kilometre reading for a plate, optionally asking for an e-pass sent to the
    ''' entered e-mail address.
    ''' </summary>
    Private Sub verwerkNAPKilometerOpvoer()
        Dim Gegevens As New dataNAP_opvoerenKilometerstand
        With Gegevens.Aanvraag
            .Kenteken = NAPOpvoer_Kenteken.Text
            .AanvragenEPas = NAPOpvoer_PasAanvragen.Checked
            .EPasEmailAdres = NAPOpvoer_EMail.Text
            .Kilometerstand = NAPOpvoer_Kilometerstand.Text

            .RDCNummer = m_ActiveUsernumber
        End With
        Dim Result As Diensten.Result = m_RDWDiensten.dienstNAP_opvoerenKilometerstand(Gegevens, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
        If Result.OK Then
            With Gegevens.Antwoord
                gcNAPOpvoer.DataSource = .AlleVelden
                ' The NAP XML table is refreshed from the registrations the RDW returns, but the
                ' stored kilometre reading below uses the value the user typed in the request, not
                ' a value from the answer.
                UpdateNAPXMLTable(.Kenteken, .KilometerRegistraties)
                UpdateDBKilometerstand(.Kenteken, Gegevens.Aanvraag.Kilometerstand)
            End With
        Else
            gcNAPOpvoer.DataSource = Nothing
            EcMsgBox.Show("Er is een fout opgetreden:_" & Result.Message, MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Query only: nothing is stored locally and no transaction event is raised, and unlike the
    ''' other routines this request carries no RDCNummer.
    ''' </summary>
    Private Sub verwerkNAPBepaling()
        Dim Gegevens As New dataNAP_opvragenNAPBepaling
        With Gegevens.Aanvraag
            .Kenteken = NAPBepaling_Kenteken.Text
            .Kilometerstand = NAPBepaling_Kilometerstand.Text
        End With
        Dim Result As Diensten.Result = m_RDWDiensten.dienstNAP_opvragenNAPBepaling(Gegevens, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
        If Result.OK Then
            With Gegevens.Antwoord
                gcNAPBepaling.DataSource = .AlleVelden
            End With
        Else
            gcNAPBepaling.DataSource = Nothing
            EcMsgBox.Show("Er is een fout opgetreden:_" & Result.Message, MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub verwerkOKROpvoerenTellerstand()
        Dim Gegevens As New dataOKR_opvoerenTellerstandOnderhoud
        With Gegevens.Aanvraag
            ' Enum.Parse matches the editor's text against the RDW_OKRBroncode member names and
            ' throws if it is not one of them, so the editor values must equal those names.
            .Broncode = System.Enum.Parse(GetType(RDW_OKRBroncode), OKR_Broncode.EditValue)
            ' The local time taken here is reported later as the Transactiedatum of the raised
            ' event.
            .DatumTijdRegistratie = Now
            .Kenteken = OKR_Kenteken.Text
            ' ToInt falls back to 0, so empty or non-numeric text is rejected just like a real 0.
            ' For example, "abc" becomes 0, the message is shown and nothing is sent.
            If (EcGlobalFunctions.ToInt(OKR_Tellerstand.Text, 0) = 0) OrElse (OKR_Tellersoort.EditValue = "Geen teller") Then
                EcMsgBox.Show("Het is niet toegestaan om 'geen teller' of een '0' stand door te geven bij OKR.", MsgBoxStyle.Critical)
                .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                .Tellerstand = 0
                Exit Sub
            End If
            ' Only "Kilometers" maps to kilometres; every other remaining value is sent as miles,
            ' since "Geen teller" was already rejected above.
            If OKR_Tellersoort.EditValue = "Kilometers" Then
                .TellerEenheid = RDW_TellerstandEenheid.Kilometers
            Else
                .TellerEenheid = RDW_TellerstandEenheid.Miles
            End If
            ' By this point the value is known to be non-zero, because of the check above.
            .Tellerstand = EcGlobalFunctions.ToInt(OKR_Tellerstand.Text, 0)
            .RDCNummer = m_ActiveUsernumber
            .RDWBedrijfsnummer = m_RDW_Vast.RDW_BedrijfsnrOrb
        End With
        Dim Result As Diensten.Result = m_RDWDiensten.dienstOKR_opvoerenTellerstandOnderhoud(Gegevens, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
        If Result.OK Then
            With Gegevens.Antwoord

                ' Dienst 201 reports the teller unit and reading from the request rather than the
                ' answer, with an empty transaction number. The local kilometre reading is then
                ' updated with the same request value.
                RaiseEvent _RDWTransactie(New ED_RDWTransactie With {.Dienst = 201, .Kenteken = Gegevens.Antwoord.Kenteken, .AntwoordVelden = Gegevens.Antwoord.AlleVelden, .Document = Nothing,
                                         .OpmerkingRDW = "", .Transactiedatum = Gegevens.Aanvraag.DatumTijdRegistratie, .Transactienummer = "", .Tellersoort = Diensten.TellerstandEenheidToString(Gegevens.Aanvraag.TellerEenheid), .Tellerstand = Gegevens.Aanvraag.Tellerstand})

                gcOKR.DataSource = .AlleVelden
                UpdateDBKilometerstand(.Kenteken, Gegevens.Aanvraag.Tellerstand)
            End With
        Else
            gcOKR.DataSource = Nothing
            EcMsgBox.Show("Er is een fout opgetreden:_" & Result.Message, MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Requests dismantling of a vehicle, identified either by kentekencard data or by plate data,
    ''' and offers to fetch the follow-up documents straight afterwards.
    ''' </summary>
    Private Sub verwerkORxAutoDemontage()
        Dim Gegevens As New dataORX_aanvragenAutodemontage
        With Gegevens.Aanvraag
            ' The card path is taken only when all three card fields are non-empty after trimming.
            ' For example, a card number with code 1 filled but code 2 blank falls back to the
            ' plate, control letter, duplicate code and meldcode.
            If Not String.IsNullOrEmpty(ORxDemontage_Kentekencardnr.Text.Trim) AndAlso Not String.IsNullOrEmpty(ORxDemontage_Kentekencardcode1.Text.Trim) AndAlso Not String.IsNullOrEmpty(ORxDemontage_Kentekencardcode2.Text.Trim) Then
                .KentekenType = RDW_KentekenType.NummerKentekenCard
                .CardDocumentnummer = ORxDemontage_Kentekencardnr.Text.Trim
                .CardTenaamstellingscode1 = ORxDemontage_Kentekencardcode1.Text.Trim
                .CardTenaamstellingscode2 = ORxDemontage_Kentekencardcode2.Text.Trim
            Else
                .KentekenType = RDW_KentekenType.Kenteken
                .Kenteken = ORxDemontage_Kenteken.Text
                .KentekenControleLetter = ORxDemontage_Controleletter.Text
                .KentekenDuplicaatcode = ORxDemontage_Duplicaatcode.Text
                .Meldcode = ORxDemontage_Meldcode.Text
            End If
            ' An empty or non-numeric plate count is sent as 0.
            .AantalIngeleverdeKentekenplaten = EcGlobalFunctions.ToInt(ORxDemontage_Aantalingeleverdeplaten.Text, 0)
            ' Unlike OKR, "Geen teller" is accepted here and forces the reading to 0 whatever the
            ' reading box holds.
            If ORxDemontage_TellerSoort.EditValue = "Geen teller" Then
                .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                .Tellerstand = 0
            Else
                If ORxDemontage_TellerSoort.EditValue = "Kilometers" Then
                    .TellerEenheid = RDW_TellerstandEenheid.Kilometers
                Else
                    .TellerEenheid = RDW_TellerstandEenheid.Miles
                End If
                .Tellerstand = EcGlobalFunctions.ToInt(ORxDemontage_Tellerstand.Text, 0)
            End If
            .RDCNummer = m_ActiveUsernumber
            .RDWBedrijfsnummer = m_RDW_Vast.RDW_BedrijfsnrOrb
        End With
        Dim Result As Diensten.Result = m_RDWDiensten.dienstORX_aanvragenAutodemontage(Gegevens, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
        If Result.OK Then
            With Gegevens.Antwoord
                ' Dienst 301 takes the teller unit and reading from the answer and includes the
                ' RDW message as the remark.
                RaiseEvent _RDWTransactie(New ED_RDWTransactie With {.Dienst = 301, .Kenteken = Gegevens.Antwoord.Kenteken, .AntwoordVelden = Gegevens.Antwoord.AlleVelden, .Document = Nothing,
                                                                    .OpmerkingRDW = Gegevens.Antwoord.RDWMelding, .Tellersoort = Diensten.TellerstandEenheidToString(Gegevens.Antwoord.TellerEenheid), .Tellerstand = Gegevens.Antwoord.Tellerstand})
                gcORxDemontage.DataSource = .AlleVelden
                ' The three dates are passed as Date.MinValue and the text fields as empty
                ' strings; only the reading, the label and the answer fields carry data.
                UpdateKenteken(.Kenteken, Date.MinValue, Date.MinValue, Date.MinValue, "", .Tellerstand, "", "Autodemontage:", .AlleVelden)
                ' When the answer already holds the vrijwaring PDF it is forwarded directly.
                ' Otherwise the user can request it separately, and passing a non-empty
                ' Referentieidhen there skips that routine's reference prompt.
                If Gegevens.Antwoord.VrijwaringsbewijsPdf IsNot Nothing Then
                    RaiseEvent_RDWTransactie_OpvragenVrijwaringsbewijs(Gegevens.Antwoord.Kenteken, Gegevens.Antwoord.AlleVelden, Gegevens.Antwoord.VrijwaringsbewijsPdf, Gegevens.Antwoord.ToelichtingVrijwaringsbewijs, Gegevens.Antwoord.Referentieidhen, True)
                Else
                    If EcMsgBox.Show("Wilt u direct het vrijwaringsbewijs ophalen?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) Then verwerkORxOpvragenVrijwaringsbewijs(.Kenteken, .Referentieidhen)
                End If
                ' The voorraadbewijs offer is skipped when the A2SP provider is selected.
                If CUInt(rgProvider.EditValue) <> RDW_Provider.A2SP Then If (EcMsgBox.Show("Wilt u direct het bedrijfsvoorraadbewijs ophalen?", MsgBoxStyle.Information + MsgBoxStyle.YesNo)) Then verwerkORxOpvragenVoorraadbewijs(.Kenteken, .Referentieidhen)
            End With
        Else
            gcORxDemontage.DataSource = Nothing
            EcMsgBox.Show("Er is een fout opgetreden:_" & Result.Message, MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Requests an export plate for the given exporter, validates up to two lamination codes, and
    ''' shows the returned export certificate PDF.
    ''' </summary>
    Private Sub verwerkORxAanvraagExportkenteken()
        Dim Gegevens As New dataORX_aanvragenExportKenteken
        With Gegevens.Aanvraag
            ' The inner With targets the exporter's address, while the outer With is still the
            ' request for the lines after it.
            With Gegevens.Aanvraag.Exporteur.AdresExporteur
                .Huisnummer = ORxExportKnt_Huisnummer.Text
                .HuisnummerToevoeging = ORxExportKnt_HuisnummerToevoeging.Text
                ' ToString is called directly on EditValue, so the country editors need a
                ' selection before this runs.
                .Landcode = ORxExportKnt_Landcode.EditValue.ToString
                .Postcode = ORxExportKnt_Postcode.Text
                .Straat = ORxExportKnt_Straat.Text
                .Woonplaats = ORxExportKnt_Plaats.Text
            End With
            .Exporteur.LandVanHerkomstLegitimatie = ORxExportKnt_LegitimatieLand.EditValue.ToString
            .Exporteur.VoornaamExporteur = ORxExportKnt_VoornaamExporteur.Text
            .Exporteur.AchternaamExporteur = ORxExportKnt_AchternaamExporteur.Text
            .Exporteur.TussenvoegselsExporteur = ORxExportKnt_TussenvoegselsExporteur.Text
            .Exporteur.PlaatsVanHerkomstLegitimatie = ORxExportKnt_LegitimatiePlaats.Text
            ' .Date drops any time part entered in the date editors.
            .Exporteur.DatumLegitimatie = ORxExportKnt_LegitimatieDatum.DateTime.Date
            .Exporteur.GeboorteDatum = ORxExportKnt_GeboorteDatum.DateTime.Date
            .Exporteur.NummerLegitimatie = ORxExportKnt_Legitimatienr.Text
            .Exporteur.SoortLegitimatie = ORxExportKnt_Legitimatiesoort.EditValue
            ' Both card codes are enough to choose the card type here; Kenteken and Meldcode are
            ' filled on both paths, so only the type and the card codes differ.
            If Not String.IsNullOrEmpty(ORxExportKnt_Kentekencardcode1.Text.Trim) AndAlso Not String.IsNullOrEmpty(ORxExportKnt_Kentekencardcode2.Text.Trim) Then
                .KentekenType = RDW_KentekenType.NummerKentekenCard
                .Kenteken = ORxExportKnt_Kenteken.Text
                .Meldcode = ORxExportKnt_Meldcode.Text
                .CardTenaamstellingscode1 = ORxExportKnt_Kentekencardcode1.Text.Trim
                .CardTenaamstellingscode2 = ORxExportKnt_Kentekencardcode2.Text.Trim
            Else
                .KentekenType = RDW_KentekenType.Kenteken
                .Kenteken = ORxExportKnt_Kenteken.Text
                .Meldcode = ORxExportKnt_Meldcode.Text
            End If
            .NieuweKentekencardAanvragen = ORxExportKnt_Kentekencardaanvragen.Checked
            ' Codes are trimmed and upper-cased first. An empty code is skipped, and a non-empty
            ' code under 10 characters stops the routine before any request is sent. For example,
            ' " ab12 " becomes "AB12", length 4, so a warning is shown and nothing is sent. The
            ' list ends up with zero, one or two codes.
            Dim LamineerCode As String = ORxExportKnt_Lamineercode1.Text.Trim.ToUpper
            If Not String.IsNullOrEmpty(LamineerCode) Then
                If LamineerCode.Length < 10 Then
                    EcMsgBox.Show("Lamineercode 1 is te kort", MsgBoxStyle.Exclamation)
                    Exit Sub
                Else
                    .Lamineercodes.Add(LamineerCode)
                End If
            End If
            LamineerCode = ORxExportKnt_Lamineercode2.Text.Trim.ToUpper
            If Not String.IsNullOrEmpty(LamineerCode) Then
                If LamineerCode.Length < 10 Then
                    EcMsgBox.Show("Lamineercode 2 is te kort", MsgBoxStyle.Exclamation)
                    Exit Sub
                Else
                    .Lamineercodes.Add(LamineerCode)
                End If
            End If
            ' Teller handling matches the autodemontage routine: "Geen teller" gives 0,
            ' "Kilometers" gives kilometres, anything else gives miles.
            If ORxExportKnt_Tellersoort.EditValue = "Geen teller" Then
                .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                .Tellerstand = 0
            Else
                If ORxExportKnt_Tellersoort.EditValue = "Kilometers" Then
                    .TellerEenheid = RDW_TellerstandEenheid.Kilometers
                Else
                    .TellerEenheid = RDW_TellerstandEenheid.Miles
                End If
                .Tellerstand = EcGlobalFunctions.ToInt(ORxExportKnt_Tellerstand.Text, 0)
            End If
            .RDCNummer = m_ActiveUsernumber
            .RDWBedrijfsnummer = m_RDW_Vast.RDW_BedrijfsnrOrb
        End With
        Dim Result As Diensten.Result = m_RDWDiensten.dienstORX_aanvragenExportKenteken(Gegevens, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
        If Result.OK Then
            With Gegevens.Antwoord
                ' Dienst 302 carries the export certificate PDF as its Document, unlike 201 and
                ' 301.
                RaiseEvent _RDWTransactie(New ED_RDWTransactie With {.Dienst = 302, .Kenteken = Gegevens.Antwoord.Kenteken, .AntwoordVelden = Gegevens.Antwoord.AlleVelden, .Document = Gegevens.Antwoord.ExportKentekenBewijsPdf,
                                         .OpmerkingRDW = Gegevens.Antwoord.RDWMelding, .Tellersoort = Diensten.TellerstandEenheidToString(Gegevens.Antwoord.TellerEenheid), .Tellerstand = Gegevens.Antwoord.Tellerstand})
                gcORxEKenteken.DataSource = .AlleVelden
                UpdateKenteken(.Kenteken, Date.MinValue, Date.MinValue, Date.MinValue, "", .Tellerstand, "", "Aanvraag export kenteken:", .AlleVelden)

                ' The viewer is modal with this control as owner, and it is disposed once the
                ' dialog closes. The suggested file name is built from the answer's kenteken.
                Dim PdfScherm As New frmPDFDevX
                PdfScherm.ShowDialog("Exportkentekenbewijs", .ExportKentekenBewijsPdf, "Exportkentekenbewijs_" & .Kenteken & ".pdf", Me)
                PdfScherm.Dispose()

            End With
        Else
            gcORxEKenteken.DataSource = Nothing
            EcMsgBox.Show("Er is een fout opgetreden:_" & Result.Message, MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Both parameters are optional: an empty overrideKenteken means the plate is read from the
    ''' text box, and an empty reference may trigger a prompt for the VWE and A2SP providers.
    ''' </summary>
    Private Sub verwerkORxOpvragenVrijwaringsbewijs(Optional overrideKenteken As String = "", Optional Referentieidhen As String = "")
        Dim Gegevens As New dataORX_opvragenVrijwaringsbewijs
        With Gegevens.Aanvraag
            If overrideKenteken <> "" Then
                .Kenteken = overrideKenteken
            Else
                .Kenteken = ORxVrijwaring_Kenteken.Text
            End If
            ' The Nothing check comes first so that CUInt is not applied to an empty provider
            ' selection.
            If Not rgProvider.EditValue Is Nothing AndAlso String.IsNullOrEmpty(Referentieidhen) Then
                If (CUInt(rgProvider.EditValue) = RDW_Provider.VWE OrElse CUInt(rgProvider.EditValue) = RDW_Provider.A2SP) Then
                    ' The prompt limits input to 10 characters. If it is cancelled, the reference
                    ' stays empty and the request is still sent.
                    Using x As New EasyCore.WinForms.FrmTekstInvoerScherm With {
                        .Titel = "Referentie ID...",
                        .Omschrijving = "Geef het referentie ID op wat bij de transactie hoort waarop deze vrijwaring is uitgevoerd.",
                        .Veldomschrijving = "Referentie ID",
                        .MaxLengte = 10,
                        .Veldwaarde = ""}
                        If x.ShowDialog = DialogResult.OK Then
                            Referentieidhen = x.Veldtekst
                        End If
                    End Using
                End If
            End If
            .Referentieidhen = Referentieidhen
            .RDCNummer = m_ActiveUsernumber
            .RDWBedrijfsnummer = m_RDW_Vast.RDW_BedrijfsnrOrb
        End With
        Dim Result As Diensten.Result = m_RDWDiensten.dienstORX_opvragenVrijwaringsbewijs(Gegevens, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
        If Result.OK Then
            With Gegevens.Antwoord
                gcORxVrijwaring.DataSource = .AlleVelden
                ' This passes the answer's TransactiecodeMelding as the fifth argument, where the
                ' autodemontage path passes its Referentieidhen.
                RaiseEvent_RDWTransactie_OpvragenVrijwaringsbewijs(.Kenteken, .AlleVelden, .VrijwaringsbewijsPdf, .ToelichtingVrijwaringsbewijs, .TransactiecodeMelding, True)
            End With
        Else
            gcORxVrijwaring.DataSource = Nothing
            EcMsgBox.Show("Er is een fout opgetreden:_" & Result.Message, MsgBoxStyle.Critical)
        End If
    End Sub

End Class
