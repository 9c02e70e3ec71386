' Part of ucDiensten that turns form input into RDW ORx requests and handles the answers:
' aanvragen exportverklaring, opnemen in bedrijfsvoorraad, opvragen bedrijfsvoorraadbewijs and
' opvragen Wok status, plus a helper that reports and shows a vrijwaringsbewijs. Each verwerk
' method fills the Aanvraag of a data object from the form controls and passes that object to
' m_RDWDiensten with the provider selected in rgProvider and the active credentials. All but the
' Wok request also add the user number and company number kept by the class. On success the method
' reads the Antwoord of the same object, raises _RDWTransactie, binds AlleVelden to its grid and
' shows any returned PDF in a modal frmPDFDevX. On failure it clears the grid and shows the
' service message. The opname flow can chain into the voorraadbewijs and vrijwaringsbewijs
' requests once the user agrees.
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports Prinevia.RDW
Imports DevExpress.XtraGrid.Columns
Imports Prinevia.EasyCore.WinForms

Imports DevExpress.XtraEditors.Repository

Imports DevExpress.Utils.Menu
Imports System.ComponentModel

Partial Public Class ucDiensten
    Inherits UcBaseFunctionkeysDevX

    ''' <summary>
    ''' Raises _RDWTransactie for a fetched vrijwaringsbewijs with the given kenteken, answer
    ''' fields, PDF bytes, RDW remark and transaction number. When pdfTonen is left at True, it then
    ''' shows the same bytes in a modal viewer named Vrijwaringsbewijs_&lt;kenteken&gt;.pdf. The
    ''' event is raised whether or not the PDF is shown, so passing False still reports the
    ''' transaction. This event carries no tellersoort or tellerstand.
    ''' </summary>
    Private Sub RaiseEvent_RDWTransactie_OpvragenVrijwaringsbewijs(kenteken As String, antwoordVelden As List(Of Prinevia.Generic.PropertyList), pdf() As Byte, opmerkingRDW As String, transactienummer As String, Optional pdfTonen As Boolean = True)
        RaiseEvent _RDWTransactie(New EventData.ED_RDWTransactie With {
                .Dienst = EventData.ED_RDWTransactie.RDW_Diensten.ophalen_vrijwaringsbewijs,
                .Kenteken = kenteken,
                .AntwoordVelden = antwoordVelden,
                .Document = pdf,
                .OpmerkingRDW = opmerkingRDW,
                .Transactienummer = transactienummer
            }
        )

        If pdfTonen = True Then
            'Documenten tonen
            Dim frmDocument As New frmPDFDevX
            frmDocument.ShowDialog(
                "Vrijwaringsbewijs",
                pdf,
                "Vrijwaringsbewijs_" & kenteken & ".pdf", Me)
            ' The modal call returns only when the user closes the viewer, so each call creates
            ' one viewer and disposes it right after it closes.
            frmDocument.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Builds an exportverklaring request from the ORxEVerklaring controls and sends it. On success
    ''' it reports the transaction, fills gcORxEVerklaring, passes the kenteken and tellerstand to
    ''' UpdateKenteken and shows the exportkentekenbewijs PDF.
    ''' </summary>
    Private Sub verwerkORxAanvragenExportverklaring()
#Region "Maak dataobject aan voor intern gebruik van deze methode"
        Dim exportverklaringAanvraag As New dataORX_aanvragenExportVerklaring
        With exportverklaringAanvraag.Aanvraag
#Region "Data van het Formulier naar de invoervelden van het dataobject overzetten."
            ' The address goes onto the nested Exporteur.AdresExporteur. Landcode takes the
            ' editor's EditValue, the selected item, while the other fields take the typed Text.
            With .Exporteur.AdresExporteur
                .Huisnummer = ORxEVerklaring_Huisnummer.Text
                .HuisnummerToevoeging = ORxEVerklaring_HuisnummerToevoeging.Text
                .Landcode = ORxEVerklaring_Landcode.EditValue
                .Postcode = ORxEVerklaring_Postcode.Text
                .Straat = ORxEVerklaring_Straat.Text
                .Woonplaats = ORxEVerklaring_Plaats.Text
            End With
            With .Exporteur
                .LandVanHerkomstLegitimatie = ORxEVerklaring_LegitimatieLand.EditValue
                .VoornaamExporteur = ORxEVerklaring_VoornaamExporteur.Text
                .AchternaamExporteur = ORxEVerklaring_AchternaamExporteur.Text
                .TussenvoegselsExporteur = ORxEVerklaring_TussenvoegselsExporteur.Text
                .PlaatsVanHerkomstLegitimatie = ORxEVerklaring_LegitimatiePlaats.Text
                ' .Date drops the time portion of the date editors, so a picker that holds a time
                ' still sends that day at midnight.
                .DatumLegitimatie = ORxEVerklaring_LegitimatieDatum.DateTime.Date
                .GeboorteDatum = ORxEVerklaring_GeboorteDatum.DateTime.Date
                .NummerLegitimatie = ORxEVerklaring_Legitimatienr.Text
                .SoortLegitimatie = ORxEVerklaring_Legitimatiesoort.EditValue
            End With

            'Kenteken gevens van het formulier naar het dataobject overzetten.
            If Not String.IsNullOrEmpty(ORxEVerklaring_Kentekencardnr.Text.Trim) AndAlso
           Not String.IsNullOrEmpty(ORxEVerklaring_Kentekencardcode1.Text.Trim) AndAlso
           Not String.IsNullOrEmpty(ORxEVerklaring_Kentekencardcode2.Text.Trim) Then
                'Kentekencard is compleet ingevuld dus die wordt gebruikt
                .KentekenType = RDW_KentekenType.Kentekencard
                ' This branch is taken only when the card number and both tenaamstellingscodes are
                ' non-blank after trimming. If any one is blank, for example number and code1
                ' filled but code2 empty, the Else branch sends a plain kenteken request and no
                ' card field is set. Card values are sent trimmed, while the kenteken fields below
                ' are sent as typed.
                .CardDocumentnummer = ORxEVerklaring_Kentekencardnr.Text.Trim
                .CardTenaamstellingscode1 = ORxEVerklaring_Kentekencardcode1.Text.Trim
                .CardTenaamstellingscode2 = ORxEVerklaring_Kentekencardcode2.Text.Trim
            Else

                ' Kenteken, duplicaatcode, controleletter and meldcode are set only on this path,
                ' so a card request carries none of them.
                .KentekenType = RDW_KentekenType.Kenteken
                .Kenteken = ORxEVerklaring_Kenteken.Text
                .KentekenDuplicaatcode = ORxEVerklaring_Duplicaatcode.Text
                .KentekenControleLetter = ORxEVerklaring_Controleletter.Text
                .Meldcode = ORxEVerklaring_Meldcode.Text
            End If
            'Teller gegevens van het formulier naar het dataobject overzetten.
            If ORxEVerklaring_TellerSoort.EditValue = "Geen teller" Then
                ' "Geen teller" sends unit Geen_Teller (-1) with reading 0.
                .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                .Tellerstand = 0
            Else
                ' The check is on the editor's EditValue. Any value other than "Geen teller" and
                ' "Kilometers" ends up in the Miles branch.
                If ORxEVerklaring_TellerSoort.EditValue = "Kilometers" Then
                    .TellerEenheid = RDW_TellerstandEenheid.Kilometer
                Else
                    .TellerEenheid = RDW_TellerstandEenheid.Miles
                End If
                ' The reading comes from the free-text tellerstand box, converted through ToInt
                ' with 0 passed as the default argument.
                .Tellerstand = Prinevia.EasyCore.EcGlobalFunctions.ToInt(ORxEVerklaring_Tellerstand.Text, 0)
            End If
#End Region

            ' RDCNummer and RDWBedrijfsnummer come from state the class holds for the active user
            ' and the fixed RDW settings, not from this form. The same pair is set in the opname
            ' and voorraadbewijs requests.
            .RDCNummer = m_ActiveUsernumber
            .RDWBedrijfsnummer = m_RDW_Vast.RDW_BedrijfsnrOrb
        End With
#End Region

        'RDW dienst opnemen
        Dim result As Diensten.Result = m_RDWDiensten.dienstORX_aanvragenExportVerklaring(
        exportverklaringAanvraag,
        CUInt(rgProvider.EditValue),
        m_ActiveUsername,
        m_ActivePassword
    )

        'Resultaat van de dienst verwerken
        If result.OK Then
            'Resultaat data naar het formulier overzetten
            With exportverklaringAanvraag.Antwoord
                'Transactie naar derden loggen
                RaiseEvent _RDWTransactie(New EventData.ED_RDWTransactie With {
            .Dienst = EventData.ED_RDWTransactie.RDW_Diensten.aanvragen_exportverklaring,
            .Kenteken = exportverklaringAanvraag.Antwoord.Kenteken,
            .AntwoordVelden = exportverklaringAanvraag.Antwoord.AlleVelden,
            .Document = exportverklaringAanvraag.Antwoord.ExportKentekenBewijsPdf,
            .OpmerkingRDW = exportverklaringAanvraag.Antwoord.RDWMelding,
            .Tellersoort = Diensten.TellerstandEenheidToString(exportverklaringAanvraag.Antwoord.TellerEenheid),
            .Tellerstand = exportverklaringAanvraag.Antwoord.Tellerstand
        })


                ' The event above is raised before the grid is bound and before the PDF opens, so
                ' listeners receive the answer no matter how the viewer is handled. The grid shows
                ' AlleVelden, the full list of answer fields.
                gcORxEVerklaring.DataSource = .AlleVelden
                ' Only the answer's kenteken and tellerstand go to UpdateKenteken here, and the
                ' other arguments stay Nothing or empty. The opname flow also passes a label and
                ' AlleVelden.
                UpdateKenteken(
                .Kenteken,
                Nothing,
                Nothing,
                Nothing,
                "",
                .Tellerstand,
                "",
                "",
                Nothing
             )

                'Toontijd
                Dim frmDocument As New frmPDFDevX
                ' The file name is built from the answer's kenteken, so kenteken XX99XX gives
                ' Exportkentekenbewijs_XX99XX.pdf.
                frmDocument.ShowDialog(
            "Exportkentekenbewijs",
            .ExportKentekenBewijsPdf,
            "Exportkentekenbewijs_" & .Kenteken & ".pdf", Me
        )
                frmDocument.Dispose()
            End With
        Else
            ' Clearing the grid on failure keeps the answer of an earlier successful call from
            ' staying visible beside the error message.
            gcORxEVerklaring.DataSource = Nothing
            Prinevia.EasyCore.WinForms.EcMsgBox.Show("Er is een fout opgetreden:_" & result.Message, MsgBoxStyle.Critical, , , False)
        End If
    End Sub

    ''' <summary>
    ''' Builds an opnemen-in-bedrijfsvoorraad request whose kentekentype follows the selected
    ''' document type, then sends it. On success it warns about recall information and reports and
    ''' shows each PDF in the answer. It then reports the opname itself, updates the grid and
    ''' kenteken, calls ZetEigenaarOpEigenvoorraad and offers to fetch the vrijwaringsbewijs and
    ''' bedrijfsvoorraadbewijs.
    ''' </summary>
    Private Sub verwerkORxOpnemenInBedrijfsvoorraad()
        Dim kentekenInBedrijfsvoorraad As New dataORX_opnemenInBedrijfsvoorraad
        With kentekenInBedrijfsvoorraad.Aanvraag
            'Variabelen voor het bepalen van het kenteken
            Dim soortOpname As String = "Kentekencard"
            ' soortOpname starts as "Kentekencard" and is replaced only when EditValue is a
            ' String. With no selection, the default leads into the card-or-kenteken check below,
            ' so "Kentekencard" behaves like any value other than "Overdracht" and "Eigen
            ' voertuig".
            If TypeOf ORxInBedrijfsVrrd_Documenttype.EditValue Is String Then
                soortOpname = ORxInBedrijfsVrrd_Documenttype.EditValue.ToString
            End If
            'Kenteken gevens van het formulier naar het dataobject overzetten.
            If soortOpname = "Overdracht" Then
                ' Overdracht sets no card, controleletter or meldcode fields. Besides the type,
                ' the request then carries only the values assigned after this If block.
                .KentekenType = RDW_KentekenType.Overdracht
            ElseIf soortOpname = "Eigen voertuig" Then
                .KentekenType = RDW_KentekenType.Eigen_voertuig
                ' Eigen voertuig adds only the meldcode to those common values.
                .Meldcode = ORxInBedrijfsVrrd_Meldcode.Text
            ElseIf Not String.IsNullOrEmpty(ORxInBedrijfsVrrd_Kentekencardnr.Text.Trim) AndAlso
               Not String.IsNullOrEmpty(ORxInBedrijfsVrrd_Kentekencardcode1.Text.Trim) AndAlso
               Not String.IsNullOrEmpty(ORxInBedrijfsVrrd_Kentekencardcode2.Text.Trim) Then
                'Kentekencard is compleet ingevuld dus die wordt gebruikt
                .KentekenType = RDW_KentekenType.Kentekencard
                ' The same all-three-filled rule applies as in the exportverklaring. With any card
                ' field blank, the request falls back to a kenteken request with controleletter,
                ' duplicaatcode and meldcode.
                .CardDocumentnummer = ORxInBedrijfsVrrd_Kentekencardnr.Text.Trim
                .CardTenaamstellingscode1 = ORxInBedrijfsVrrd_Kentekencardcode1.Text.Trim
                .CardTenaamstellingscode2 = ORxInBedrijfsVrrd_Kentekencardcode2.Text.Trim
                .VoertuigRapportOpvragen = ORxInBedrijfsVrrd_Voertuigrapport.Checked
            Else

                .KentekenType = RDW_KentekenType.Kenteken
                .KentekenControleLetter = ORxInBedrijfsVrrd_Controleletter.Text
                .KentekenDuplicaatcode = ORxInBedrijfsVrrd_Duplicaatcode.Text
                .Meldcode = ORxInBedrijfsVrrd_Meldcode.Text
            End If
            'Kenteken onafhankelijke waarden invullen
            .Kenteken = ORxInBedrijfsVrrd_Kenteken.Text
            ' Kenteken is assigned for every kentekentype, card and Overdracht included, and these
            ' checkbox flags are also sent on every path.
            .NieuweKentekenCardAanvragen = ORxInBedrijfsVrrd_NieuweKentekencardAanvragen.Checked
            .WachtOpKeurenToestaan = ORxInBedrijfsVrrd_WachtOpKeurenToestaan.Checked
            .VoertuigRapportOpvragen = ORxInBedrijfsVrrd_Voertuigrapport.Checked

            'Teller gegevens van het formulier naar het dataobject overzetten.
            If ORxInBedrijfsVrrd_Tellersoort.EditValue = "Geen teller" Then
                ' This uses the same teller mapping as the exportverklaring. "Geen teller" sends
                ' Geen_Teller with 0, "Kilometers" sends Kilometer, and any other value sends
                ' Miles with the converted reading.
                .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                .Tellerstand = 0
            Else
                If ORxInBedrijfsVrrd_Tellersoort.EditValue = "Kilometers" Then
                    .TellerEenheid = RDW_TellerstandEenheid.Kilometer
                Else
                    .TellerEenheid = RDW_TellerstandEenheid.Miles
                End If
                .Tellerstand = Prinevia.EasyCore.EcGlobalFunctions.ToInt(ORxInBedrijfsVrrd_Tellerstand.Text, 0)
            End If

            .RDCNummer = m_ActiveUsernumber
            .RDWBedrijfsnummer = m_RDW_Vast.RDW_BedrijfsnrOrb
        End With

        'RDW dienst opnemen
        Dim result As Diensten.Result = m_RDWDiensten.dienstORX_opnemenInBedrijfsvoorraad(
        kentekenInBedrijfsvoorraad,
        CUInt(rgProvider.EditValue),
        m_ActiveUsername,
        m_ActivePassword
        )

        'Resultaat van de dienst verwerken
        If result.OK Then

            ' The service call fills the Antwoord of the same object that carried the Aanvraag, so
            ' the answer is read from kentekenInBedrijfsvoorraad.
            With kentekenInBedrijfsvoorraad.Antwoord
                ' The recall warning appears only when both status and defect part are non-empty,
                ' and it comes before any document viewer. The defect part is the message text and
                ' the status is passed as the third argument.
                If Not String.IsNullOrEmpty(.TerugroepinformatieStatus) _
                AndAlso Not String.IsNullOrEmpty(.TerugroepinformatieDefectonderdeel) Then
                    Prinevia.EasyCore.WinForms.EcMsgBox.Show(
                    .TerugroepinformatieDefectonderdeel,
                    MsgBoxStyle.Exclamation,
                    .TerugroepinformatieStatus,
                    Me
                )
                End If
                ' overval dienst vrijwaringsbewijs --> bewijs ophalen
                ' vrijwaringsbewijs
                If Not IsNothing(.VrijwaringsbewijsPDF) Then
                    'Transactie naar derden loggen
                    RaiseEvent _RDWTransactie(New EventData.ED_RDWTransactie With {
            .Dienst = EventData.ED_RDWTransactie.RDW_Diensten.ophalen_vrijwaringsbewijs,
            .Kenteken = kentekenInBedrijfsvoorraad.Antwoord.Kenteken,
            .AntwoordVelden = kentekenInBedrijfsvoorraad.Antwoord.AlleVelden,
            .Document = kentekenInBedrijfsvoorraad.Antwoord.VrijwaringsbewijsPDF,
            .OpmerkingRDW = kentekenInBedrijfsvoorraad.Antwoord.ToelichtingVrijwaringsbewijs,
            .Tellersoort = Diensten.TellerstandEenheidToString(kentekenInBedrijfsvoorraad.Antwoord.TellerEenheid),
            .Tellerstand = kentekenInBedrijfsvoorraad.Antwoord.Tellerstand
        })
                    'Toontijd
                    Dim frmDocument As New frmPDFDevX
                    ' Each of the four optional documents follows one pattern: only when the
                    ' answer carries its PDF is an event raised with that document, and then the
                    ' PDF is shown modally. They come in the order vrijwaring, bedrijfsvoorraad,
                    ' overdrachtsverklaring, tellerrapport, so with several PDFs the user closes
                    ' each viewer before the next one opens.
                    frmDocument.ShowDialog(
                "Vrijwaringsbewijs",
                .VrijwaringsbewijsPDF,
                "Vrijwaringsbewijs_" & .Kenteken & ".pdf", Me
            )
                    frmDocument.Dispose()
                End If
                'bedrijfsvoorraad
                If Not IsNothing(.BedrijfsvoorraadbewijsPDF) Then
                    'Transactie naar derden loggen
                    RaiseEvent _RDWTransactie(New EventData.ED_RDWTransactie With {
            .Dienst = EventData.ED_RDWTransactie.RDW_Diensten.ophalen_bedrijfsvoorraadbewijs,
            .Kenteken = kentekenInBedrijfsvoorraad.Antwoord.Kenteken,
            .AntwoordVelden = kentekenInBedrijfsvoorraad.Antwoord.AlleVelden,
            .Document = kentekenInBedrijfsvoorraad.Antwoord.BedrijfsvoorraadbewijsPDF,
            .OpmerkingRDW = kentekenInBedrijfsvoorraad.Antwoord.ToelichtingBedrijfsvoorraadbewijs,
            .Tellersoort = Diensten.TellerstandEenheidToString(kentekenInBedrijfsvoorraad.Antwoord.TellerEenheid),
            .Tellerstand = kentekenInBedrijfsvoorraad.Antwoord.Tellerstand
        })
                    'Toontijd
                    Dim frmDocument As New frmPDFDevX
                    frmDocument.ShowDialog(
                "Bedrijfsvoorraadbewijs",
                .BedrijfsvoorraadbewijsPDF,
                "Bedrijfsvoorraadbewijs_" & .Kenteken & ".pdf", Me
            )
                    frmDocument.Dispose()
                End If
                'kentekencard overdrachtverklaring
                If Not IsNothing(.KentekencardOverdrachtsVerklaringPdf) Then
                    'Transactie naar derden loggen
                    RaiseEvent _RDWTransactie(New EventData.ED_RDWTransactie With {
            .Dienst = EventData.ED_RDWTransactie.RDW_Diensten.kentekencard_aanvragen_overdrachtverklaring,
            .Kenteken = kentekenInBedrijfsvoorraad.Antwoord.Kenteken,
            .AntwoordVelden = kentekenInBedrijfsvoorraad.Antwoord.AlleVelden,
            .Document = kentekenInBedrijfsvoorraad.Antwoord.KentekencardOverdrachtsVerklaringPdf,
            .Tellersoort = Diensten.TellerstandEenheidToString(kentekenInBedrijfsvoorraad.Antwoord.TellerEenheid),
            .Tellerstand = kentekenInBedrijfsvoorraad.Antwoord.Tellerstand
        })
                    'Toontijd
                    Dim frmDocument As New frmPDFDevX
                    ' The overdrachtsverklaring and tellerrapport events carry no OpmerkingRDW,
                    ' only the document, answer fields and teller data.
                    frmDocument.ShowDialog(
                "Kentekencard overdrachtsverklaring",
                .KentekencardOverdrachtsVerklaringPdf,
                "Kentekencardoverdrachtsverklaring_" & .Kenteken & ".pdf", Me
            )
                    frmDocument.Dispose()
                End If
                'tellerrapport
                If Not IsNothing(.TellerrapportPdf) Then
                    'Transactie naar derden loggen
                    RaiseEvent _RDWTransactie(New EventData.ED_RDWTransactie With {
            .Dienst = EventData.ED_RDWTransactie.RDW_Diensten.kentekencard_aanvragen_tellerrapport,
            .Kenteken = kentekenInBedrijfsvoorraad.Antwoord.Kenteken,
            .AntwoordVelden = kentekenInBedrijfsvoorraad.Antwoord.AlleVelden,
            .Document = kentekenInBedrijfsvoorraad.Antwoord.TellerrapportPdf,
            .Tellersoort = Diensten.TellerstandEenheidToString(kentekenInBedrijfsvoorraad.Antwoord.TellerEenheid),
            .Tellerstand = kentekenInBedrijfsvoorraad.Antwoord.Tellerstand
        })
                    'Toontijd
                    Dim frmDocument As New frmPDFDevX
                    frmDocument.ShowDialog(
                "Tellerrapport",
                .TellerrapportPdf,
                "Tellerrapport_" & .Kenteken & ".pdf", Me
            )
                    frmDocument.Dispose()
                End If

                'Transactie naar derden loggen
                RaiseEvent _RDWTransactie(New EventData.ED_RDWTransactie With {
            .Dienst = EventData.ED_RDWTransactie.RDW_Diensten.opname_in_de_bedrijfsvoorraad,
            .Kenteken = kentekenInBedrijfsvoorraad.Antwoord.Kenteken,
            .OpmerkingRDW = kentekenInBedrijfsvoorraad.Antwoord.RDWMelding,
            .AntwoordVelden = kentekenInBedrijfsvoorraad.Antwoord.AlleVelden,
        .Tellersoort = Diensten.TellerstandEenheidToString(kentekenInBedrijfsvoorraad.Antwoord.TellerEenheid),
        .Tellerstand = kentekenInBedrijfsvoorraad.Antwoord.Tellerstand
        })


                'Resultaat data naar het formulier overzetten
                gcORxInBedrijfsVrrd.DataSource = .AlleVelden
                ' The opname event above is raised after any document events and carries no
                ' document. The grid and UpdateKenteken run after every viewer has closed, and
                ' here UpdateKenteken also receives the label "Opnemen in bedrijfsvoorraad:" and
                ' AlleVelden.
                UpdateKenteken(
                .Kenteken,
                Nothing,
                Nothing,
                Nothing,
                "",
                .Tellerstand,
                "",
                "Opnemen in bedrijfsvoorraad:",
                .AlleVelden
            )

                ' The kenteken passed here comes from the answer, not from the typed form value.
                ZetEigenaarOpEigenvoorraad(kentekenInBedrijfsvoorraad.Antwoord.Kenteken)

                ' AndAlso short-circuits, so this question is asked only when no vrijwaringsbewijs
                ' PDF came back with this answer. A Yes starts a separate vrijwaringsbewijs
                ' request with the answer's kenteken and referentieidhen.
                If IsNothing(.VrijwaringsbewijsPDF) AndAlso EcMsgBox.Show("Wilt u direct het vrijwaringsbewijs ophalen?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    verwerkORxOpvragenVrijwaringsbewijs(.Kenteken,
                                                        .referentieidhen
                    )
                End If
                ' This question is asked after every successful opname. A Yes calls
                ' verwerkORxOpvragenVoorraadbewijs with the answer's kenteken and referentieidhen,
                ' and that method skips its reference prompt when the referentieidhen is
                ' non-empty.
                If EcMsgBox.Show("Wilt u direct het bedrijfsvoorraadbewijs ophalen?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    verwerkORxOpvragenVoorraadbewijs(.Kenteken,
                                                     .referentieidhen
                    )
                End If

            End With
        Else
            ' As in the other flows, a failure clears the grid before the error is shown.
            gcORxInBedrijfsVrrd.DataSource = Nothing
            Prinevia.EasyCore.WinForms.EcMsgBox.Show("Er is een fout opgetreden:_" & result.Message, MsgBoxStyle.Critical, , , False)
        End If
    End Sub

    ''' <summary>
    ''' Requests the bedrijfsvoorraadbewijs for a kenteken, reports it and shows it. Called with no
    ''' arguments, it reads the kenteken from ORxVrrdBewijs_Kenteken and may prompt for the
    ''' reference. Called from the opname flow, both values come from that answer.
    ''' </summary>
    Private Sub verwerkORxOpvragenVoorraadbewijs(Optional overrideKenteken As String = "", Optional Referentieidhen As String = "")
        Dim kentekenVoorraadbewijs As New dataORX_opvragenBedrijfsvoorraadbewijs

        '0bjecten vullen met velden van het scherm, indien nodig extra voorbewerkingen.
        With kentekenVoorraadbewijs.Aanvraag
            ' Bij bedienen van 3e partij willen we eventueel de mogelijkheid hebben om ook vrijwaring op te vragen zonder transactie 
            ' dus controleren op overrideKenteken
            If overrideKenteken <> "" Then
                ' A non-empty overrideKenteken takes precedence over the form field. A call
                ' carrying an answer's kenteken ignores whatever ORxVrrdBewijs_Kenteken holds.
                .Kenteken = overrideKenteken
            Else
                .Kenteken = ORxVrrdBewijs_Kenteken.Text
            End If
            ' The reference prompt opens only when a provider is selected, no Referentieidhen was
            ' passed (empty and Nothing both count) and the provider is CarsDas or Testprovider.
            ' For other providers the value is sent as passed.
            If Not rgProvider.EditValue Is Nothing AndAlso String.IsNullOrEmpty(Referentieidhen) Then
                ' overrulen via aanroep 2e overval dienst vanuit Vrijwaringsbewijs opvragen
                If CUInt(rgProvider.EditValue) = RDW_Provider.CarsDas OrElse CUInt(rgProvider.EditValue) = RDW_Provider.Testprovider Then
                    Using scherm As New FrmTekstInvoerScherm
                        scherm.Titel = "Referentie ID..."
                        scherm.Omschrijving = "Geef het referentie ID op wat bij de transactie hoort waarop deze vrijwaring is uitgevoerd."
                        scherm.Veldomschrijving = "Referentie ID"
                        ' MaxLengte caps the typed reference at 10 characters. If the dialog is
                        ' not confirmed with OK, Referentieidhen keeps its incoming value, which
                        ' on this path is empty or Nothing.
                        scherm.MaxLengte = 10
                        scherm.Veldwaarde = ""

                        If scherm.ShowDialog = DialogResult.OK Then
                            Referentieidhen = scherm.Veldtekst
                        End If
                    End Using
                End If
            End If
            ' gebruik hier de parameter, die eventueel via 2e datains is ingelezen 
            .Referentieidhen = Referentieidhen
            .RDCNummer = m_ActiveUsernumber
            .RDWBedrijfsnummer = m_RDW_Vast.RDW_BedrijfsnrOrb
        End With

        ' RDW dienst opnemen
        Dim result As Diensten.Result = m_RDWDiensten.dienstORX_opvragenBedrijfsvoorraadbewijs(
        kentekenVoorraadbewijs,
        CUInt(rgProvider.EditValue),
        m_ActiveUsername,
        m_ActivePassword
        )

        'Resultaat van de dienst verwerken
        If result.OK Then

            ' Transactienummer comes from TransactiecodeMelding. Transactiedatum joins the date
            ' part of RegistratiedatumMelding with the time of day of RegistratietijdMelding, so a
            ' tijd value holding 14:05 lands on the registratiedatum's day at 14:05, whatever date
            ' the tijd value itself carries.
            With kentekenVoorraadbewijs.Antwoord
                'Transactie naar derden loggen
                RaiseEvent _RDWTransactie(New EventData.ED_RDWTransactie With {
            .Dienst = EventData.ED_RDWTransactie.RDW_Diensten.ophalen_bedrijfsvoorraadbewijs,
            .Kenteken = kentekenVoorraadbewijs.Antwoord.Kenteken,
            .AntwoordVelden = kentekenVoorraadbewijs.Antwoord.AlleVelden,
            .Document = kentekenVoorraadbewijs.Antwoord.BedrijfsvoorraadbewijsPdf,
            .OpmerkingRDW = kentekenVoorraadbewijs.Antwoord.ToelichtingBedrijfsvoorraadbewijs,
            .Transactienummer = kentekenVoorraadbewijs.Antwoord.TransactiecodeMelding,
            .Transactiedatum = kentekenVoorraadbewijs.Antwoord.RegistratiedatumMelding.Date.Add(kentekenVoorraadbewijs.Antwoord.RegistratietijdMelding.TimeOfDay)
        })
                'Resultaat data naar het formulier overzetten
                gcORxVrrdBewijs.DataSource = .AlleVelden
                'Toon Bedrijfsvoorraadblad
                Dim frmDocument As New frmPDFDevX
                ' The PDF opens only after the event has been raised and the grid has been bound.
                frmDocument.ShowDialog(
            "Bedrijfsvoorraadbewijs",
            .BedrijfsvoorraadbewijsPdf,
            "Bedrijfsvoorraadbewijs_" & .Kenteken & ".pdf", Me
        )
                frmDocument.Dispose()
            End With
        Else
            gcORxVrrdBewijs.DataSource = Nothing
            Prinevia.EasyCore.WinForms.EcMsgBox.Show("Er is een fout opgetreden:_" & result.Message, MsgBoxStyle.Critical, , , False)
        End If
    End Sub

    ''' <summary>
    ''' Requests the Wok status for the kenteken in ORxWok_Kenteken and raises _RDWTransactie with
    ''' the status as text in Value. It then binds the answer fields to gcORxWok and shows no PDF.
    ''' This Aanvraag gets no RDCNummer or RDWBedrijfsnummer.
    ''' </summary>
    Private Sub verwerkORxOpvragenWokStatus()
        Dim wokstatusOpvragen As New dataORX_opvragenWokstatus
        '0bjecten vullen met velden van het scherm, indien nodig extra voorbewerkingen.
        With wokstatusOpvragen.Aanvraag
            .Kenteken = ORxWok_Kenteken.Text
        End With

        'RDW dienst opvragen
        Dim result As Diensten.Result = m_RDWDiensten.dienstORX_opvragenWokstatus(
        wokstatusOpvragen,
        CUInt(rgProvider.EditValue),
        m_ActiveUsername,
        m_ActivePassword
        )

        'Resultaat van de dienst verwerken
        If result.OK Then
            ' Wokstatus becomes text through ToString for the event's Value, while AlleVelden
            ' still carries the full answer to listeners and the grid.
            With wokstatusOpvragen.Antwoord
                'Transactie naar derden loggen
                RaiseEvent _RDWTransactie(New EventData.ED_RDWTransactie With {
            .Dienst = EventData.ED_RDWTransactie.RDW_Diensten.ophalen_bedrijfsvoorraadbewijs,
            .Kenteken = wokstatusOpvragen.Antwoord.Kenteken,
            .AntwoordVelden = wokstatusOpvragen.Antwoord.AlleVelden,
            .Value = wokstatusOpvragen.Antwoord.Wokstatus.ToString
        })

                'Resultaat data naar het formulier overzetten
                gcORxWok.DataSource = .AlleVelden
            End With
        Else
            ' Clearing gcORxWok on failure removes the status of an earlier lookup before the
            ' error is shown.
            gcORxWok.DataSource = Nothing
            Prinevia.EasyCore.WinForms.EcMsgBox.Show("Er is een fout opgetreden:_" & result.Message, MsgBoxStyle.Critical, , , False)
        End If
    End Sub

End Class
