' Sends an APK melding for the kenteken typed on the control and handles the answer. After the
' user confirms, it sends either a Goedkeuring or an Afkeuring request through m_RDWDiensten and
' binds the answer fields to gcAPK_Melding. When the answer sets Steekproef, the user must
' acknowledge it, and the method then confirms it with up to six attempts. Next it updates the
' kenteken row and the cusum indicator, fetches the APK report with up to six attempts, calls
' StoreAPK and raises _RDWTransactieAPK. The single variable result always holds the outcome of
' the most recent service call, so the final success check at the end reflects the report fetch
' whenever the melding itself succeeded.
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.RDW.EventData

Partial Public Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX


#Region "properties"


#End Region

#Region "cusum management"


#End Region

    ''' <summary>
    ''' Declining any of the first confirmation dialogs ends the method before anything is changed
    ''' or sent. Both GoTo verwerkAPKMelding_exit and Exit Sub lead to the same end point.
    ''' </summary>
    Private Sub verwerkAPKMelding()
        Dim result As New Diensten.Result
        Dim gecombineerdItem As ucMultiAPKBar.APKBarItem

        ' When multi-APK is allowed, the typed kenteken is looked up in UcMultiAPKBar1, so that
        ' the same vehicle is not left in that list after it has been reported by hand.
        If AllowMultiAPK Then
            gecombineerdItem = UcMultiAPKBar1.FindItem(APKMelden_Kenteken.Text)
            If gecombineerdItem IsNot Nothing Then
                If Prinevia.EasyCore.WinForms.EcMsgBox.Show($"Kenteken {APKMelden_Kenteken.Text} komt ook voor in de APK afmeldlijst._" & $"Als u doorgaat wordt het kenteken uit de lijst verwijderd en worden de handmatig ingegeven gegevens gebruikt.__" & $"Weet u zeker dat u de afmelding voor {APKMelden_Kenteken.Text} wilt doorvoeren?", MsgBoxStyle.Information Or vbYesNo, "") <> vbYes Then GoTo verwerkAPKMelding_exit
                ' The list item is deleted once the user answers Yes and before the melding is
                ' sent, so it stays deleted even if the service call below fails.
                Call UcMultiAPKBar1.DeleteItem(gecombineerdItem)
            Else
                If Prinevia.EasyCore.WinForms.EcMsgBox.Show($"Weet u zeker dat u de afmelding voor {APKMelden_Kenteken.Text} wilt doorvoeren?", MsgBoxStyle.Information Or vbYesNo, "") <> vbYes Then Exit Sub
            End If
        Else
            If Prinevia.EasyCore.WinForms.EcMsgBox.Show($"Weet u zeker dat u de afmelding voor {APKMelden_Kenteken.Text} wilt doorvoeren?", MsgBoxStyle.Information Or vbYesNo, "") <> vbYes Then GoTo verwerkAPKMelding_exit
        End If

        ' The progress text is set before the service call so the user can see which kenteken is
        ' being processed.
        m_ProgressBar.Text = $"Voertuig: {APKMelden_Kenteken.Text} - Afmelden"

        ' Only the exact value "Goedkeur" selects the Goedkeuring request. Every other value,
        ' including an empty selection, falls through to the Afkeuring branch.
        If APKMelding_Soortkeuring.EditValue = "Goedkeur" Then


            Dim dsAPKMelden As New dataEKIAPK_MeldingGoedkeuringAPK
            With dsAPKMelden.Aanvraag
                ' AdresSteekproef and RedenNietUitlezenVerbruik are sent only in this branch; the
                ' Afkeuring request below does not fill them.
                .AdresSteekproef = m_AdresSteekproef
                ' There is no Case Else, so a value other than Licht, Zwaar or Landbouw leaves
                ' IndicatieLichtZwaar at whatever the new request object holds by default.
                Select Case APKMelding_IndicatieLichtZwaar.EditValue.ToString
                    Case "Licht"
                        .IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Licht
                    Case "Zwaar"
                        .IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Zwaar
                    Case "Landbouw"
                        .IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Landbouw
                End Select
                .Kenteken = APKMelden_Kenteken.Text
                .KINummerMelding = m_RDW_Vast.RDW_KeuringsInstantienr
                .Meldcode = APKMelden_Meldcode.Text
                .PasnummerKeurmeester = APKMelden_Pasnummer.Text
                .PincodeKeurmeester = APKMelden_Pincode.Text
                .RDCNummer = m_ActiveUsernumber
                .SoortErkenningKeuringsinstantie = APKMelden_ErkenningKI.EditValue
                .SoortMeldingKeuringsinstantie = APKMelden_MeldingKI.EditValue
                .RedenNietUitlezenVerbruik = APKMelding_RedenNietUitlezenVerbruik.EditValue
                ' The counter type maps as follows: "Geen teller" gives GeenEenheid with
                ' Tellerstand 0 and the typed value is ignored; "Kilometers" gives Kilometers; any
                ' other text gives Miles.
                If APKMelding_Tellersoort.EditValue = "Geen teller" Then
                    .TellerEenheid = RDW_TellerstandEenheid.GeenEenheid
                    .Tellerstand = 0
                Else
                    If APKMelding_Tellersoort.EditValue = "Kilometers" Then
                        .TellerEenheid = RDW_TellerstandEenheid.Kilometers
                    Else
                        .TellerEenheid = RDW_TellerstandEenheid.Miles
                    End If
                    ' The typed counter value is converted with ToInt, with 0 passed as the second
                    ' argument.
                    .Tellerstand = EcGlobalFunctions.ToInt(APKMelden_Tellerstand.Text, 0)
                End If
                ' The argument True here, and False in the Afkeuring branch, is the only
                ' difference in how the defects list is built for the two kinds of melding.
                .VoertuigGebreken = GetReparatiePunten(True)
            End With
            ' The request is read from dsAPKMelden.Aanvraag, and the answer is read back from
            ' dsAPKMelden.Antwoord on the same object after the call.
            result = m_RDWDiensten.dienstEKIAPK_MeldingGoedkeuringAPK(dsAPKMelden, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
            If result.OK Then


                Dim lMeldApk = dsAPKMelden.Antwoord

                gcAPK_Melding.DataSource = lMeldApk.AlleVelden

                ' When Steekproef is set, the warning label stays on screen after the dialogs
                ' close.
                If lMeldApk.Steekproef Then
                    APKMelding_lblSteekproef.Text = $"LET OP: Er volgt een steekproef op kenteken {lMeldApk.Kenteken} - Einde quarantaine {lMeldApk.EindeQuarantaineTijd.ToString("HH:mm")}"
                    ' The loop shows the dialog again for as long as the answer is No.
                    ' DefaultButton2 makes No the default button, so pressing Enter does not get
                    ' past the warning.
                    Do While EcMsgBox.Show($"ER VOLGT EEN STEEKPROEF__Kenteken: {lMeldApk.Kenteken}_Einde quarantaine: {lMeldApk.EindeQuarantaineTijd.ToString("HH:mm")}" &
                                            $"__Heeft u dit gelezen?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "") = MsgBoxResult.No

                    Loop

                    'Steekproef bevestigen!
                    Dim aSteekproef As New dataEKIAPK_BevestigenSteekproef
                    ' The confirmation request copies the identifying fields from the melding
                    ' answer, so it refers to the same transaction. BevestigingsDatum holds
                    ' today's date at midnight, while BevestigingsTijd holds the full current
                    ' moment.
                    With aSteekproef.Aanvraag
                        .BevestigingsDatum = Date.Now.Date
                        .BevestigingsTijd = Date.Now

                        .Kenteken = lMeldApk.Kenteken
                        .KINummerMelding = lMeldApk.KINummerMelding
                        .RDCNummer = lMeldApk.RDCNummer
                        .TransactieCodeErkenning = lMeldApk.TransactiecodeErkenning
                        .TransactieID = lMeldApk.TransactieID

                    End With
                    ' Counting i from 6 down to 1 makes 7 - i the attempt number shown: i = 6
                    ' shows "poging 1/6" and i = 1 shows "poging 6/6". Exit For stops at the first
                    ' successful attempt.
                    For i As Integer = 6 To 1 Step -1
                        m_ProgressBar.Text = $"Voertuig: {lMeldApk.Kenteken} - Bevestigen steekproef (poging {(7 - i).ToString}/6)"
                        ' DoEvents lets the progress text repaint before the blocking service
                        ' call. There is no other pause between attempts.
                        Application.DoEvents()

                        result = m_RDWDiensten.dienstEKIAPK_BevestigenSteekproef(aSteekproef, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
                        If result.OK Then Exit For
                    Next i
                    ' A failed confirmation only produces this message; processing continues, and
                    ' result is overwritten by the report fetch below.
                    If Not result.OK Then EcMsgBox.Show("Het bevestigen van de steekproef is mislukt.", MsgBoxStyle.Exclamation)
                End If


                'resultaten updaten in grid & opdater cusum waarden
                Call UpdateKenteken(lMeldApk.Kenteken, lMeldApk.VervaldatumKeuring, lMeldApk.MeldingsdatumKeuringsinstantie, lMeldApk.MeldingstijdKeuringsinstantie, lMeldApk.TransactiecodeErkenning, lMeldApk.Tellerstand, "", $"APK-AFMELDING GOEDKEURING D.D. {lMeldApk.MeldingsdatumKeuringsinstantie.ToString("dd-MM-yyyy")} {lMeldApk.MeldingstijdKeuringsinstantie.ToString("HH:mm")}", lMeldApk.AlleVelden)

                'Geef het cusum scherm de vlag dat deze opnieuw moet worden uitgelezen als de cusumstand verandert is.
                SetCusumStandIndicator(If(lMeldApk.Cusumstand = "OK", True, False), True)

                ' DoEvents gives the grid and cusum updates a chance to repaint before the report
                ' is requested.
                Application.DoEvents()

                'Haal het APK-goedkeuring rapport op
                Dim dsAPKopvragen As New dataEKIAPK_opvragenAPKrapport
                ' The report request is built entirely from the melding answer, so it identifies
                ' the same transaction even if the input fields were edited in the meantime.
                With dsAPKopvragen.Aanvraag
                    .Kenteken = lMeldApk.Kenteken
                    .KINummerMelding = lMeldApk.KINummerMelding
                    .MeldingsdatumKeuringsinstantie = lMeldApk.MeldingsdatumKeuringsinstantie
                    .MeldingstijdKeuringsinstantie = lMeldApk.MeldingstijdKeuringsinstantie
                    .RDCNummer = lMeldApk.RDCNummer
                    .SoortErkenningKeuringsinstantie = lMeldApk.SoortErkenningKeuringsinstantie
                    .TransactiecodeErkenning = lMeldApk.TransactiecodeErkenning
                End With

                ' This uses the same six-attempt scheme as the confirmation: attempt 7 - i,
                ' stopping at the first OK.
                For i As Integer = 6 To 1 Step -1
                    m_ProgressBar.Text = $"Voertuig: {lMeldApk.Kenteken} - Ophalen rapport (poging {(7 - i).ToString}/6)"
                    Application.DoEvents()

                    result = m_RDWDiensten.dienstEKIAPK_opvragenAPKrapport(dsAPKopvragen, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
                    If result.OK Then Exit For
                Next i

                If result.OK Then
                    ' StoreAPK receives both answers, and its return value becomes DocumentLinkID
                    ' in the event below.
                    Dim _APKRec = StoreAPK(dsAPKMelden.Antwoord, dsAPKopvragen.Antwoord)
                    ' Transactiedatum joins the date part of MeldingsdatumKeuringsinstantie with
                    ' the time of day of MeldingstijdKeuringsinstantie. A melding date at midnight
                    ' combined with a time value of 14:35 gives that date at 14:35.
                    RaiseEvent _RDWTransactieAPK(New ED_RDWTransactieAPK With {
                                     .Dienst = ED_RDWTransactie.RDW_Diensten.MeldingAPK,
                                     .Kenteken = dsAPKMelden.Antwoord.Kenteken,
                                     .AntwoordVelden = dsAPKMelden.Antwoord.AlleVelden,
                                     .APKGoedgekeurd = True,
                                     .APKVervalDatum = dsAPKMelden.Antwoord.VervaldatumKeuring,
                                     .Document = dsAPKopvragen.Antwoord.APKrapport,
                                     .DocumentLinkID = _APKRec,
                                     .EindeQuarantaine = dsAPKMelden.Antwoord.EindeQuarantaineTijd,
                                     .OpmerkingRDW = dsAPKMelden.Antwoord.RDWMelding,
                                     .Tellersoort = Diensten.TellerstandEenheidToString(dsAPKMelden.Antwoord.TellerEenheid),
                                     .Tellerstand = dsAPKMelden.Antwoord.Tellerstand,
                                     .Transactiedatum = dsAPKMelden.Antwoord.MeldingsdatumKeuringsinstantie.Date.Add(dsAPKMelden.Antwoord.MeldingstijdKeuringsinstantie.TimeOfDay),
                                     .Transactienummer = dsAPKMelden.Antwoord.TransactiecodeErkenning})
                    ' The report has already been stored and passed on in the event before this
                    ' question is asked, so answering No loses nothing.
                    If Prinevia.EasyCore.WinForms.EcMsgBox.Show($"Wilt u het APK-rapport direct bekijken?__Het is ook opgeslagen onder 'APKformulieren'.", vbYesNo) = vbYes Then

                        ' The Using block disposes the viewer form once the modal dialog closes.
                        Using dlg As New frmPDFDevX()
                            dlg.ShowDialog($"APK-rapport: {dsAPKopvragen.Antwoord.Kenteken}", dsAPKopvragen.Antwoord.APKrapport, $"APK_Formulier_{dsAPKMelden.Antwoord.Kenteken}.pdf", Me)
                        End Using

                    End If
                Else
                    ' When all report attempts fail, the melding is still stored, without a
                    ' report. Its return value is discarded and no event is raised.
                    Call StoreAPK(dsAPKMelden.Antwoord, Nothing)
                    Prinevia.EasyCore.WinForms.EcMsgBox.Show($"Er is een fout opgetreden:_{result.Message}", MsgBoxStyle.Critical)
                End If
            Else
                ' The grid is cleared so that answer fields from an earlier melding are not shown
                ' after a failure.
                gcAPK_Melding.DataSource = Nothing
                Prinevia.EasyCore.WinForms.EcMsgBox.Show($"Er is een fout opgetreden:_{result.Message}", MsgBoxStyle.Critical)
            End If
        Else
            Dim dsAPKMelden As New dataEKIAPK_MeldingAfkeuringAPK
            With dsAPKMelden.Aanvraag
                ' IIf maps only "Licht" to Licht; any other value, including "Landbouw", becomes
                ' Zwaar.
                .IndicatieLichtZwaar = IIf(APKMelding_IndicatieLichtZwaar.EditValue = "Licht", RDW_IndicatieLichtZwaar.Licht, RDW_IndicatieLichtZwaar.Zwaar)
                .Kenteken = APKMelden_Kenteken.Text
                .KINummerMelding = m_RDW_Vast.RDW_KeuringsInstantienr
                .Meldcode = APKMelden_Meldcode.Text
                .PasnummerKeurmeester = APKMelden_Pasnummer.Text
                .PincodeKeurmeester = APKMelden_Pincode.Text
                .RDCNummer = m_ActiveUsernumber
                .SoortErkenningKeuringsinstantie = APKMelden_ErkenningKI.EditValue
                .SoortMeldingKeuringsinstantie = APKMelden_MeldingKI.EditValue
                ' This uses the same counter mapping as the Goedkeuring branch.
                If APKMelding_Tellersoort.EditValue = "Geen teller" Then
                    .TellerEenheid = RDW_TellerstandEenheid.GeenEenheid
                    .Tellerstand = 0
                Else
                    If APKMelding_Tellersoort.EditValue = "Kilometers" Then
                        .TellerEenheid = RDW_TellerstandEenheid.Kilometers
                    Else
                        .TellerEenheid = RDW_TellerstandEenheid.Miles
                    End If
                    .Tellerstand = EcGlobalFunctions.ToInt(APKMelden_Tellerstand.Text, 0)
                End If
                .VoertuigGebreken = GetReparatiePunten(False)
            End With
            ' On success, the answer is handled exactly like the Goedkeuring answer, except that
            ' the event sets APKGoedgekeurd to False and the retry loops show no progress text.
            result = m_RDWDiensten.dienstEKIAPK_MeldingAfkeuringAPK(dsAPKMelden, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
            If result.OK Then

                Dim lMeldApk = dsAPKMelden.Antwoord

                gcAPK_Melding.DataSource = lMeldApk.AlleVelden

                If lMeldApk.Steekproef Then
                    Dim MeldingSteekproef As String = $"ER VOLGT EEN STEEKPROEF__Kenteken: {lMeldApk.Kenteken}_Einde quarantaine: {lMeldApk.EindeQuarantaineTijd.ToString("HH:mm")}" &
                        $"__Heeft u dit gelezen?"

                    ' The message text is built once before the loop, and the dialog is repeated
                    ' until the user answers anything other than No.
                    Do While EcMsgBox.Show(MeldingSteekproef, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "") = MsgBoxResult.No

                    Loop

                    'Steekproef bevestigen!
                    Dim aSteekproef As New dataEKIAPK_BevestigenSteekproef
                    With aSteekproef.Aanvraag
                        .BevestigingsDatum = Date.Now.Date
                        .BevestigingsTijd = Date.Now

                        .Kenteken = lMeldApk.Kenteken
                        .KINummerMelding = lMeldApk.KINummerMelding
                        .RDCNummer = lMeldApk.RDCNummer
                        .TransactieCodeErkenning = lMeldApk.TransactiecodeErkenning
                        .TransactieID = lMeldApk.TransactieID

                    End With
                    ' These are up to six attempts without progress text or DoEvents, so the UI
                    ' does not repaint between them.
                    For i As Integer = 6 To 1 Step -1
                        result = m_RDWDiensten.dienstEKIAPK_BevestigenSteekproef(aSteekproef, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
                        If result.OK Then Exit For
                    Next i
                    If Not result.OK Then EcMsgBox.Show("Het bevestigen van de steekproef is mislukt.", MsgBoxStyle.Exclamation)
                End If

                'resultaten updaten in grid & opdater cusum waarden
                Call UpdateKenteken(lMeldApk.Kenteken, lMeldApk.VervaldatumKeuring, lMeldApk.MeldingsdatumKeuringsinstantie, lMeldApk.MeldingstijdKeuringsinstantie, lMeldApk.TransactiecodeErkenning, lMeldApk.Tellerstand, "", $"APK-AFMELDING AFKEURING D.D. {lMeldApk.MeldingsdatumKeuringsinstantie.ToString("dd-MM-yyyy")} {lMeldApk.MeldingstijdKeuringsinstantie.ToString("HH:mm")}", lMeldApk.AlleVelden)

                'Geef het cusum scherm de vlag dat deze opnieuw moet worden uitgelezen als de cusumstand verandert is.
                SetCusumStandIndicator(If(lMeldApk.Cusumstand = "OK", True, False), True)

                'Haal het APK-afkeuring rapport op
                Dim dsAPKopvragen As New dataEKIAPK_opvragenAPKrapport
                With dsAPKopvragen.Aanvraag
                    .Kenteken = lMeldApk.Kenteken
                    .KINummerMelding = lMeldApk.KINummerMelding
                    .MeldingsdatumKeuringsinstantie = lMeldApk.MeldingsdatumKeuringsinstantie
                    .MeldingstijdKeuringsinstantie = lMeldApk.MeldingstijdKeuringsinstantie
                    .RDCNummer = lMeldApk.RDCNummer
                    .SoortErkenningKeuringsinstantie = lMeldApk.SoortErkenningKeuringsinstantie
                    .TransactiecodeErkenning = lMeldApk.TransactiecodeErkenning
                End With

                ' This follows the same retry pattern; only the outcome of the last call made is
                ' kept in result.
                For i As Integer = 6 To 1 Step -1
                    result = m_RDWDiensten.dienstEKIAPK_opvragenAPKrapport(dsAPKopvragen, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
                    If result.OK Then Exit For
                Next i
                If result.OK Then
                    ' The stored record and the event payload are built as in the Goedkeuring
                    ' branch, with APKGoedgekeurd set to False.
                    Dim _APKRec = StoreAPK(dsAPKMelden.Antwoord, dsAPKopvragen.Antwoord)
                    RaiseEvent _RDWTransactieAPK(New ED_RDWTransactieAPK With {
                                .Dienst = ED_RDWTransactie.RDW_Diensten.MeldingAPK,
                                .Kenteken = dsAPKMelden.Antwoord.Kenteken,
                                .AntwoordVelden = dsAPKMelden.Antwoord.AlleVelden,
                                .APKGoedgekeurd = False,
                                .APKVervalDatum = dsAPKMelden.Antwoord.VervaldatumKeuring,
                                .Document = dsAPKopvragen.Antwoord.APKrapport,
                                .DocumentLinkID = _APKRec,
                                .EindeQuarantaine = dsAPKMelden.Antwoord.EindeQuarantaineTijd,
                                .OpmerkingRDW = dsAPKMelden.Antwoord.RDWMelding,
                                .Tellersoort = Diensten.TellerstandEenheidToString(dsAPKMelden.Antwoord.TellerEenheid),
                                .Tellerstand = dsAPKMelden.Antwoord.Tellerstand,
                                .Transactiedatum = dsAPKMelden.Antwoord.MeldingsdatumKeuringsinstantie.Date.Add(dsAPKMelden.Antwoord.MeldingstijdKeuringsinstantie.TimeOfDay),
                                .Transactienummer = dsAPKMelden.Antwoord.TransactiecodeErkenning})

                    If Prinevia.EasyCore.WinForms.EcMsgBox.Show($"Wilt u het APK-rapport direct bekijken?__Het is ook opgeslagen onder 'APKformulieren'.", vbYesNo) = vbYes Then

                        Using dlg As New frmPDFDevX()
                            dlg.ShowDialog($"APK-rapport: {dsAPKopvragen.Antwoord.Kenteken}", dsAPKopvragen.Antwoord.APKrapport, $"APK_Formulier_{dsAPKMelden.Antwoord.Kenteken}.pdf", Me)
                        End Using

                    End If
                Else
                    ' As in the Goedkeuring branch, the melding is stored without a report when
                    ' the report fetch fails.
                    Call StoreAPK(dsAPKMelden.Antwoord, Nothing)
                    Prinevia.EasyCore.WinForms.EcMsgBox.Show($"Er is een fout opgetreden:_{result.Message}", MsgBoxStyle.Critical)
                End If
            Else
                gcAPK_Melding.DataSource = Nothing
                Prinevia.EasyCore.WinForms.EcMsgBox.Show($"Er is een fout opgetreden:_{result.Message}", MsgBoxStyle.Critical)
            End If
        End If

        ' At this point result is the outcome of the last call. When the melding succeeded, that
        ' is the report fetch; when the melding failed, it is the melding itself.
        If result.OK Then
            'clearFields
            ClearAPKGedeeltelijk(False)
            ' Only on full success are the input fields cleared by ClearAPKGedeeltelijk(False) and
            ' the warning below skipped.
            Exit Sub
        End If

        ' This warning is also shown after a melding that succeeded but whose report could not be
        ' fetched. It repeats while the answer is No, and No is the default button.
        Do While EcMsgBox.Show($"Er is iets mis gegaan tijdens de APK melding._" &
                            $"Raadpleeg de APK melding of het RDW voor de huidige status!__" &
                            $"U BENT VERANTWOORDELIJK VOOR DE MELDING EN CONTROLE HIEROP!__" &
                            $"Heeft u deze melding goed gelezen?", vbYesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "") = MsgBoxResult.No
        Loop

' This label is reached only through the GoTo statements at the first confirmation dialogs.
verwerkAPKMelding_exit:
    End Sub


#Region "Controls & property Designer"

#End Region

End Class
