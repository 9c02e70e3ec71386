' Sets up the RDW services user control and turns function-key presses into actions for whichever
' tab page, grid or field was passed in with the key. Initialize builds the services client and
' the fixed-settings object from the connection string, configures labels, F4 and the meldpunten
' control only when those settings report active, and enables the whole control only in that case.
' The key handler branches first on the key and then on the identity or name of the passed
' control. F1 shows a shared progress indicator before dispatching to the tab's processing
' routine, and hides it after the Select. VB6Modus chooses between alternative data and validation
' paths in both methods.
Imports System.ComponentModel
Imports Prinevia.Common
Imports Prinevia.EasyCore.WinForms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports Prinevia.EasyCore.WinForms.EasyControls

Partial Public Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    ''' <summary>
    ''' Must run before the user works with the control. It wires the navigation buttons, walks the
    ''' fields, then creates the services client and the fixed-settings object, copying the
    ''' certificate name from the second to the first.
    ''' </summary>
    Public Sub Initialize()
        Prinevia.Common.Diagnostics.DebugWriter.Instance.WriteLine("RDW ucDiensten Initialize")
        Me.AddHandlersNavbuttons()
        Me.LoopAllFields(Me)
        ' The services client gets the test-mode flag and temp-file path here. m_RDW_Vast must be
        ' created before the next-but-one line reads its certificate name.
        Me.m_RDWDiensten = New Prinevia.RDW.Diensten(Me.m_TestMode, Me.m_PathTempFiles)
        Me.m_RDW_Vast = New cRDWVast(Me.m_ConnectionString)
        Me.m_RDWDiensten.CertificateName = Me.m_RDW_Vast.RDW_CertificateName
        ' The short-list option for vehicle lookups starts from the user's saved setting, whether
        ' or not the settings are active.
        APKVoertuiggeg_BeknopteLijst.DefaultValue = Me.UserSettings.RaadplegenVoertuigBeknopt

        ' When Actief is false none of the labels, providers, F4 key or meldpunten setup happen,
        ' and the final line disables the control.
        If Me.m_RDW_Vast.Actief Then
            Me.SetDefaultValues()
            Me.SetActieveProviders()
            Me.SetSteekproefAdresLabel()
            lblKINummer.Text = Me.m_RDW_Vast.RDW_KeuringsInstantienr.ToString()
            lblBedrijfsnummer.Text = Me.m_RDW_Vast.RDW_BedrijfsnrOrb.ToString()
            ' Registers F4 with the caption "Terug". The key handler maps F4 to Close.
            Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F4, "Terug", True, False, Me)
            ' The mode is assigned before InitializeControl runs, so the initialisation can see
            ' the current VB6Modus value.
            UcAPKMeldpunten1.VB6Mode = Me.VB6Modus
            UcAPKMeldpunten1.InitializeControl(Me.m_ConnectionString)
            nbcDiensten.ActiveGroup = nbgAPK
            ' Outside VB6 mode the binding source is fed from the active vehicle data. In VB6 mode
            ' it is left unbound.
            If Me.VB6Modus = False Then CAutoGegevensBindingSource.DataSource = Me.m_ActieveAutotgegevens
            CheckEnableUcAPKMeldpunten(APKMelding_Soortkeuring.EditValue?.ToString(), DirectCast(APKMelding_Soortvoertuig.EditValue, ApkGebrekVoertuigsoort))
            ' The VB6 path checks the CUSUM state and refreshes the defect list. The other path
            ' only refreshes the odometer highlighting for the active vehicle data.
            If Me.VB6Modus Then
                Me.CheckCusumStand()
                Me.UpdateGebrekenlijst(True)
            Else
                HighiliteTellerstand(Me.m_ActieveAutotgegevens, Nothing)
            End If
            Prinevia.Common.Diagnostics.DebugWriter.Instance.WriteLine("RDW ucDiensten Initialize OK")
        End If
        ' Enabled mirrors Actief, so an inactive configuration leaves the whole control disabled.
        MyBase.Enabled = Me.m_RDW_Vast.Actief
    End Sub

    ''' <summary>
    ''' control is passed ByRef and is a tab page, grid, edit field or the meldpunten control,
    ''' depending on focus. Branches compare it by reference or by name.
    ''' </summary>
    Private Sub ucDiensten__FunctietoetsIngedrukt(ByVal functietoets As EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys, ByRef control As Control) Handles Me._FunctietoetsIngedrukt

        Select Case functietoets
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F4
                ' Terug...
                MyBase.Close(Me.VB6Modus)

            ' On the APK form tab F5 removes the form. On other tabs it resets the child controls
            ' of the selected tab page (not only the passed control) and clears the active vehicle
            ' data before re-highlighting.
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F5
                ' Resetten...
                If control Is tpAPKFormulier Then
                    APKFormulierVerwijderen()
                Else
                    GlobalFunctions.SetDefaultsForChildControls(Me.pcDiensten.SelectedTabPage)
                    If Me.m_ActieveAutotgegevens IsNot Nothing Then Me.m_ActieveAutotgegevens.Clear()
                    HighiliteTellerstand(Me.m_ActieveAutotgegevens, Nothing)
                End If

            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F8
                ' Afdrukken...
                If TypeOf control Is EasyControls.GridControl Then
                    Dim dgrid As EasyControls.GridControl = DirectCast(control, EasyControls.GridControl)
                    printGridGegegvens(dgrid, False)
                    ' Assigns the same grid reference back to the ByRef parameter, so the caller's
                    ' control is unchanged.
                    control = dgrid
                ElseIf control Is tpAPKFormulier Then
                    APKFormulier_PdfViewer.Print()
                End If

            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F9
                'Toevoegen APK item
                If control Is tpAPK_Melden Then
                    AddMultiAPK()
                ElseIf control Is tpAPKFormulier Then
                    ' The file name comes from the focused row's apkf_kenteken, e.g. "AB12CD"
                    ' gives "APK_Formulier_AB12CD". This relies on gvAPKFormulieren having a
                    ' focused row.
                    APKFormulier_PdfViewer.Save("APK_Formulier_" & CType(gvAPKFormulieren.GetRow(gvAPKFormulieren.FocusedRowHandle), System.Data.DataRowView)("apkf_kenteken").ToString(), True)
                End If

            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F6
                ' Zoeken...
                If control IsNot Nothing AndAlso control.Name.ToUpper.IndexOf("KENTEKEN") >= 0 Then
                    Dim frmzk As EasyCore.WinForms.IFrmZoekScherm
                    ' A new internal search form is used in VB6 mode or when no external one is
                    ' set. Otherwise the external form is reused.
                    If VB6Modus OrElse ExternKentekenZoekScherm Is Nothing Then
                        frmzk = New frmZoekKenteken With {.vb6Modus = Me.VB6Modus, .ConnectionString = Me.m_ConnectionString}
                    Else
                        frmzk = ExternKentekenZoekScherm
                    End If
                    If frmzk.ShowDialog(control.Text, False, False, Enums.WindowSizeMode.Normal) = DialogResult.OK Then
                        ' The old text is captured before the result is written, so the comparison
                        ' below can detect a different registration.
                        Dim oudKenteken As String = control.Text
                        ' VB6 mode reads column ken_KentekenVerkort, sets Text and runs the
                        ' validation handler directly. The other mode reads column Kenteken and
                        ' sets EditValue instead.
                        If VB6Modus Then
                            control.Text = frmzk.GetResultaat(Of System.Data.DataRowView)("ken_KentekenVerkort").ToString
                            Kenteken_Validated(control, Nothing)
                        Else
                            DirectCast(control, EasyControls.TextEdit).EditValue = frmzk.GetResultaat(Of System.Data.DataRowView)("Kenteken").ToString
                        End If
                        If oudKenteken <> control.Text Then
                            ' 2016-05-24: Controls resetten als een ander kenteken is geselecteerd als waarmee het formulier is geopend.
                            With Me.pcDiensten
                                ResetKentekenVelden(.SelectedTabPage, True, False)
                            End With
                        End If
                        ' Without a parent or hidden child, focus moves on from the user control's
                        ' own active control.
                        If TypeOf control Is EasyControls.TextEdit AndAlso control.HasChildren AndAlso control.Parent IsNot Nothing Then
                            ' Kentekenveld heeft een child.control (de button die niet zichtbaar is).
                            control.Parent.SelectNextControl(control.Controls(0), True, True, True, True)
                        Else
                            MyBase.SelectNextControl(MyBase.ActiveControl, True, True, True, True)
                        End If
                    Else
                        control.Focus()
                    End If
                    ' Only a form created here is disposed. The external form is left alive for
                    ' reuse, and TryCast skips disposal if the form is not IDisposable.
                    If frmzk IsNot ExternKentekenZoekScherm Then TryCast(frmzk, IDisposable)?.Dispose()

                ElseIf control IsNot Nothing AndAlso control.Name.ToUpper.IndexOf("KEURMEESTERNR") >= 0 Then
                    'frmZoekKeurmeester
                    Using frmzk As New frmZoekKeurmeester
                        ' The search starts from the field's current text. Column gebr_UserId is
                        ' written back.
                        If frmzk.ShowDialog(Me.m_ConnectionString, control.Text, True, Me.VB6Modus) = DialogResult.OK Then
                            control.Text = frmzk.GetResultaat(Of System.Data.DataRowView)("gebr_UserId").ToString
                            ' 2019-01-23: Toegevoegd
                            If Me.VB6Modus Then
                                ' Text was set directly, so in VB6 mode validation and the
                                ' Validated handler are triggered by hand.
                                DirectCast(control, EasyControls.TextEdit).DoValidate()
                                Keurmeesternr_Validated(control, Nothing)
                            End If
                            If TypeOf control Is EasyControls.TextEdit AndAlso control.HasChildren AndAlso control.Parent IsNot Nothing Then
                                ' Kentekenveld heeft een child.control (de button die niet zichtbaar is).
                                control.Parent.SelectNextControl(control.Controls(0), True, True, True, True)
                            Else
                                MyBase.SelectNextControl(MyBase.ActiveControl, True, True, True, True)
                            End If
                        Else
                            control.Focus()
                        End If
                    End Using
                ElseIf control IsNot Nothing AndAlso control.Name.ToUpper.IndexOf("PASNUMMER") >= 0 Then
                    'frmZoekKeurmeester
                    Using frmzk As New frmZoekKeurmeester
                        ' Uses the same keurmeester search form but copies gebr_Pasnummer, with no
                        ' extra validation step in either mode.
                        If frmzk.ShowDialog(Me.m_ConnectionString, control.Text, True, Me.VB6Modus) = DialogResult.OK Then
                            control.Text = frmzk.GetResultaat(Of System.Data.DataRowView)("gebr_Pasnummer").ToString
                            ' 2019-01-23: Toegevoegd
                            If TypeOf control Is EasyControls.TextEdit AndAlso control.HasChildren AndAlso control.Parent IsNot Nothing Then
                                ' Kentekenveld heeft een child.control (de button die niet zichtbaar is).
                                control.Parent.SelectNextControl(control.Controls(0), True, True, True, True)
                            Else
                                MyBase.SelectNextControl(MyBase.ActiveControl, True, True, True, True)
                            End If
                        Else
                            control.Focus()
                        End If
                    End Using
                ElseIf control Is UcAPKMeldpunten1 Then
                    ' F6 on the meldpunten control opens its popup instead of a search form.
                    UcAPKMeldpunten1.ShowPopup()
                End If

            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F1
                ' Verwerken...
                ' 2013-11-01: Nieuw scherm voortgang mbv. KismetControls en EcVoortgangsIndicator
                ' Opbouw EcVoortgangsTabel:
                ' - 0. Initialiseren transactie
                ' - 1. Gegevens opvoeren/aanpassen...
                ' - 2. Verzenden gegevens naar server...
                ' - 3. Ontvangen antwoord van server (eventueel via XML-bestand)...
                ' - 4. Verwerken antwoord van server (eventueel naar XML-bestand)...
                ' - 5. Verwerking gereed.
                ' Eerst vooraf de waardes van de Voortgangs- indicator zetten alvorens de verwerking te laten starten:
                Me.m_ProgressBar.BaseControl = Me
                ' The progress settings are set before Show. A zero step maximum is used for every
                ' F1 branch. The Hide after the Select runs for every key, including keys that
                ' never showed it and the Exit Select below.
                Me.m_ProgressBar.AutoDisableBaseControl = True
                Me.m_ProgressBar.Text = "Bezig met communiceren..."
                Me.m_ProgressBar.StepValueMax = 0
                Me.m_ProgressBar.StepValue = 0
                Me.m_ProgressBar.Show()
                ' BPM
                If control Is tpBPM Then
                    verwerkBPM()
                    ' DVS
                ElseIf control Is tpDVS Then
                    verwerkDVS()
                    ' APK
                ElseIf control Is tpAPK_Melden Then

                    ' The result decides whether the entry currently in the fields is offered or
                    ' added in the multi-APK choices.
                    Dim barPasnrFieldsChecked As Boolean = CheckAPKFields(True)

                    'Is het multi-apk of toch het standaard apk scherm
                    If AllowMultiAPK AndAlso UcMultiAPKBar1.AantalNogTeMelden > 0 Then

                        ' The multi-APK path is taken only when it is allowed and the bar still
                        ' has items to report.
                        Dim pasnummersTeMelden = UcMultiAPKBar1.PasnummersTeMeldenItems
                        Dim apkItemsTeMelden = UcMultiAPKBar1.APKItemsTeMelden

                        ' The current pasnummer is added in upper case only if the fields passed,
                        ' it is non-empty and not already listed. E.g. list {"P1"} with field "p2"
                        ' becomes {"P1","P2"}.
                        If barPasnrFieldsChecked AndAlso Not String.IsNullOrEmpty(APKMelden_Pasnummer.Text) AndAlso Not pasnummersTeMelden.Contains(APKMelden_Pasnummer.Text.ToUpper()) Then
                            pasnummersTeMelden.Add(APKMelden_Pasnummer.Text.ToUpper())
                        End If

                        Dim msgDialog As String = ""
                        ' The prompt text depends on the count. With one pasnummer equal to the
                        ' field, only the question is shown. With none, msgDialog stays empty.
                        If pasnummersTeMelden.Count > 1 Then
                            If String.IsNullOrEmpty(APKMelden_Pasnummer.Text) Then
                                msgDialog = "In de lijst zijn meerdere pasnummers gevonden.__Wat wilt u nu verwerken?"
                            Else
                                msgDialog = String.Format("Uw huidige pasnummer is: {0}._In de lijst zijn meerdere pasnummers gevonden.__Wat wilt u nu verwerken?", APKMelden_Pasnummer.Text)
                            End If
                        ElseIf pasnummersTeMelden.Count = 1 Then
                            If APKMelden_Pasnummer.Text.ToUpper() <> pasnummersTeMelden.First().ToUpper() Then
                                msgDialog = String.Format("Uw huidige pasnummer is: {0}._Het pasnummer in de lijst is: {1}.__Wat wilt u nu verwerken?", APKMelden_Pasnummer.Text, pasnummersTeMelden.First())
                            Else
                                msgDialog = "Wat wilt u nu verwerken?"
                            End If

                        End If

                        ' Choice IDs are: 0 for all, -1 for the current kenteken (only when the
                        ' fields passed), 1..n for one per pasnummer with the pasnummer as its
                        ' object, and -999 to cancel. E.g. two pasnummers get IDs 1 and 2.
                        Using keuzeFrm As New Prinevia.EasyCore.WinForms.FrmKeuzeScherm("APK verwerken...", msgDialog, False, False, False, False)
                            Dim i = 1
                            keuzeFrm.AddItem(0, "Alle APK meldingen verwerken", 0)
                            If barPasnrFieldsChecked Then keuzeFrm.AddItem(-1, $"Alleen kenteken: {APKMelden_Kenteken.Text.ToUpper()} verwerken", -1)
                            For Each pasnummer As String In pasnummersTeMelden
                                keuzeFrm.AddItem(i, $"Alleen pasnummer: {pasnummer} verwerken", pasnummer)
                                i += 1
                            Next
                            keuzeFrm.AddItem(-999, "Annuleren", -999)

                            ' Cancelling, or closing the dialog without OK, processes nothing.
                            If keuzeFrm.ShowDialog(Me, 0, False) = DialogResult.OK AndAlso keuzeFrm.GetResultaat.ID <> -999 Then

                                If keuzeFrm.GetResultaat.ID = -1 Then
                                    ' Only the entry in the fields is sent. Exit Select skips the
                                    ' multi-APK path but still reaches the Hide below.
                                    verwerkAPKMelding()
                                    Exit Select
                                ElseIf keuzeFrm.GetResultaat.ID >= 0 Then

                                    ' For "all" or a single pasnummer, the current entry is first
                                    ' added to the bar and the list re-read, so it is included.
                                    If barPasnrFieldsChecked Then
                                        AddMultiAPK()
                                        apkItemsTeMelden = UcMultiAPKBar1.APKItemsTeMelden
                                    End If

                                    If keuzeFrm.GetResultaat.ID > 0 Then
                                        Dim pasnummer As String = CStr(keuzeFrm.GetResultaat.Object)
                                        ' Keeps only items whose Pasnummer exactly equals the
                                        ' chosen one. The result is wrapped in a new BindingList,
                                        ' so the bar's own list is not filtered.
                                        apkItemsTeMelden = New BindingList(Of ucMultiAPKBar.APKBarItem)(apkItemsTeMelden.Where(Function(item) item.Pasnummer = pasnummer).ToList())
                                    End If

                                    ' Both lists start empty and are passed to
                                    ' verwerkMultiAPKMeldingen. This handler does not read them
                                    ' afterwards.
                                    Dim apkInfo As New List(Of ucMultiAPKBar.APKBarItem)
                                    Dim apkSucessItems As New List(Of ucMultiAPKBar.APKBarItem)

                                    verwerkMultiAPKMeldingen(apkItemsTeMelden, apkInfo, apkSucessItems)
                                End If

                            End If
                        End Using

                    ElseIf barPasnrFieldsChecked Then
                        ' Without pending multi-APK items, a single report is sent only when the
                        ' field check passed.
                        verwerkAPKMelding()
                    End If

                    ' APK-Raadplegen
                ElseIf control Is tpAPKRaadplegen Then
                    ' Each remaining tab page maps one-to-one to its processing routine.
                    verwerkAPKRaadplegen()
                    ' APK-Voertuiggegevens
                ElseIf control Is tpAPKVoertuiggegevens Then
                    verwerkVoertuiggegevens()
                    ' APK-TCP
                ElseIf control Is tpAPKTCP Then
                    verwerkTechnischeControlepunten()
                    ' APK-Pincode
                ElseIf control Is tpAPKPincode Then
                    verwerkPincode()
                    ' Wijzigen keurmeester
                ElseIf control Is tpWijzKeurmeester Then
                    verwerkWijzigenKeurmeester()
                    ' Opvragen keurmeester
                ElseIf control Is tpOpvKeurmeester Then
                    verwerkOpvragenKeurmeester()
                    ' Opvragen keuringsinstantie
                ElseIf control Is tpOpvKeuringsInstantie Then
                    verwerkOpvragenKeuringsinstantie()
                    ' NAP-Kilometeropvoer
                ElseIf control Is tpNAPOpvoer Then
                    verwerkNAPKilometerOpvoer()
                    ' NAP-Bepalen kilometerstand
                ElseIf control Is tpNAPBepaling Then
                    verwerkNAPBepaling()
                    ' OKR
                ElseIf control Is tpOKR Then
                    verwerkOKROpvoerenTellerstand()
                    ' ORx
                ElseIf control Is tpORxDemontage Then
                    verwerkORxAutoDemontage()
                ElseIf control Is tpORxVrrdBewijs Then
                    ' Voorraadbewijs and vrijwaringsbewijs requests are started here with two
                    ' empty string arguments.
                    verwerkORxOpvragenVoorraadbewijs("", "")
                ElseIf control Is tpORxEKenteken Then
                    verwerkORxAanvraagExportkenteken()
                ElseIf control Is tpORxEVerklaring Then
                    verwerkORxAanvragenExportverklaring()
                ElseIf control Is tpORxInBedrijfsVrrd Then
                    verwerkORxOpnemenInBedrijfsvoorraad()
                ElseIf control Is tpORxVrijBewijs Then
                    verwerkORxOpvragenVrijwaringsbewijs("", "")
                ElseIf control Is tpORxWok Then
                    verwerkORxOpvragenWokStatus()
                ElseIf control Is tpOrxInvoerenVerkoop Then
                    verwerkORxInvoerenVerkoop()
                ElseIf control Is tpORxIntrekkenOpenstaandeVerkoop Then
                    verwerkORxIntrekkenVerkoop()
                ElseIf control Is tpORxOpvragenVoorraadstatus Then
                    ' If the control matches no tab page, nothing is processed, but the progress
                    ' indicator is still shown and then hidden.
                    verwerkOpvragenVoorraadstatus()
                End If
        End Select

        ' 2013-11-01
        Me.m_ProgressBar.Hide()

    End Sub


End Class
