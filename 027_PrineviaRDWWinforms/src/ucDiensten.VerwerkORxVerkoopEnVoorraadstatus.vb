' Handles three ORX requests: registering a sale, withdrawing a sale and querying stock status.
' Each method fills the request's Aanvraag from form fields and shared state (the ORB company
' number, the active user's number and credentials, the provider chosen in rgProvider), then sends
' it through m_RDWDiensten. After a successful call it reads the response from the same object's
' Antwoord and binds its AlleVelden to that tab's grid. On failure it clears the grid and shows
' the service message. Aanvraag must be filled before the call, and Antwoord is read only after an
' OK result.
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.WinForms.EasyControls
Imports Prinevia.RDW

Partial Public Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

#Region "ORX"
    Private Sub verwerkORxInvoerenVerkoop()

        Dim aanvraag As New dataORX_invoerenVerkoop
        With aanvraag.Aanvraag
            .Kenteken = ORxInvoerenVerkoop_Kenteken.Text
            .Meldcode = ORxInvoerenVerkoop_Meldcode.Text
            ' "Geen teller" sets the unit to Geen_Teller and forces the reading to 0. Any other
            ' choice that is not "Kilometers" maps to Miles.
            If ORxInvoerenVerkoop_TellerSoort.EditValue = "Geen teller" Then
                .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                .Tellerstand = 0
            Else
                .TellerEenheid = If(ORxInvoerenVerkoop_TellerSoort.EditValue = "Kilometers", RDW_TellerstandEenheid.Kilometers, RDW_TellerstandEenheid.Miles)
                .Tellerstand = EcGlobalFunctions.ToInt(ORxInvoerenVerkoop_Tellerstand.Text, 0)
            End If

            ' The buyer's company number is set only when the field has non-blank text; otherwise
            ' the property keeps its default.
            If Not String.IsNullOrWhiteSpace(ORxInvoerenVerkoop_BedrijfsnrKoper.Text) Then
                .BedrijfsnummerAankoper = CInt(ORxInvoerenVerkoop_BedrijfsnrKoper.Text)
            End If
            .BedrijfsnummerVerkoper = CInt(m_RDW_Vast.RDW_BedrijfsnrOrb)
            .WachtOpKeurenToestaan = ORxInvoerenVerkoop_WOKToestaan.Checked

            .RDCNummer = m_ActiveUsernumber

        End With

        Dim resultaat = m_RDWDiensten.dienstORX_invoerenVerkoop(aanvraag, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)

        If resultaat.OK Then
            With aanvraag.Antwoord
                gcORxInvoerenVerkoop.DataSource = .AlleVelden

                ' The counter report is shown only when a PDF came back and MeldingSoort is "B".
                ' For example, plate AB12CD gives the file name "Tellerrapport_AB12CD.pdf". The
                ' dialog is modal, and the form is disposed once it closes.
                If .TellerrapportPdf IsNot Nothing AndAlso .MeldingSoort = "B" Then
                    Dim frm As New frmPDFDevX
                    frm.ShowDialog("Tellerrapport", .TellerrapportPdf, "Tellerrapport_" & .kenteken & ".pdf", Me)
                    frm.Dispose()
                End If
            End With
        Else
            ' Clearing the grid stops an earlier result from staying visible next to the error.
            gcORxInvoerenVerkoop.DataSource = Nothing
            EcMsgBox.Show("Er is een fout opgetreden:_" & resultaat.Message, MsgBoxStyle.Critical)

        End If

    End Sub


    ''' <summary>
    ''' A withdrawal sends only the plate, meldcode, seller number and RDC number, with no counter
    ''' data.
    ''' </summary>
    Private Sub verwerkORxIntrekkenVerkoop()
        Dim aanvraag As New dataORX_intrekkenVerkoop
        With aanvraag.Aanvraag
            .Kenteken = ORxIntrekkenVerkoop_Kenteken.Text
            .Meldcode = ORxIntrekkenVerkoop_Meldcode.Text
            .BedrijfsnummerVerkoper = CInt(m_RDW_Vast.RDW_BedrijfsnrOrb)

            .RDCNummer = m_ActiveUsernumber
        End With

        Dim resultaat = m_RDWDiensten.dienstORX_intrekkenVerkoop(aanvraag, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
        If resultaat.OK Then
            With aanvraag.Antwoord
                gcORxIntrekkenVerkoop.DataSource = .AlleVelden
            End With
        Else
            gcORxIntrekkenVerkoop.DataSource = Nothing
            EcMsgBox.Show("Er is een fout opgetreden:_" & resultaat.Message, MsgBoxStyle.Critical)
        End If

    End Sub


    ''' <summary>
    ''' Returns the service's response on success. Otherwise it returns a new object whose Melding
    ''' is "Geen antwoord ontvangen", so callers never receive Nothing.
    ''' </summary>
    Private Function verwerkOpvragenVoorraadstatus() As dataORX_opvragenVoorraadstatus.antwoordClass
        Dim resultaat As New dataORX_opvragenVoorraadstatus.antwoordClass
        resultaat.Melding = "Geen antwoord ontvangen"

        Dim aanvraag As New dataORX_opvragenVoorraadstatus
        With aanvraag.Aanvraag
            .Kenteken = ORxOpvragenVoorraadstatus_Kenteken.Text
            .RDWBedrijfsnummer = m_RDW_Vast.RDW_BedrijfsnrOrb
        End With

        Dim result = m_RDWDiensten.dienstORX_opvragenVoorraadstatus(aanvraag, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
        If result.OK Then
            With aanvraag.Antwoord
                ' The placeholder is replaced only when the call succeeded.
                resultaat = aanvraag.Antwoord
                gcORxOpvragenVoorraadstatus.DataSource = .AlleVelden
            End With
        Else
            gcORxOpvragenVoorraadstatus.DataSource = Nothing
            EcMsgBox.Show("Er is een fout opgetreden:_" & result.Message, MsgBoxStyle.Critical)
        End If

        Return resultaat
    End Function

#End Region

End Class
