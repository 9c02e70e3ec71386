' Sends a batch of APK approval or rejection reports to the RDW service, one item at a time, and
' checks the single-report form fields before a report is sent. For each item with approval or
' rejection data, verwerkMultiAPKMeldingen calls m_RDWDiensten with the provider from rgProvider
' and the active credentials. On success it copies the answer into the item, confirms a sample
' check if the answer asks for one, updates the registration record, fetches and stores the APK
' report and raises _RDWTransactieAPK. Items are then sorted into the sample or failed lists
' passed in by the caller. The progress bar, the multi-APK bar and the cusum indicator are updated
' along the way, and dialogs follow at the end. CheckAPKFields reads form controls and module
' fields and reports one validation message.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.DevX
Imports Prinevia.RDW.Winforms.Extra
Imports Prinevia.Generic
Imports Prinevia.Common

Partial Public Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

#Region "Handgeschreven APK-Meldingen"
#Region "Multi-APK Bar"
    ''' <summary>
    ''' The two result lists are cleared and then filled here, so the caller reads the sample and
    ''' failed items from them after the call. The return value is False only when at least one
    ''' report failed; sample checks alone leave it True.
    ''' </summary>
    Private Function verwerkMultiAPKMeldingen(ByRef aftemeldenItems As System.ComponentModel.BindingList(Of ucMultiAPKBar.APKBarItem), ByRef steekproefMeldingen As List(Of ucMultiAPKBar.APKBarItem),
                         ByRef mislukteMeldingen As List(Of ucMultiAPKBar.APKBarItem)) As Boolean
        'success indicator for method
        Dim success As Boolean = True
        ' This is a 1-based counter for the progress text. For the third item of five, the text
        ' reads "Voertuig (3/5)".
        Dim progress As Integer = 1
        Dim total As Integer = aftemeldenItems.Count
        ' This flag is set by any item whose answer has a cusum state other than OK and is never
        ' reset inside the loop. One deviation therefore marks the whole batch.
        Dim cusum_Afwijking As Boolean = False

        'reset resulting lists
        steekproefMeldingen.Clear()
        mislukteMeldingen.Clear()
        'setup progressbar
        m_ProgressBar.StepValue = 0
        ' The bar runs from 0 to the item count and is advanced once per item at the end of the
        ' loop body.
        m_ProgressBar.StepValueMax = total

        For Each voertuig As ucMultiAPKBar.APKBarItem In aftemeldenItems
            ' These are fresh result objects for every item, so a previous item's outcome cannot
            ' leak into this one. An item with neither approval nor rejection data keeps these
            ' empty results and is only counted and redrawn.
            Dim result As Diensten.Result = New Diensten.Result()
            Dim resultBevestig As Diensten.Result = New Diensten.Result()
            Dim resultOpvraag As Diensten.Result = New Diensten.Result()

            'inform and prepare important parts
            m_ProgressBar.Text = "Voertuig (" & progress.ToString() & "/" & total.ToString & "): " & voertuig.Kenteken & " - Afmelden"
            ' The batch runs synchronously on the UI thread. DoEvents lets the new progress text
            ' paint between the blocking service calls. It also processes any other pending
            ' messages at that point.
            Application.DoEvents()

            ' Approval data is checked first. If an item carries both approval and rejection data,
            ' only the approval is sent.
            If voertuig.DataAPKGoedkeur IsNot Nothing Then
                'goedkeuring verwerken
                result = m_RDWDiensten.dienstEKIAPK_MeldingGoedkeuringAPK(voertuig.DataAPKGoedkeur, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)

                'enkel bij Geslaagd verwerken!
                If result.OK = True Then
                    ' The answer is read from the data object that was passed to the service, not
                    ' from result. The fields below therefore depend on the service call having
                    ' filled that object.
                    Dim antwoord As dataEKIAPK_MeldingGoedkeuringAPK.antwoordClass = voertuig.DataAPKGoedkeur.Antwoord

                    'Set data for front-end and kenteken table
                    voertuig.APKDatum = antwoord.VervaldatumKeuring
                    voertuig.Kilometerstand = antwoord.Tellerstand
                    ' The date part of the report date is combined with the time of day of the
                    ' report time. A report dated on some day with time 14:35 gives that day at
                    ' 14:35.
                    voertuig.MeldDatumTijd = antwoord.MeldingsdatumKeuringsinstantie.Date.Add(antwoord.MeldingstijdKeuringsinstantie.TimeOfDay)
                    voertuig.QuarantaineTijd = antwoord.EindeQuarantaineTijd
                    'Update GUI
                    UcMultiAPKBar1.UpdateItem(voertuig)
                    'bevestiging aanmaken uit antwoord
                    'Steekproef indien nodig
                    If antwoord.Steekproef = True Then
                        ' A confirmation request is built from the identifying fields of the
                        ' answer and stamped with the current date and time.
                        Dim dataBevestig As New dataEKIAPK_BevestigenSteekproef
                        dataBevestig.Aanvraag.BevestigingsDatum = Now.Date
                        dataBevestig.Aanvraag.BevestigingsTijd = Now()
                        dataBevestig.Aanvraag.Kenteken = antwoord.Kenteken
                        dataBevestig.Aanvraag.KINummerMelding = antwoord.KINummerMelding
                        dataBevestig.Aanvraag.RDCNummer = antwoord.RDCNummer
                        dataBevestig.Aanvraag.TransactieCodeErkenning = antwoord.TransactiecodeErkenning
                        dataBevestig.Aanvraag.TransactieID = antwoord.TransactieID

                        'set Text on Progress Indicator
                        'bevestig maximaal x mal
                        Dim pogingen As Integer = 6
                        ' At most six confirmation calls are made. The counter starts at 6 and
                        ' drops by one per pass, and the loop stops at 0 or at the first OK
                        ' result. resultBevestig only decides when to stop; the item is still
                        ' listed as a sample case below, based on the answer flag.
                        Do
                            ' The attempt number is 7 minus the remaining count. With 6 left this
                            ' shows poging 1/6, and with 1 left it shows 6/6.
                            m_ProgressBar.Text = "Voertuig (" & progress.ToString() & "/" & total.ToString & "): " & voertuig.Kenteken & " - Bevestigen steekproef (poging " & (7 - pogingen).ToString() & "/6)"
                            Application.DoEvents()
                            'bevestigen
                            resultBevestig = m_RDWDiensten.dienstEKIAPK_BevestigenSteekproef(dataBevestig, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
                            'tel aftellen indien nodig
                            pogingen -= 1
                        Loop Until pogingen <= 0 Or resultBevestig.OK = True
                    End If

                    'update in fleet files
                    UpdateKenteken(antwoord.Kenteken, antwoord.VervaldatumKeuring, antwoord.MeldingsdatumKeuringsinstantie, antwoord.MeldingstijdKeuringsinstantie, antwoord.TransactiecodeErkenning, antwoord.Tellerstand, "", "APK-AFMELDING GOEDKEURING D.D. " & antwoord.MeldingsdatumKeuringsinstantie.ToString("dd-MM-yyyy") & " " & antwoord.MeldingstijdKeuringsinstantie.ToString("HH:mm"), antwoord.AlleVelden)
                    'check for difference between cusum - form and rdw
                    If antwoord.Cusumstand <> "OK" Then cusum_Afwijking = True

                    'inform and prepare important parts
                    Application.DoEvents()

                    'Opvragen APK rapport.
                    Dim dataOpvraag = New dataEKIAPK_opvragenAPKrapport()
                    ' The report request is built from the same answer, so it identifies the
                    ' report that was just accepted.
                    dataOpvraag.Aanvraag.Kenteken = antwoord.Kenteken
                    dataOpvraag.Aanvraag.KINummerMelding = antwoord.KINummerMelding
                    dataOpvraag.Aanvraag.MeldingsdatumKeuringsinstantie = antwoord.MeldingsdatumKeuringsinstantie
                    dataOpvraag.Aanvraag.MeldingstijdKeuringsinstantie = antwoord.MeldingstijdKeuringsinstantie
                    dataOpvraag.Aanvraag.RDCNummer = antwoord.RDCNummer
                    dataOpvraag.Aanvraag.SoortErkenningKeuringsinstantie = antwoord.SoortErkenningKeuringsinstantie
                    dataOpvraag.Aanvraag.TransactiecodeErkenning = antwoord.TransactiecodeErkenning

                    'opvragen maximaal x mal
                    Dim pogingenOpvragen As Integer = 6
                    ' This has the same retry pattern as the confirmation: six calls at most,
                    ' stopping early on the first OK result. If all six attempts fail, the report
                    ' is stored without a document.
                    Do
                        m_ProgressBar.Text = "Voertuig (" & progress.ToString() & "/" & total.ToString & "): " & voertuig.Kenteken & " - Ophalen raport (poging " & (7 - pogingenOpvragen).ToString() & "/6)"
                        Application.DoEvents()

                        'opvragen
                        resultOpvraag = m_RDWDiensten.dienstEKIAPK_opvragenAPKrapport(dataOpvraag, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
                        'tel aftellen indien nodig
                        pogingenOpvragen -= 1
                    Loop Until pogingenOpvragen = 0 Or resultOpvraag.OK = True

                    'verwerk opgevraagde apk rapport
                    If resultOpvraag.OK = True Then
                        'Opslaan van APK rapport en vervolgens van antwoord in BLOB-Velden samen en individuel.
                        'sla eerst het rapport op en geef vervolgens het ID-Nummer mee voor opslag in meldingAPK
                        'hierna het bericht zelf opslaan
                        Dim linkDocumentID As Guid = StoreAPK(voertuig.DataAPKGoedkeur.Antwoord, dataOpvraag.Antwoord)
                        ' The transaction event for a retrieved report carries the report
                        ' document, the link ID returned by StoreAPK and APKGoedgekeurd True. The
                        ' transaction date is combined from the report date and time in the same
                        ' way as MeldDatumTijd.
                        RaiseEvent _RDWTransactieAPK(New Prinevia.RDW.EventData.ED_RDWTransactieAPK With {.Dienst = Prinevia.RDW.EventData.ED_RDWTransactie.RDW_Diensten.Keuringsinstanties_APK_Werkelijke_melding,
                                                                                                                .Kenteken = voertuig.DataAPKGoedkeur.Antwoord.Kenteken, .AntwoordVelden = voertuig.DataAPKGoedkeur.Antwoord.AlleVelden,
                                                                                                                .APKGoedgekeurd = True, .APKVervalDatum = voertuig.DataAPKGoedkeur.Antwoord.VervaldatumKeuring, .Document = dataOpvraag.Antwoord.APKrapport,
                                                                                                                .DocumentLinkID = linkDocumentID, .EindeQuarantaine = voertuig.DataAPKGoedkeur.Antwoord.EindeQuarantaineTijd, .OpmerkingRDW = voertuig.DataAPKGoedkeur.Antwoord.RDWMelding,
                                                                                                                .Tellersoort = Diensten.TellerstandEenheidToString(voertuig.DataAPKGoedkeur.Antwoord.TellerEenheid), .Tellerstand = voertuig.DataAPKGoedkeur.Antwoord.Tellerstand,
                                                                                                                .Transactiedatum = voertuig.DataAPKGoedkeur.Antwoord.MeldingsdatumKeuringsinstantie.Date.Add(voertuig.DataAPKGoedkeur.Antwoord.MeldingstijdKeuringsinstantie.TimeOfDay),
                                                                                                                .Transactienummer = voertuig.DataAPKGoedkeur.Antwoord.TransactiecodeErkenning})
                        'add apk rapport to item
                        voertuig.APKRapport = dataOpvraag.Antwoord.APKrapport
                    Else
                        'leeg apkrapport opslaan, ook doen bij meldingen
                        Dim linkDocumentID As Guid = StoreAPK(voertuig.DataAPKGoedkeur.Antwoord, Nothing)
                        'add no apk rapport to item
                        voertuig.APKRapport = Nothing
                        ' If no report was retrieved, the event is still raised, but without a
                        ' document and with an empty link ID. The record itself was still stored
                        ' by StoreAPK just above.
                        RaiseEvent _RDWTransactieAPK(New Prinevia.RDW.EventData.ED_RDWTransactieAPK With {.Dienst = Prinevia.RDW.EventData.ED_RDWTransactie.RDW_Diensten.Keuringsinstanties_APK_Werkelijke_melding,
                                                                                                                .Kenteken = voertuig.DataAPKGoedkeur.Antwoord.Kenteken, .AntwoordVelden = voertuig.DataAPKGoedkeur.Antwoord.AlleVelden,
                                                                                                                .APKGoedgekeurd = True, .APKVervalDatum = voertuig.DataAPKGoedkeur.Antwoord.VervaldatumKeuring, .Document = Nothing,
                                                                                                                .DocumentLinkID = System.Guid.Empty, .EindeQuarantaine = voertuig.DataAPKGoedkeur.Antwoord.EindeQuarantaineTijd, .OpmerkingRDW = voertuig.DataAPKGoedkeur.Antwoord.RDWMelding,
                                                                                                                .Tellersoort = Diensten.TellerstandEenheidToString(voertuig.DataAPKGoedkeur.Antwoord.TellerEenheid), .Tellerstand = voertuig.DataAPKGoedkeur.Antwoord.Tellerstand,
                                                                                                                .Transactiedatum = voertuig.DataAPKGoedkeur.Antwoord.MeldingsdatumKeuringsinstantie.Date.Add(voertuig.DataAPKGoedkeur.Antwoord.MeldingstijdKeuringsinstantie.TimeOfDay),
                                                                                                                .Transactienummer = voertuig.DataAPKGoedkeur.Antwoord.TransactiecodeErkenning})
                    End If
                End If

                'set Last Error Message for index and datalocation
                voertuig.LastErrorMessage = result.Message

                'index voertuig in juiste lijsten
                If result.OK = True Then
                    'check for Steekproef based on response received in DB
                    If voertuig.DataAPKGoedkeur.Antwoord.Steekproef = True Then
                        ' A sample item is also marked Verstuurd below, so it counts as sent and
                        ' is never added to the failed list.
                        steekproefMeldingen.Add(voertuig)
                    End If

                    'add to succeeded in any case
                    voertuig.Status = ucMultiAPKBar.MultiAPKStatus.Verstuurd
                    'Update GUI
                    UcMultiAPKBar1.UpdateItem(voertuig)
                Else
                    'something went wrong, therefore add to failed lists
                    mislukteMeldingen.Add(voertuig)
                    'set status accordingly
                    voertuig.Status = ucMultiAPKBar.MultiAPKStatus.Fout_Bij_Versturen
                    'Update GUI
                    UcMultiAPKBar1.UpdateItem(voertuig)
                End If
            ElseIf voertuig.DataAPKAfkeur IsNot Nothing Then
                'afkeuring verwerken
                result = m_RDWDiensten.dienstEKIAPK_MeldingAfkeuringAPK(voertuig.DataAPKAfkeur, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
                'enkel bij Geslaagd verwerken!
                If result.OK = True Then
                    ' The rejection branch mirrors the approval branch: same answer fields, same
                    ' confirmation and report retries, same list sorting. APKGoedgekeurd is passed
                    ' as False.
                    Dim antwoord As dataEKIAPK_MeldingAfkeuringAPK.antwoordClass = voertuig.DataAPKAfkeur.Antwoord

                    'Set data for front-end and kenteken table
                    voertuig.APKDatum = antwoord.VervaldatumKeuring
                    ' These values are copied so that the multi-APK bar shows the expiry date,
                    ' odometer reading, report time and quarantine end returned for this
                    ' rejection.
                    voertuig.Kilometerstand = antwoord.Tellerstand
                    voertuig.MeldDatumTijd = antwoord.MeldingsdatumKeuringsinstantie.Date.Add(antwoord.MeldingstijdKeuringsinstantie.TimeOfDay)
                    voertuig.QuarantaineTijd = antwoord.EindeQuarantaineTijd
                    'Update GUI
                    UcMultiAPKBar1.UpdateItem(voertuig)

                    ' Confirmation is sent only when the rejection answer asks for a sample check.
                    ' It uses the same six-attempt loop as the approval branch.
                    If antwoord.Steekproef = True Then
                        Dim dataBevestig As New dataEKIAPK_BevestigenSteekproef
                        dataBevestig.Aanvraag.BevestigingsDatum = Now.Date
                        dataBevestig.Aanvraag.BevestigingsTijd = Now()
                        dataBevestig.Aanvraag.Kenteken = antwoord.Kenteken
                        dataBevestig.Aanvraag.KINummerMelding = antwoord.KINummerMelding
                        dataBevestig.Aanvraag.RDCNummer = antwoord.RDCNummer
                        dataBevestig.Aanvraag.TransactieCodeErkenning = antwoord.TransactiecodeErkenning
                        dataBevestig.Aanvraag.TransactieID = antwoord.TransactieID

                        'set Text on Progress Indicator
                        'bevestig maximaal x mal
                        Dim pogingen As Integer = 6
                        Do
                            m_ProgressBar.Text = "Voertuig (" & progress.ToString() & "/" & total.ToString & "): " & voertuig.Kenteken & " - Bevestigen steekproef (poging " & (7 - pogingen).ToString() & "/6)"
                            Application.DoEvents()
                            'bevestigen
                            resultBevestig = m_RDWDiensten.dienstEKIAPK_BevestigenSteekproef(dataBevestig, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
                            'tel aftellen indien nodig
                            pogingen -= 1
                        Loop Until pogingen <= 0 Or resultBevestig.OK = True
                    End If

                    'update in fleet files
                    UpdateKenteken(antwoord.Kenteken, antwoord.VervaldatumKeuring, antwoord.MeldingsdatumKeuringsinstantie, antwoord.MeldingstijdKeuringsinstantie, antwoord.TransactiecodeErkenning, antwoord.Tellerstand, "", "APK-AFMELDING AFKEURING D.D. " & antwoord.MeldingsdatumKeuringsinstantie.ToString("dd-MM-yyyy") & " " & antwoord.MeldingstijdKeuringsinstantie.ToString("HH:mm"), antwoord.AlleVelden)
                    'check for difference between cusum - form and rdw
                    If antwoord.Cusumstand.ToUpper <> "OK" Then cusum_Afwijking = True

                    'Opvragen APK rapport.
                    Dim dataOpvraag = New dataEKIAPK_opvragenAPKrapport()
                    ' The request fields come from the rejection answer and identify the report
                    ' that was just accepted.
                    dataOpvraag.Aanvraag.Kenteken = antwoord.Kenteken
                    dataOpvraag.Aanvraag.KINummerMelding = antwoord.KINummerMelding
                    dataOpvraag.Aanvraag.MeldingsdatumKeuringsinstantie = antwoord.MeldingsdatumKeuringsinstantie
                    dataOpvraag.Aanvraag.MeldingstijdKeuringsinstantie = antwoord.MeldingstijdKeuringsinstantie
                    dataOpvraag.Aanvraag.RDCNummer = antwoord.RDCNummer
                    dataOpvraag.Aanvraag.SoortErkenningKeuringsinstantie = antwoord.SoortErkenningKeuringsinstantie
                    dataOpvraag.Aanvraag.TransactiecodeErkenning = antwoord.TransactiecodeErkenning

                    'opvragen maximaal x mal
                    Dim pogingenOpvragen As Integer = 6
                    ' Up to six report requests are made, and the loop stops at the first OK
                    ' result.
                    Do
                        m_ProgressBar.Text = "Voertuig (" & progress.ToString() & "/" & total.ToString & "): " & voertuig.Kenteken & " - Ophalen raport (poging " & (7 - pogingenOpvragen).ToString() & "/6)"
                        Application.DoEvents()

                        'opvragen
                        resultOpvraag = m_RDWDiensten.dienstEKIAPK_opvragenAPKrapport(dataOpvraag, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
                        'tel aftellen indien nodig
                        pogingenOpvragen -= 1
                    Loop Until pogingenOpvragen = 0 Or resultOpvraag.OK = True

                    ' In this branch the transaction event is raised only when the report was
                    ' retrieved. When all attempts fail, only StoreAPK is called, with no
                    ' document.
                    If resultOpvraag.OK = True Then
                        'Opslaan van APK rapport en vervolgens van antwoord in BLOB-Velden samen en individuel.
                        'sla eerst het rapport op en geef vervolgens het ID-Nummer mee voor opslag in meldingAPK
                        'hierna het bericht zelf opslaan
                        Dim linkDocumentID As Guid = StoreAPK(voertuig.DataAPKAfkeur.Antwoord, dataOpvraag.Antwoord)
                        RaiseEvent _RDWTransactieAPK(New Prinevia.RDW.EventData.ED_RDWTransactieAPK With {.Dienst = Prinevia.RDW.EventData.ED_RDWTransactie.RDW_Diensten.Keuringsinstanties_APK_Werkelijke_melding,
                                                                                                                .Kenteken = voertuig.DataAPKAfkeur.Antwoord.Kenteken, .AntwoordVelden = voertuig.DataAPKAfkeur.Antwoord.AlleVelden,
                                                                                                                .APKGoedgekeurd = False, .APKVervalDatum = voertuig.DataAPKAfkeur.Antwoord.VervaldatumKeuring, .Document = dataOpvraag.Antwoord.APKrapport, .DocumentLinkID = linkDocumentID,
                                                                                                                .EindeQuarantaine = voertuig.DataAPKAfkeur.Antwoord.EindeQuarantaineTijd, .OpmerkingRDW = voertuig.DataAPKAfkeur.Antwoord.RDWMelding,
                                                                                                                .Tellersoort = Diensten.TellerstandEenheidToString(voertuig.DataAPKAfkeur.Antwoord.TellerEenheid), .Tellerstand = voertuig.DataAPKAfkeur.Antwoord.Tellerstand,
                                                                                                                .Transactiedatum = voertuig.DataAPKAfkeur.Antwoord.MeldingsdatumKeuringsinstantie.Date.Add(voertuig.DataAPKAfkeur.Antwoord.MeldingstijdKeuringsinstantie.TimeOfDay),
                                                                                                                .Transactienummer = voertuig.DataAPKAfkeur.Antwoord.TransactiecodeErkenning})
                        'add apk rapport to item
                        voertuig.APKRapport = dataOpvraag.Antwoord.APKrapport
                    Else
                        'leeg apkrapport opslaan, ook doen bij meldingen
                        Dim linkDocumentID As Guid = StoreAPK(voertuig.DataAPKAfkeur.Antwoord, Nothing)
                        'add no apk rapport to item
                        voertuig.APKRapport = Nothing
                    End If
                End If

                'set Last Error Message
                voertuig.LastErrorMessage = result.Message

                'index voertuig in juiste lijsten
                If result.OK = True Then
                    'check for Steekproef based on response received in DB
                    If voertuig.DataAPKAfkeur.Antwoord.Steekproef = True Then
                        ' In the rejection branch the item is listed for a sample check when the
                        ' answer flag is set. It keeps status Verstuurd, and the bar is redrawn by
                        ' the UpdateItem call after the branch.
                        steekproefMeldingen.Add(voertuig)
                    End If

                    'add to succeeded in any case
                    voertuig.Status = ucMultiAPKBar.MultiAPKStatus.Verstuurd
                Else
                    'something went wrong, therefore add to failed lists
                    mislukteMeldingen.Add(voertuig)
                    'set status accordingly
                    voertuig.Status = ucMultiAPKBar.MultiAPKStatus.Fout_Bij_Versturen
                End If
            End If

            'verhoog progress meter
            progress += 1
            ' The step value is set after the increment and counts the items handled so far, one
            ' less than the 1-based counter that feeds the progress text.
            m_ProgressBar.StepValue = progress - 1

            'Update GUI
            UcMultiAPKBar1.UpdateItem(voertuig)
        Next
        'schrijf cusumstand-indicator
        SetCusumStandIndicator(IIf(cusum_Afwijking = True, False, True), True)

        'als er mislukte of steekproef meldingen zijn weergeven
        If mislukteMeldingen.Count > 0 Then
            'Failed messages
            success = False
            'wait for answer
            Do
            Loop Until EcMsgBox.Show("Er zijn 1 of meer meldingen mis gegaan tijdens het verwerken." &
                                     "_Raadpleeg de APK meldingen of het RDW voor de huidige status!" &
                                     "__U BENT VERANTWOORDELIJK VOOR DE MELDING EN CONTROLE HIEROP!" &
                                     "__Heeft u deze melding goed gelezen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "", Nothing, False) = MsgBoxResult.Yes
        End If
        ' The label text set here stays in place after this method returns. The dialog loop below
        ' repeats until Yes is returned, so answering No shows it again.
        If steekproefMeldingen.Count > 0 Then
            'inform Steekproef
            APKMelding_lblSteekproef.Text = "LET OP: Er volgt een steekproef op 1 of meerdere kentekens!"
            'wait for answer
            Do
            Loop Until EcMsgBox.Show("LET OP: ER VOLGT EEN STEEKPROEF OP 1 OF MEERDERE KENTEKENS." &
                                     "_Controleer de multi-afmeldlijst aan de rechterkant!" &
                                     "__Heeft u dit gelezen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "", Nothing, False) = MsgBoxResult.Yes
        End If
        'wait for answer yes/no
        If EcMsgBox.Show("Wilt u alle meldingen die zijn gelukt en" &
                             "_waar geen steekproef op plaats vindt uit de lijst verwijderen?" &
                             "__U vindt de APK-Formulieren onder het kopje: APK Formulieren.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "", Nothing, False) = MsgBoxResult.Yes Then
            'delete handled records
            UcMultiAPKBar1.DeleteVerwerkte(False)
        End If


        ' At this point the failed and sample lists hold the items the caller needs to act on.
        ' Whether handled items were removed from the bar depends on the last dialog: only Yes
        ' calls DeleteVerwerkte(False).
        Return success
    End Function
#End Region
    ''' <summary>
    ''' Every check runs, even after an earlier one has failed. Each failing check overwrites
    ''' message, so the text shown belongs to the last failing check in this order. If both the
    ''' registration number is too short and the PIN is empty, the PIN message is shown.
    ''' </summary>
    Private Function CheckAPKFields(Optional suppressMessage As Boolean = False) As Boolean
        'success indicator for method
        Dim success As Boolean = True
        Dim message As String = "Een van de velden is niet of niet correct gevuld."

        ' A registration text of five characters fails this check, and six or more passes.
        If APKMelden_Kenteken.Text.Length < 6 Then
            success = False
            message = "Het kenteken is incorrect."
        End If
        ' The inspection body number comes from m_RDW_Vast, not from a form control. It can
        ' therefore fail even when every visible field is filled.
        If String.IsNullOrEmpty(m_RDW_Vast.RDW_KeuringsInstantienr) = True Then
            success = False
            message = "Er is geen keuringsinstantienummer ingevuld."
        End If
        ' A report code of three characters fails this check, and four or more passes.
        If APKMelden_Meldcode.Text.Length < 4 Then
            success = False
            message = "Er is geen geldige meldcode ingevuld."
        End If
        If String.IsNullOrEmpty(APKMelden_Pasnummer.Text) = True Then
            success = False
            message = "Er is geen pasnummer ingevuld."
        End If
        If String.IsNullOrEmpty(APKMelden_Pincode.Text) = True Then
            success = False
            message = "Er is geen pincode ingevuld."
        End If
        ' The user number and the sample-check address are module fields. Checking them here keeps
        ' a report from being prepared when the active user or address data is missing.
        If String.IsNullOrEmpty(m_ActiveUsernumber) = True Then
            success = False
            message = "Er is geen gebruikersnummer ingevuld."
        End If
        If String.IsNullOrEmpty(m_AdresSteekproef.Straat) = True Then
            success = False
            message = "Er is geen geldig adres ingevuld."
        End If
        ' The failure-point check runs only when the inspection type text equals "Afkeur". Any
        ' other non-empty type passes this block.
        If APKMelding_Soortkeuring.EditValue Is Nothing = True Then
            success = False
            message = "Er is geen soort keuring ingevuld."
        ElseIf APKMelding_Soortkeuring.EditValue.ToString() = "Afkeur" Then
            'check for afkeurpunten
            If UcAPKMeldpunten1.HasAfkeurpunten() = False Then
                ' For a rejection, UcAPKMeldpunten1 must report at least one rejection point, or
                ' validation fails.
                success = False
                message = "Er moet minimaal 1 afkeurpunt worden opgegeven."
            End If
        End If

        ' When suppressMessage is True, the result is returned without a dialog. The caller then
        ' only gets True or False and no reason.
        If success = False AndAlso suppressMessage = False Then
            'toon melding
            EcMsgBox.Show(message, MsgBoxStyle.Exclamation, "", Nothing, False)
        End If

        Return success
    End Function
#End Region
End Class
