' Handles the APK services of the RDW menu. Each routine fills a request object from the form
' fields and from shared state: the inspection body number in m_RDW_Vast and m_ActiveUsernumber.
' It then calls the matching m_RDWDiensten service with the provider chosen in rgProvider and the
' active credentials. On success it binds the answer's field list to a grid; on failure it clears
' that grid and shows result.Message. Querying an APK notice is a two-step chain: the approval or
' rejection notice comes first, and its answer then identifies the report, which is fetched with
' retries, stored and raised as an event. The cusum state of the recognitions is reduced to True,
' False or unknown and shown through SetCusumStandIndicator.
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraTreeList.Nodes
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.RDW
Imports Prinevia.RDW.EventData

Partial Public Class ucDiensten
    Inherits UcBaseFunctionkeysDevX

#Region "Menu-afhandeling"

    ' -------------------------------------------------------------------------------
    ' Functie   : verwerkAPKRaadplegen
    ' Doel      : Diensten:
    '             In tweestapsprocedure goedgekeurde APK-keuringen op
    '             voertuigen opvragen.
    '
    '             'EKIAPK_opvragenGoedkeuringAPK
    '             'EKIAPK_opvragenAPKrapport
    ' -------------------------------------------------------------------------------
    Private Sub verwerkAPKRaadplegen()
        ' Only the exact value "Goedkeur" takes the approval branch. Any other value, including an
        ' empty selection, falls through to the rejection query, whose request carries no chassis
        ' number.
        If CType(APKRaadplegen_Soortkeuring.EditValue, String) = "Goedkeur" Then
            Dim act = New dataEKIAPK_OpvragenGoedkeuringAPK
            With act.Aanvraag
                .Kenteken = APKRaadplegen_Kenteken.Text
                .KINummerMelding = m_RDW_Vast.RDW_KeuringsInstantienr
                .Meldcode = APKRaadplegen_Meldcode.Text
                .Chassisnummer = APKRaadplegen_Chassisnr.Text
                .RDCNummer = m_ActiveUsernumber
                .SoortErkenningKeuringsinstantie = APKRaadplegen_ErkenningKI.EditValue
            End With
            ' result is declared here and reused by the report retry loop, so after that loop it
            ' holds the outcome of the last report call, not of this notice call.
            Dim result As Diensten.Result = m_RDWDiensten.dienstEKIAPK_opvragenMeldingGoedkeuringAPK(act, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
            If result.OK Then
                With act.Antwoord
                    ' The notice fields are bound before the report question, so they stay visible
                    ' even if the report is declined or cannot be fetched.
                    gcAPKRaadplegenResultaat.DataSource = .AlleVelden

                    ' The notice has separate date and time values, so both are passed on. The
                    ' last two arguments are left empty because this service supplies nothing for
                    ' them.
                    UpdateKenteken(.Kenteken, .VervaldatumKeuring, .MeldingsdatumKeuringsinstantie, .MeldingstijdKeuringsinstantie, .TransactiecodeErkenning, .Tellerstand, .Chassisnummer, "", Nothing)
                    If EcMsgBox.Show("Wilt u ook het APK-raport ophalen?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Dim actRap = New dataEKIAPK_opvragenAPKrapport
                        With actRap.Aanvraag
                            ' The report request is built from the notice answer, not from the
                            ' form inputs. It therefore identifies exactly the notice the RDW
                            ' returned, down to its date, time and transaction code.
                            .Kenteken = act.Antwoord.Kenteken
                            .KINummerMelding = act.Antwoord.KINummerMelding
                            .MeldingsdatumKeuringsinstantie = act.Antwoord.MeldingsdatumKeuringsinstantie
                            .MeldingstijdKeuringsinstantie = act.Antwoord.MeldingstijdKeuringsinstantie
                            .RDCNummer = act.Antwoord.RDCNummer
                            .SoortErkenningKeuringsinstantie = act.Antwoord.SoortErkenningKeuringsinstantie
                            .TransactiecodeErkenning = act.Antwoord.TransactiecodeErkenning
                        End With
                        ' The counter starts at 6, so the report service is called at most six
                        ' times in total.
                        Dim aantalpogingen As Integer = 6 ' 5 pogingen + originele aanroep
                        Do
                            ' The attempt number is 7 minus the remaining count. The first pass
                            ' shows 1/6 (7 - 6), and the sixth pass shows 6/6 (7 - 1).
                            m_ProgressBar.Text = "Voertuig: " & act.Antwoord.Kenteken & " - Ophalen raport (poging " & (7 - aantalpogingen).ToString & "/6)"
                            ' The call runs on the UI thread, so the message queue is pumped here
                            ' to let the progress text repaint before the blocking call.
                            Application.DoEvents()
                            ' The loop ends on the first OK result or once the counter reaches 0.
                            ' Six failed calls leave result holding the last failure, which the
                            ' error branch then shows.
                            result = m_RDWDiensten.dienstEKIAPK_opvragenAPKrapport(actRap, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
                            aantalpogingen = aantalpogingen - 1
                        Loop While aantalpogingen <> 0 AndAlso (result.OK = False)

                        If result.OK Then
                            ' The report is stored first, so that the returned link ID can travel
                            ' with the event.
                            Dim l_DocumentLinkID As Guid = StoreAPK(act.Antwoord, actRap.Antwoord)

                            ' Transactiedatum takes the date part of the notice date and adds the
                            ' time of day from the separate notice time, giving one timestamp.
                            RaiseEvent _RDWTransactieAPK(New ED_RDWTransactieAPK With {
                            .Dienst = ED_RDWTransactie.RDW_Diensten.APKRapport,
                            .Kenteken = act.Antwoord.Kenteken,
                            .AntwoordVelden = act.Antwoord.AlleVelden,
                            .APKGoedgekeurd = True,
                            .APKVervalDatum = act.Antwoord.VervaldatumKeuring,
                            .Document = actRap.Antwoord.APKrapport,
                            .DocumentLinkID = l_DocumentLinkID,
                            .EindeQuarantaine = act.Antwoord.EindeQuarantaineTijd,
                            .OpmerkingRDW = act.Antwoord.RDWMelding,
                            .Tellersoort = Diensten.TellerstandEenheidToString(act.Antwoord.TellerEenheid),
                            .Tellerstand = act.Antwoord.Tellerstand,
                            .Transactiedatum = act.Antwoord.MeldingsdatumKeuringsinstantie.Date.Add(act.Antwoord.MeldingstijdKeuringsinstantie.TimeOfDay),
                            .Transactienummer = act.Antwoord.TransactiecodeErkenning
                        })

                            If EcMsgBox.Show("Wilt u het APK-rapport direct bekijken?__Het is ook opgeslagen onder 'APKformulieren'.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                Using frmPDF As New frmPDFDevX
                                    ' The arguments are the window title, the report content, a
                                    ' suggested file name built from the registration, and this
                                    ' control as owner.
                                    frmPDF.ShowDialog("APK-rapport: " & actRap.Antwoord.Kenteken, actRap.Antwoord.APKrapport, "APK_Formulier_" & act.Antwoord.Kenteken & ".pdf", Me)
                                End Using
                            End If
                        Else
                            ' Only the report failed here; the notice fields bound earlier stay in
                            ' the grid.
                            EcMsgBox.Show("Er is een fout opgetreden:_" & result.Message, MsgBoxStyle.Critical)
                        End If
                    End If
                End With
            Else
                ' Clearing the grid keeps the result of an earlier query from appearing to belong
                ' to this failed one.
                gcAPKRaadplegenResultaat.DataSource = Nothing
                EcMsgBox.Show("Er is een fout opgetreden:_" & result.Message, MsgBoxStyle.Critical)
            End If
        Else
            ' This branch mirrors the approval branch, with two differences: no chassis number in
            ' the request, and APKGoedgekeurd set to False in the event.
            Dim act = New dataEKIAPK_OpvragenAfkeuringAPK
            With act.Aanvraag
                .Kenteken = APKRaadplegen_Kenteken.Text
                .KINummerMelding = m_RDW_Vast.RDW_KeuringsInstantienr
                .Meldcode = APKRaadplegen_Meldcode.Text
                .RDCNummer = m_ActiveUsernumber
                .SoortErkenningKeuringsinstantie = APKRaadplegen_ErkenningKI.EditValue
            End With
            ' As in the approval branch, result is later overwritten by the report retry loop.
            Dim result As Diensten.Result = m_RDWDiensten.dienstEKIAPK_opvragenMeldingAfkeuringAPK(act, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
            If result.OK Then
                With act.Antwoord
                    gcAPKRaadplegenResultaat.DataSource = .AlleVelden

                    UpdateKenteken(.Kenteken, .VervaldatumKeuring, .MeldingsdatumKeuringsinstantie, .MeldingstijdKeuringsinstantie, .TransactiecodeErkenning, .Tellerstand, .Chassisnummer, "", Nothing)
                    ' The second step uses the same report service with fields copied from the
                    ' rejection answer.
                    If EcMsgBox.Show("Wilt u ook het APK-raport ophalen?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Dim actRap = New dataEKIAPK_opvragenAPKrapport
                        With actRap.Aanvraag
                            .Kenteken = act.Antwoord.Kenteken
                            .KINummerMelding = act.Antwoord.KINummerMelding
                            .MeldingsdatumKeuringsinstantie = act.Antwoord.MeldingsdatumKeuringsinstantie
                            .MeldingstijdKeuringsinstantie = act.Antwoord.MeldingstijdKeuringsinstantie
                            .RDCNummer = act.Antwoord.RDCNummer
                            .SoortErkenningKeuringsinstantie = act.Antwoord.SoortErkenningKeuringsinstantie
                            .TransactiecodeErkenning = act.Antwoord.TransactiecodeErkenning
                        End With
                        ' The same six-call limit applies as in the approval branch.
                        Dim aantalpogingen As Integer = 6 ' 5 pogingen + originele aanroep
                        Do
                            m_ProgressBar.Text = "Voertuig: " & act.Antwoord.Kenteken & " - Ophalen raport (poging " & (7 - aantalpogingen).ToString & "/6)"
                            Application.DoEvents()
                            result = m_RDWDiensten.dienstEKIAPK_opvragenAPKrapport(actRap, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
                            aantalpogingen = aantalpogingen - 1
                        Loop While aantalpogingen <> 0 AndAlso (result.OK = False)

                        If result.OK Then
                            Dim l_DocumentLinkID As Guid = StoreAPK(act.Antwoord, actRap.Antwoord)

                            ' APKGoedgekeurd is False here. The rest of the event, including the
                            ' stored-document link, is filled exactly as for an approval.
                            RaiseEvent _RDWTransactieAPK(New ED_RDWTransactieAPK With {
                                .Dienst = ED_RDWTransactie.RDW_Diensten.APKRapport,
                                .Kenteken = act.Antwoord.Kenteken,
                                .AntwoordVelden = act.Antwoord.AlleVelden,
                                .APKGoedgekeurd = False,
                                .APKVervalDatum = act.Antwoord.VervaldatumKeuring,
                                .Document = actRap.Antwoord.APKrapport,
                                .DocumentLinkID = l_DocumentLinkID,
                                .EindeQuarantaine = act.Antwoord.EindeQuarantaineTijd,
                                .OpmerkingRDW = act.Antwoord.RDWMelding,
                                .Tellersoort = Diensten.TellerstandEenheidToString(act.Antwoord.TellerEenheid),
                                .Tellerstand = act.Antwoord.Tellerstand,
                                .Transactiedatum = act.Antwoord.MeldingsdatumKeuringsinstantie.Date.Add(act.Antwoord.MeldingstijdKeuringsinstantie.TimeOfDay),
                                .Transactienummer = act.Antwoord.TransactiecodeErkenning
                            })

                            If EcMsgBox.Show("Wilt u het APK-rapport direct bekijken?__Het is ook opgeslagen onder 'APKformulieren'.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                Using frmPDF As New frmPDFDevX
                                    frmPDF.ShowDialog("APK-rapport: " & actRap.Antwoord.Kenteken, actRap.Antwoord.APKrapport, "APK_Formulier_" & act.Antwoord.Kenteken & ".pdf", Me)
                                End Using
                            End If
                        Else
                            EcMsgBox.Show("Er is een fout opgetreden:_" & result.Message, MsgBoxStyle.Critical)
                        End If
                    End If
                End With
            Else
                ' Clearing the grid and showing the message follow the approval branch.
                gcAPKRaadplegenResultaat.DataSource = Nothing
                EcMsgBox.Show("Er is een fout opgetreden:_" & result.Message, MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    ' -------------------------------------------------------------------------------
    ' Functie   : verwerkVoertuiggegevens
    ' Doel      : Diensten:
    '             Voertuiggegevens ophalen t.b.v. APK-keuring
    '
    '             'EKIAPK_opvragenTechnischeGegevensTbvKeuringsinstantie
    ' -------------------------------------------------------------------------------
    Private Sub verwerkVoertuiggegevens()
        ' Fetches technical vehicle data for an inspection; no inspection notice is involved.
        Dim act = New dataEKIAPK_OpvragenTechnischeGegevensTbvKeuringsinstantie
        With act.Aanvraag
            .Kenteken = APKVoertuiggeg_Kenteken.Text
            .KINummerMelding = m_RDW_Vast.RDW_KeuringsInstantienr
            .Meldcode = APKVoertuiggeg_Meldcode.Text
            .RDCNummer = m_ActiveUsernumber
        End With
        Dim result As Diensten.Result = m_RDWDiensten.dienstEKIAPK_OpvragenTechnischeGegevensTbvKeuringsinstantie(act, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
        If result.OK Then
            ' The transaction event is raised only on success, and before the grid is bound.
            ' Handlers always receive the full field list, whatever the display choice.
            RaiseEvent _RDWTransactie(New ED_RDWTransactie With {
                    .Dienst = ED_RDWTransactie.RDW_Diensten.APKVoertuiggegevens,
                    .Kenteken = act.Antwoord.Kenteken,
                    .AntwoordVelden = act.Antwoord.AlleVelden
                })

            With act.Antwoord
                ' The checkbox affects only which field list the grid shows.
                If APKVoertuiggeg_BeknopteLijst.Checked Then
                    gcAPKVoertuiggeg.DataSource = .BeknopteVelden
                Else
                    gcAPKVoertuiggeg.DataSource = .AlleVelden
                End If
                ' There is no inspection notice here, so notice date and time are passed as
                ' Date.MinValue, the transaction code as empty and the counter as 0.
                UpdateKenteken(.Kenteken, .VervaldatumKeuring, Date.MinValue, Date.MinValue, "", 0, .Chassisnummer, "", Nothing)
            End With
        Else
            gcAPKVoertuiggeg.DataSource = Nothing
            EcMsgBox.Show("Er is een fout opgetreden:_" & result.Message, MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Fetches the technical control points for this inspection body and shows them in a grid. On
    ''' request, it saves the full defect list for later APK notices and refreshes the notification
    ''' control that reads from it.
    ''' </summary>
    Private Sub verwerkTechnischeControlepunten()
        Dim act = New dataEKIAPK_OpvragenTechnischeControlepunten

        act.Aanvraag.KINummer = m_RDW_Vast.RDW_KeuringsInstantienr
        act.Aanvraag.RDCNummer = m_ActiveUsernumber

        Dim result As Diensten.Result = m_RDWDiensten.dienstEKIAPK_OpvragenTechnischeControlepunten(act, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
        If result.OK Then
            Dim l_TCPs As New List(Of RDW_Controlepunt)
            ' Entries whose own Artikelnummer is empty are left out of the grid. The values shown,
            ' however, are taken from each entry's GebrekInfo.
            For Each l_TCP In act.Antwoord.APKGebreken
                If String.IsNullOrEmpty(l_TCP.Artikelnummer) = False Then
                    l_TCPs.Add(New RDW_Controlepunt With {.Artikelnummer = l_TCP.GebrekInfo.Artikelnummer, .GebrekActie = l_TCP.GebrekInfo.ActieBijGoedkeur, .GebrekIdentificatie = l_TCP.GebrekInfo.CodeRdw, .GebrekOmschrijving = l_TCP.GebrekInfo.Omschrijving})
                End If
            Next

            gcAPKTCP.DataSource = l_TCPs

            ' Saving passes the complete APKGebreken list, including entries skipped in the grid
            ' above.
            If EcMsgBox.Show("Wilt u de opgehaalde gegevens opslaan_zodat u deze kunt gebruiken bij nieuwe APK meldingen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                Dim gebrekService As New ApkGebrekService(m_ConnectionString)
                ' The steps run in order: store the defects, mark the fixed data as updated, then
                ' have UcAPKMeldpunten1 reload its defect service so that it sees the stored list.
                gebrekService.BewaarGebreken(act.Antwoord.APKGebreken)
                m_RDW_Vast.SetUpdated()
                UcAPKMeldpunten1.RefreshGebrekService()
            End If

        Else
            ' Both failure paths clear the grid, so no stale control points remain after a failed
            ' call.
            gcAPKTCP.DataSource = Nothing
            EcMsgBox.Show("Er is een fout opgetreden:_" & result.Message, MsgBoxStyle.Critical)
        End If
    End Sub


    ' -------------------------------------------------------------------------------
    ' Functie   : verwerkPincode
    ' Doel      : Diensten:
    '             Pincode van een keurmeester wijzigen
    '
    '             'EKIAPK_WijzigenPincode
    ' -------------------------------------------------------------------------------
    Private Sub verwerkPincode()
        ' Only the two new-pincode entries are compared. The current pincode is checked by the
        ' service itself, and when the entries differ no call is made.
        If APKPincode_Nieuw.Text = APKPincode_NieuwHerhaal.Text Then
            Dim act = New dataEKIAPK_wijzigenPincode
            With act.Aanvraag
                .PasnummerKeurmeester = APKPincode_Pasnummer.Text
                .WachtwoordActueel = APKPincode_Oud.Text
                .WachtwoordNieuw = APKPincode_Nieuw.Text
                .RDCNummer = m_ActiveUsernumber
            End With
            ' On success only the answer fields are shown; nothing is stored locally.
            Dim result As Diensten.Result = m_RDWDiensten.dienstEKIAPK_wijzigenPincode(act, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
            If result.OK Then
                With act.Antwoord
                    gcAPKPincode.DataSource = .AlleVelden
                End With
            Else
                gcAPKPincode.DataSource = Nothing
                EcMsgBox.Show("Er is een fout opgetreden:_" & result.Message, MsgBoxStyle.Critical)
            End If
        Else
            EcMsgBox.Show("De nieuwe wachtwoorden komen niet overeen._Controleer uw nieuwe wachtwoord.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ' -------------------------------------------------------------------------------
    ' Functie   : verwerkOpvragenKeurmeester
    ' Doel      : Diensten:
    '             Gegevens van een keurmeester ophalen
    '
    '             'EKIAPK_OpvragenKeurmeester
    ' -------------------------------------------------------------------------------
    Private Sub verwerkOpvragenKeurmeester()
        ' The card number and pincode go straight from the form into the request; the service
        ' decides whether they are valid.
        Dim act = New dataEKIAPK_opvragenKeurmeester
        With act.Aanvraag
            .PasnummerKeurmeester = APKOpvKeurmeester_Pasnummer.Text
            .PincodeKeurmeester = APKOpvKeurmeester_Pincode.Text
            .RDCNummer = m_ActiveUsernumber
        End With
        Dim result As Diensten.Result = m_RDWDiensten.dienstEKIAPK_opvragenKeurmeester(act, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
        If result.OK Then
            With act.Antwoord
                gcAPKOpvKeurmeester.DataSource = .AlleVelden
            End With
        Else
            gcAPKOpvKeurmeester.DataSource = Nothing
            EcMsgBox.Show("Er is een fout opgetreden:_" & result.Message, MsgBoxStyle.Critical)
        End If
    End Sub

    ' -------------------------------------------------------------------------------
    ' Functie   : verwerkOpvragenKeuringsinstantie
    ' Doel      : Diensten:
    '             Gegevens van een Keuringsinstantie ophalen
    '
    '             'EKIAPK_OpvragenKeuringsinstantie
    ' -------------------------------------------------------------------------------
    Private Sub verwerkOpvragenKeuringsinstantie()
        ' Unlike the function further down, this routine does not check first whether an
        ' inspection body number is set.
        Dim act = New dataEKIAPK_opvragenKeuringsinstantie
        With act.Aanvraag
            .RDCNummer = m_ActiveUsernumber
            .KINummer = m_RDW_Vast.RDW_KeuringsInstantienr
        End With
        Dim result As Diensten.Result = m_RDWDiensten.dienstEKIAPK_opvragenKeuringsinstantie(act, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)

        If result.OK Then
            With act.Antwoord
                ' state starts as True and drops to False at the first recognition whose cusum
                ' status is not OK. An empty recognition list therefore shows OK.
                Dim state As Boolean? = True
                For Each erkenning In act.Antwoord.Erkenningen
                    If erkenning.StatusCusumstandOK = False Then
                        state = False
                        Exit For
                    End If
                Next
                ' The indicator is set without the popup, because the user asked for these data
                ' explicitly.
                SetCusumStandIndicator(state)

                gcAPKOpvKeuringsInstantie.DataSource = .AlleVelden
            End With
        Else
            ' A failed call shows the unknown state, which clears any earlier OK or danger colour.
            SetCusumStandIndicator(Nothing)
            gcAPKOpvKeuringsInstantie.DataSource = Nothing
            EcMsgBox.Show("Er is een fout opgetreden:_" & result.Message, MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing when no inspection body number is set or the call fails. Without a number it
    ''' also hides gcKeuringsinstantie. An empty recognition list leaves result at Nothing, not
    ''' True. For recognitions with statuses OK, not OK, the first sets True and the second sets
    ''' False and ends the loop.
    ''' </summary>
    Private Function verwerkOpvragenKeuringsinstantieCusumstandOK() As Boolean?
        Dim result As Boolean?
        Dim act = New dataEKIAPK_opvragenKeuringsinstantie
        If String.IsNullOrEmpty(m_RDW_Vast.RDW_KeuringsInstantienr) = False Then
            gcKeuringsinstantie.Visible = True
            With act.Aanvraag
                .RDCNummer = m_ActiveUsernumber
                .KINummer = m_RDW_Vast.RDW_KeuringsInstantienr
            End With
            Dim res As Diensten.Result = m_RDWDiensten.dienstEKIAPK_opvragenKeuringsinstantie(act, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)

            If res.OK Then
                For Each erkenning In act.Antwoord.Erkenningen
                    If erkenning.StatusCusumstandOK = False Then
                        result = False
                        Exit For
                    End If
                    ' Reached only for OK recognitions, so True survives only if no later
                    ' recognition fails.
                    result = True
                Next
            Else
                ' A failed call is reported as unknown rather than as danger.
                result = Nothing 'onbekend
            End If
        Else
            gcKeuringsinstantie.Visible = False
            result = Nothing

        End If
        Return result
    End Function

    ''' <summary>
    ''' Maps the tri-state value to a label text, a tooltip and a background colour: green for True,
    ''' orange for False, yellow for Nothing. The warning popup appears only for False when
    ''' showPopup is set. The return value tells whether the state is known.
    ''' </summary>
    Private Function SetCusumStandIndicator(isOK As Boolean?, Optional showPopup As Boolean = False) As Boolean
        ' A Nothing value counts as not true here, so it moves on to the next test, where the
        ' IsNot Nothing check sends it to the unknown branch.
        If isOK Then
            lblCusumStand.Text = "OK"
            lblCusumStand.ToolTip = ""
            gcKeuringsinstantie.BackColor = Color.LawnGreen
        ElseIf isOK IsNot Nothing Then
            lblCusumStand.Text = "Gevaar"
            lblCusumStand.ToolTip = "Een of meer van uw erkenningen bevinden zich in de gevarenzone!"
            gcKeuringsinstantie.BackColor = Color.Orange
            If showPopup Then
                EcMsgBox.Show("Een of meer van uw erkenningen bevinden zich in de gevarenzone!", MsgBoxStyle.Exclamation)
            End If
        Else
            lblCusumStand.Text = "Onbekend"
            lblCusumStand.ToolTip = ""
            gcKeuringsinstantie.BackColor = Color.Yellow
        End If
        ' Returns True for both OK and danger, and False only when the state is unknown.
        Return isOK IsNot Nothing
    End Function

#End Region

End Class
