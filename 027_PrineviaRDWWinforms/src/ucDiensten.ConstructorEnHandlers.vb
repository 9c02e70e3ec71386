' Sets up the services control and reacts to its editors: it enables or disables document and
' meldpunt fields as lookup values change, warns when a counter type of "Geen teller" is chosen,
' normalises control letters, and assigns a vehicle to the own-stock customer in the database. The
' vehicle data object m_ActieveAutotgegevens is the shared state. Its PropertyChanged events drive
' red highlighting of odometer fields and the syncing of every counter type lookup, walking the
' whole control tree under the parent. On first display, an active provider triggers the cusum
' check and then a refresh of the APK defect list through the RDW service, which is stored via
' ApkGebrekService; without a provider the module closes. The meldpunten control stays disabled
' until both the inspection kind and the vehicle type are set.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.WinForms.EasyControls
Imports Prinevia.KentekenCard
Imports Prinevia.QuickORM
Imports Prinevia.RDW.EventData
Imports Prinevia.RDW.KentekenSearchHandlers
Imports Prinevia.RDW.RDWDbModels
Imports Prinevia.RDW.Services.Gebrekcodes
Imports Prinevia.RDW.Winforms.ACJOverzicht
Imports Prinevia.RDW.Winforms.ExportKentekenblad
Imports Prinevia.RDW.Winforms.InBedrijfname
Imports Prinevia.RDW.Winforms.LException
Imports Prinevia.RDW.Winforms.NummerBordMutaties
Imports Prinevia.RDW.Winforms.OverschrijvingTransacties
Imports Prinevia.RDW.Winforms.VoertuigDetails
Imports Prinevia.RDW.Winforms.VrijeRegistratie

Partial Public Class ucDiensten
    Inherits UcBaseFunctionkeysDevX

    Private m_ConnectionString As String = "" 'connectionstring naar catalogus met keuringsgegevens en kentekengegevens
    Private m_ActiveUsername As String = "" 'username echt of gekoppeld
    Private m_ActivePassword As String = "" 'password echt of gekoppeld
    Private m_ActiveUsernumber As String = "" 'RDW usernumber
    Private m_ActiveUsernumberRDCOverride As String = "" 'RDW usernumber voor RDC bij gebruik van koppelmodus
    Private m_AdresSteekproef As New RDW_Adres
    Private m_TestMode As Boolean = True 'default alles wordt getest op KiaModus = 0
    Private m_CertificateName As String = ""
    Private m_BezigMetVerwerken As Boolean = False
    ''' <summary>
    ''' Single progress indicator reused by UpdateGebrekenlijst. It is shown before the service call
    ''' and hidden after the result is processed.
    ''' </summary>
    Private ReadOnly m_ProgressBar As New EcVoortgangsIndicator
    ''' <summary>
    ''' Declared WithEvents so that m_ActieveAutotgegevens_PropertyChanged receives each property
    ''' change. Clear resets it, and the highlight and counter type sync read from it.
    ''' </summary>
    Private WithEvents m_ActieveAutotgegevens As New CAutoGegevens

    Private m_KentekenChangedReplaceTellerstand As Boolean = False
    Private m_KentekenChangedForClear As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Kept disabled until CheckEnableUcAPKMeldpunten sees both an inspection kind and a
        ' vehicle type.
        UcAPKMeldpunten1.Enabled = False
        gcAPKMelding_Automatisch.Visible = AllowMultiAPK
        ' Caps the resolution used when printing the APK form PDF at 600 dpi.
        APKFormulier_PdfViewer.MaxPrintingDpi = 600
    End Sub

#Region "Code voor APK_FORMULIER"

    ''' <summary>
    ''' Shared by six counter type lookups. Only a string value equal to "geen teller", in any
    ''' letter case, shows the warning, and the chosen value is kept as it is.
    ''' </summary>
    Private Sub Tellersoort_EditValueChanged(sender As Object, e As EventArgs) Handles _
        APKMelding_Tellersoort.EditValueChanged, ORxDemontage_TellerSoort.EditValueChanged, ORxExportKnt_Tellersoort.EditValueChanged,
        ORxInBedrijfsVrrd_Tellersoort.EditValueChanged, ORxEVerklaring_TellerSoort.EditValueChanged,
        OKR_Tellersoort.EditValueChanged
        If TypeOf sender Is LookUpEdit Then
            If CType(sender, LookUpEdit).EditValue IsNot Nothing Then
                If TypeOf CType(sender, LookUpEdit).EditValue Is String Then
                    If CType(sender, LookUpEdit).EditValue.ToString().ToLower() = "geen teller" Then
                        EcMsgBox.Show("Let op: U mag alleen 'Geen Teller' doorgeven als het voertuig geen teller bevat_" &
                                 "of als de teller wegens een technischmankement niet afleesbaar is.__" &
                                 "Als u 'Geen Teller' doorgeeft wordt er een verscherpte controle op uw melding uitgevoerd.",
                                 MsgBoxStyle.Exclamation)

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables the kentekenbewijs and kentekencard code fields that fit the chosen document type,
    ''' for four forms. For three of them, ItemIndex 0 means kentekenbewijs only, 1 means
    ''' kentekencard only, and any other index, including -1 for no choice, enables both.
    ''' </summary>
    Private Sub Documenttype_EditValueChanged(sender As Object, e As EventArgs) Handles _
        ORxDemontage_Documenttype.EditValueChanged, ORxInBedrijfsVrrd_Documenttype.EditValueChanged,
        ORxExportKnt_Documenttype.EditValueChanged, ORxEVerklaring_Documenttype.EditValueChanged
        If sender Is ORxDemontage_Documenttype Then
            Select Case ORxDemontage_Documenttype.ItemIndex
                Case 0
                    ORxDemontage_CGCKenteken.Enabled = True
                    ORxDemontage_CGCKentekenCard.Enabled = False
                Case 1
                    ORxDemontage_CGCKentekenCard.Enabled = True
                    ORxDemontage_CGCKenteken.Enabled = False
                Case Else
                    ORxDemontage_CGCKenteken.Enabled = True
                    ORxDemontage_CGCKentekenCard.Enabled = True
            End Select
        ElseIf sender Is ORxExportKnt_Documenttype Then
            ' The export form has only a card field to toggle: disabled for index 0, enabled
            ' otherwise.
            Select Case ORxExportKnt_Documenttype.ItemIndex
                Case 0
                    ORxExportKnt_CGCKentekenCard.Enabled = False
                Case 1
                    ORxExportKnt_CGCKentekenCard.Enabled = True
                Case Else
                    ORxExportKnt_CGCKentekenCard.Enabled = True
            End Select
        ElseIf sender Is ORxEVerklaring_Documenttype Then
            Select Case ORxEVerklaring_Documenttype.ItemIndex
                Case 0
                    ORxEVerklaring_CGCKenteken.Enabled = True
                    ORxEVerklaring_CGCKentekenCard.Enabled = False
                Case 1
                    ORxEVerklaring_CGCKentekenCard.Enabled = True
                    ORxEVerklaring_CGCKenteken.Enabled = False
                Case Else
                    ORxEVerklaring_CGCKenteken.Enabled = True
                    ORxEVerklaring_CGCKentekenCard.Enabled = True
            End Select
        ElseIf sender Is ORxInBedrijfsVrrd_Documenttype Then
            ' This form matches on the display text instead of the index. With no selection (index
            ' -1) nothing changes.
            If ORxInBedrijfsVrrd_Documenttype.ItemIndex >= 0 Then
                If Me.ORxInBedrijfsVrrd_Documenttype.EditValue.ToString = "Kentekenbewijs" Then
                    ORxInBedrijfsVrrd_CGCKenteken.Enabled = True
                    ORxInBedrijfsVrrd_CGCKentekenCard.Enabled = False
                ElseIf Me.ORxInBedrijfsVrrd_Documenttype.EditValue.ToString = "Kentekencard" Then
                    ORxInBedrijfsVrrd_CGCKentekenCard.Enabled = True
                    ORxInBedrijfsVrrd_CGCKenteken.Enabled = False
                ElseIf Me.ORxInBedrijfsVrrd_Documenttype.EditValue.ToString = "Overdracht" Then
                    ' Meldcode is only switched in the Overdracht and Eigen voertuig branches. The
                    ' other branches leave its enabled state as it was.
                    ORxInBedrijfsVrrd_CGCKentekenCard.Enabled = False
                    ORxInBedrijfsVrrd_Meldcode.Enabled = False
                    ORxInBedrijfsVrrd_CGCKenteken.Enabled = False
                ElseIf Me.ORxInBedrijfsVrrd_Documenttype.EditValue.ToString = "Eigen voertuig" Then
                    ORxInBedrijfsVrrd_CGCKentekenCard.Enabled = False
                    ORxInBedrijfsVrrd_CGCKenteken.Enabled = False
                    ORxInBedrijfsVrrd_Meldcode.Enabled = True
                Else
                    ORxInBedrijfsVrrd_CGCKenteken.Enabled = True
                    ORxInBedrijfsVrrd_CGCKentekenCard.Enabled = True
                End If
            End If
        End If
    End Sub

#End Region

#Region "Eigenaar bepalen op eigen voorraad"

    ''' <summary>
    ''' Het VB6 gebeuren bepaled of we een kenteken WEL of GEEN eigenaar krijgen
    ''' </summary>
    ''' <param name="kenteken"></param>
    Private Sub ZetEigenaarOpEigenvoorraad(kenteken As String)
        ' Any failure in reading the settings or running the update is caught and only reported in
        ' a message box, so the caller sees no exception.
        Try
            ' Dashes are stripped first, so "AB-12-CD" and "AB12CD" both become "AB12CD" before
            ' matching.
            kenteken = kenteken.Replace("-", "")
            ' Both branches read the own-stock customer number from AVastGeg. They differ only in
            ' the column matched: ken_KentekenVerkort in VB6 mode, ken_Kenteken otherwise.
            If m_vB6Modus Then
                Dim datarow = New ExtSqlCommand("SELECT cfg_KlantnrEigenVoorraad FROM AVastGeg",
                                                False, m_ConnectionString).GetFirstDataRow
                ' A missing row, a NULL number, or a number of zero or less leaves the Kenteken
                ' table untouched.
                If datarow IsNot Nothing AndAlso
                    Not IsDBNull(datarow.Item("cfg_KlantnrEigenVoorraad")) Then
                    Dim klantnrEigenvoorraad As Integer = datarow.Item("cfg_KlantnrEigenVoorraad")
                    If klantnrEigenvoorraad > 0 Then

                        ' Sets the owner to the own-stock customer and resets driver and company
                        ' to 0 for every row with this plate.
                        Dim query = New ExtSqlCommand(
                            "UPDATE Kenteken SET ken_Eigenaar = @eigenaar, ken_Bestuurder = 0, ken_Bedrijf = 0  " &
                            "WHERE (ken_KentekenVerkort = @kenteken)", False, m_ConnectionString)
                        query.AddSqlParameter("@eigenaar", klantnrEigenvoorraad)
                        query.AddSqlParameter("@kenteken", kenteken)
                        query.ExecuteNonQuery()
                    End If
                End If
            Else
                Dim datarow = New ExtSqlCommand("SELECT cfg_KlantnrEigenVoorraad FROM AVastGeg",
                                                False, m_ConnectionString).GetFirstDataRow
                If datarow IsNot Nothing AndAlso
                    Not IsDBNull(datarow.Item("cfg_KlantnrEigenVoorraad")) Then
                    Dim klantnrEigenvoorraad As Integer = datarow.Item("cfg_KlantnrEigenVoorraad")
                    If klantnrEigenvoorraad > 0 Then
                        Dim query = New ExtSqlCommand(
                            "UPDATE Kenteken SET ken_Eigenaar = @eigenaar, ken_Bestuurder = 0, ken_Bedrijf = 0 " &
                            "WHERE (ken_Kenteken = @kenteken)", False,
                            m_ConnectionString)
                        query.AddSqlParameter("@eigenaar", klantnrEigenvoorraad)
                        query.AddSqlParameter("@kenteken", kenteken)
                        query.ExecuteNonQuery()
                    End If
                End If
            End If
        Catch ex As Exception
            EcMsgBox.Show("Het is niet gelukt om het kenteken op de eigen voorraad te zetten!",
                          MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Turns the function keys off through the delegate, then reapplies the function keys for the
    ''' meldpunten control.
    ''' </summary>
    Private Sub UcAPKMeldpunten1_ShowSearchButton() Handles UcAPKMeldpunten1.SearchButtonChanged
        _DisableFunctietoetsen.Invoke(False)
        ucDiensten__SetFunctietoetsenVoorControl(UcAPKMeldpunten1)
    End Sub

#Region "Controleletter"

    ''' <summary>
    ''' Uppercases the entry and clears it unless its first character is A to Z (codes 65 to 90):
    ''' "b" becomes "B" and stays, while "3" (code 51) is cleared. Only the first character is
    ''' checked, and e.Cancel is never set, so focus can always leave the field.
    ''' </summary>
    Private Sub ORxDemontage_Controleletter_Validating(sender As Object, e As CancelEventArgs) Handles ORxDemontage_Controleletter.Validating
        If TypeOf ORxDemontage_Controleletter.EditValue Is String AndAlso
            Not String.IsNullOrEmpty(CStr(ORxDemontage_Controleletter.EditValue)) Then
            ORxDemontage_Controleletter.EditValue = CStr(ORxDemontage_Controleletter.EditValue).ToUpper()
            If Asc(CStr(ORxDemontage_Controleletter.EditValue)) < 65 OrElse
                Asc(CStr(ORxDemontage_Controleletter.EditValue)) > 90 Then
                ORxDemontage_Controleletter.EditValue = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the Demontage control letter, applied to the E-verklaring form.
    ''' </summary>
    Private Sub ORxEVerklaring_Controleletter_Validating(sender As Object, e As CancelEventArgs) Handles ORxEVerklaring_Controleletter.Validating
        If TypeOf ORxEVerklaring_Controleletter.EditValue Is String AndAlso
            Not String.IsNullOrEmpty(CStr(ORxEVerklaring_Controleletter.EditValue)) Then
            ORxEVerklaring_Controleletter.EditValue = CStr(ORxEVerklaring_Controleletter.EditValue).ToUpper()
            If Asc(CStr(ORxEVerklaring_Controleletter.EditValue)) < 65 OrElse
                Asc(CStr(ORxEVerklaring_Controleletter.EditValue)) > 90 Then
                ORxEVerklaring_Controleletter.EditValue = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule again, applied to the in-bedrijf-voorraad form.
    ''' </summary>
    Private Sub ORxInBedrijfsVrrd_Controleletter_Validating(sender As Object, e As CancelEventArgs) Handles ORxInBedrijfsVrrd_Controleletter.Validating
        If TypeOf ORxInBedrijfsVrrd_Controleletter.EditValue Is String AndAlso
            Not String.IsNullOrEmpty(CStr(ORxInBedrijfsVrrd_Controleletter.EditValue)) Then
            ORxInBedrijfsVrrd_Controleletter.EditValue = CStr(ORxInBedrijfsVrrd_Controleletter.EditValue).ToUpper()
            If Asc(CStr(ORxInBedrijfsVrrd_Controleletter.EditValue)) < 65 OrElse
                Asc(CStr(ORxInBedrijfsVrrd_Controleletter.EditValue)) > 90 Then
                ORxInBedrijfsVrrd_Controleletter.EditValue = ""
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Resets all child editors of pcDiensten to their defaults, returns to the start tab, clears
    ''' the vehicle data, and then recomputes the odometer highlight for the now empty data.
    ''' </summary>
    Public Sub Clear()
        GlobalFunctions.SetDefaultsForChildControls(pcDiensten)
        pcDiensten.SelectedTabPage = tpStart
        m_ActieveAutotgegevens.Clear()
        HighiliteTellerstand(m_ActieveAutotgegevens)
    End Sub

    ''' <summary>
    ''' Listeners of _GetDefaultVoertuiggegevens fill the vehicle data that is passed. The highlight
    ''' is recomputed afterwards so it reflects their registration date.
    ''' </summary>
    Public Sub RaiseGetDefaultVoertuiggegevens()
        RaiseEvent _GetDefaultVoertuiggegevens(ActieveAutoGegevens)
        HighiliteTellerstand(ActieveAutoGegevens)
    End Sub

#Region "APK Formulier"

    ''' <summary>
    ''' Asks for confirmation before switching inspection kind only when both the old and new values
    ''' are non-empty and repair points exist. Otherwise the change passes without a question.
    ''' </summary>
    Private Sub APKMelding_Soortkeuring_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles APKMelding_Soortkeuring.EditValueChanging
        If e.OldValue IsNot Nothing AndAlso Not String.IsNullOrEmpty(e.OldValue.ToString()) AndAlso
            e.NewValue IsNot Nothing AndAlso Not String.IsNullOrEmpty(e.NewValue.ToString()) AndAlso
            UcAPKMeldpunten1.Reparatiepunten IsNot Nothing AndAlso UcAPKMeldpunten1.Reparatiepunten.Count > 0 Then
            Dim melding As String = "Weet u zeker dat u de keuringssoort wilt wisselen?__"
            Dim isGoedkeur As Boolean = True
            ' A new value other than GOEDKEUR or AFKEUR keeps isGoedkeur True and shows only the
            ' question.
            Select Case e.NewValue.ToString().ToUpper()
                Case "GOEDKEUR"
                    melding &= "De huidige afkeurpunten worden omgezet naar reparatiepunten._De bestaande reparatiepunten blijven behouden."
                    isGoedkeur = True
                Case "AFKEUR"
                    melding &= "De huidige reparatiepunten worden omgezet naar afkeurpunten."
                    isGoedkeur = False
            End Select
            ' DefaultButton2 makes No the default. Yes converts the points via SwitchIsGoedkeur
            ' and lets the change through; No cancels it, so the old kind stays.
            If EcMsgBox.Show(melding, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                e.Cancel = False
                UcAPKMeldpunten1.SwitchIsGoedkeur(isGoedkeur)
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables the meldpunten control only when an inspection kind is given and a vehicle type is
    ''' set. A null vehicle type disables it even after the kind has enabled it.
    ''' </summary>
    Private Sub CheckEnableUcAPKMeldpunten(soortKeuring As String, voertuigsoort As ApkGebrekVoertuigsoort)
        If String.IsNullOrEmpty(soortKeuring) Then
            UcAPKMeldpunten1.Enabled = False
            Return
        Else
            ' The Goedkeur flag is read from the editor itself, not from the soortKeuring
            ' argument. Any value besides GOEDKEUR and AFKEUR leaves the flag unchanged.
            Select Case APKMelding_Soortkeuring.EditValue.ToString().ToUpper()
                Case "GOEDKEUR"
                    UcAPKMeldpunten1.IsGoedkeur = True
                    UcAPKMeldpunten1.Enabled = True
                Case "AFKEUR"
                    UcAPKMeldpunten1.IsGoedkeur = False
                    UcAPKMeldpunten1.Enabled = True
            End Select
        End If
        If voertuigsoort Is Nothing Then
            UcAPKMeldpunten1.Enabled = False
        Else
            UcAPKMeldpunten1.VoertuigSoort = APKMelding_Soortvoertuig.EditValue
            UcAPKMeldpunten1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the three counter type choices on each vehicle type change. Three dropdown rows
    ''' show all of them, with Kilometers as the default.
    ''' </summary>
    Private Sub SetTellerSoortKeuzeAPK()
        Dim ds As String = "Kilometers;Miles;Geen teller"
        Dim ts As String() = ds.Split(";"c)

        APKMelding_Tellersoort.Properties.DataSource = ts
        APKMelding_Tellersoort.Properties.DropDownRows = 3
        APKMelding_Tellersoort.DefaultValue = "Kilometers"
    End Sub


    Private Sub APKMelding_Soortkeuring_EditValueChanged(sender As Object, e As EventArgs) Handles APKMelding_Soortkeuring.EditValueChanged
        ' DirectCast requires the vehicle type editor to hold an ApkGebrekVoertuigsoort or
        ' Nothing. The null-conditional passes Nothing for an empty inspection kind, which
        ' disables the meldpunten control.
        CheckEnableUcAPKMeldpunten(APKMelding_Soortkeuring.EditValue?.ToString(), DirectCast(APKMelding_Soortvoertuig.EditValue, ApkGebrekVoertuigsoort))
    End Sub

    Private Sub APKMelding_Soortvoertuig_EditValueChanged(sender As Object, e As EventArgs) Handles APKMelding_Soortvoertuig.EditValueChanged
        ' Order: the counter choices first, then the reason list for the current vehicle data,
        ' then the enable check.
        SetTellerSoortKeuzeAPK()
        FillRedenNietUitlezenVerbruik(APKMelding_RedenNietUitlezenVerbruik, m_ActieveAutotgegevens)
        CheckEnableUcAPKMeldpunten(APKMelding_Soortkeuring.EditValue?.ToString(), DirectCast(APKMelding_Soortvoertuig.EditValue, ApkGebrekVoertuigsoort))
    End Sub


#End Region

#Region "GetControlpunten"

    ''' <summary>
    ''' Fetches the APK technical control points from the RDW service and stores them locally. The
    ''' result starts as a failure with a generic message, and each guard that fails overwrites only
    ''' the message. With checkUpdateDate True and no update due, it returns OK without calling the
    ''' service.
    ''' </summary>
    Public Function UpdateGebrekenlijst(checkUpdateDate As Boolean) As ED_RDWTransactie
        Dim returnValue As New ED_RDWTransactie With {
        .Dienst = ED_RDWTransactie.RDW_Diensten.dienstEKIAPK_OpvragenTechnischeControlepunten,
        .Result = New Diensten.Result With {
         .OK = False,
         .Message = "Onbekende fout opgetreden."}}

        If m_RDW_Vast.Actief Then
            If Not String.IsNullOrEmpty(m_RDW_Vast.RDW_KeuringsInstantienr) Then
                Dim antwoord = New dataEKIAPK_OpvragenTechnischeControlepunten
                antwoord.Aanvraag.KINummer = m_RDW_Vast.RDW_KeuringsInstantienr
                antwoord.Aanvraag.RDCNummer = m_ActiveUsernumber
                antwoord.Aanvraag.DatumLaatstBijgewerkt = m_RDW_Vast.RDC_DatumBijgewerkt

                '#Validateer Laatste update datum
                If checkUpdateDate Then
                    If Not m_RDW_Vast.MoetUpdaten Then 'niet update_Gebrekenlijst: gegevens van vandaag zijn al bijgewerkt!"
                        returnValue.Result.OK = True
                        returnValue.Result.Message = "Gegevens zijn vandaag al bijgewerkt."
                        Return returnValue
                    End If
                End If
                '#end Validateer Laatste update datum
                '#Init for VB6
                m_ProgressBar.BaseControl = Me
                m_ProgressBar.AutoDisableBaseControl = True
                m_ProgressBar.Text = "Bezig met bijwerken controlepunten APK..."
                m_ProgressBar.StepValueMax = 0
                m_ProgressBar.StepValue = 0
                m_ProgressBar.Show()
                '#end update_Gebrekenlijst
                returnValue.Result = m_RDWDiensten.dienstEKIAPK_OpvragenTechnischeControlepunten(
                    antwoord, rgProvider.EditValue, m_ActiveUsername, m_ActivePassword)
                '#Vb6 Wijziging 2012-1010 datum RDC_DatumBijgewerkt ook opslaan na uitlezen Gebreken_Controlepunten
                If returnValue.Result.OK Then
                    ' Only a non-empty defect list is saved and marks the data as updated. An OK
                    ' answer with no defects leaves the stored list and update date alone, while
                    ' the result still reports OK.
                    If antwoord?.Antwoord?.APKGebreken IsNot Nothing AndAlso
                       antwoord.Antwoord.APKGebreken.Count > 0 Then
                        Dim apkGebrekService = New ApkGebrekService(m_ConnectionString)
                        apkGebrekService.BewaarGebreken(antwoord.Antwoord.APKGebreken)
                        m_RDW_Vast.SetUpdated()
                        ' The meldpunten control reloads its defect data so that it sees the newly
                        ' saved list.
                        UcAPKMeldpunten1.RefreshGebrekService()

                        returnValue.AntwoordVelden = antwoord.Antwoord.AlleVelden
                        returnValue.OpmerkingRDW = antwoord.Antwoord.RDWMelding
                        returnValue.Transactiedatum = Now()
                    End If
                End If
                '#end new Vb6 2012-1010

                '#Sluit Progressbar
                m_ProgressBar.Hide()
                '#End update_Gebrekenlijst
                If (Not returnValue.Result.OK) AndAlso (returnValue.Result.Code And Diensten.Result.ErrorCodes.GeenGegevens) <> Diensten.Result.ErrorCodes.GeenGegevens Then
                    EcMsgBox.Show(
                        "De controlepunten APK konden niet worden bijgewerkt._" &
                        "De huidige lijst blijft gehandhaafd.__" &
                        returnValue.Result.Message, MsgBoxStyle.Exclamation)
                End If
            Else
                returnValue.Result.Message = "Er is geen keuringsinstantienummer aanwezig."
            End If
        Else
            returnValue.Result.Message = "Er is geen actieve provider aanwezig."
        End If
        Return returnValue
    End Function

#End Region

#Region "CheckCusumstand"

    ''' <summary>
    ''' Static ok belongs to this instance and survives between calls. Once SetCusumStandIndicator
    ''' returns True, the cusum query is not repeated; a False result keeps it being retried on
    ''' every call.
    ''' </summary>
    Private Sub CheckCusumStand()
        Static ok As Boolean = False
        If Not ok Then
            ok = SetCusumStandIndicator(verwerkOpvragenKeuringsinstantieCusumstandOK(), False)
        End If
    End Sub

#End Region

#Region "ShowForm"

    ''' <summary>
    ''' With an active provider, the cusum check runs before the defect list refresh, which respects
    ''' the daily update date. Without one, the module shows a message and closes with Close(False).
    ''' </summary>
    Private Sub ucDiensten__Shown() Handles MyBase._Shown
        If m_RDW_Vast.Actief Then
            CheckCusumStand()
            UpdateGebrekenlijst(True)
        Else
            EcMsgBox.Show("Er is geen actieve provider gekozen._" &
                          "Controleer de instellingen.__" &
                          "Deze module wordt afgesloten.", MsgBoxStyle.Critical)
            Close(False)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' In VB6 mode, focus given to this control is passed on to its active child, when there is
    ''' one.
    ''' </summary>
    Private Sub ucDiensten_GotFocus(sender As Object, e As EventArgs) Handles MyBase.GotFocus
        If VB6Modus AndAlso ActiveControl Is Nothing = False Then
            ActiveControl.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Routes vehicle data changes by property name. A new odometer reading re-highlights, a
    ''' counter type change syncs all counter lookups, UpdateKilometerstand is forwarded as an event
    ''' with the reading converted to Int32, and an empty name refreshes the reason list.
    ''' </summary>
    Private Sub m_ActieveAutotgegevens_PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Handles m_ActieveAutotgegevens.PropertyChanged
        If e.PropertyName = "Tellerstand" Then
            HighiliteTellerstand(m_ActieveAutotgegevens)
        ElseIf e.PropertyName = "Tellersoort" Then
            SetControlTellersoort(m_ActieveAutotgegevens)
        ElseIf e.PropertyName = "UpdateKilometerstand" Then
            RaiseEvent UpdateKilometerstand(Convert.ToInt32(m_ActieveAutotgegevens.Tellerstand),
                                            m_ActieveAutotgegevens.Kenteken)
        ElseIf e.PropertyName = "" Then
            FillRedenNietUitlezenVerbruik(APKMelding_RedenNietUitlezenVerbruik, m_ActieveAutotgegevens)
        End If
    End Sub

    ''' <summary>
    ''' Colours every TextEdit or LabelControl whose name contains TELLERSTAND, in any case, red
    ''' when the odometer reading is stale, and restores the default colour otherwise. Static
    ''' bMoetUit remembers the last state for this instance: a top-level call walks the tree only
    ''' when the state flips, while recursive calls pass rootCtrl and always walk.
    ''' </summary>
    Private Sub HighiliteTellerstand(autogegevens As CAutoGegevens, Optional rootCtrl As Control = Nothing)
        Static bMoetUit As Boolean = False
        ' als geen controle -> altijd wel uitvoeren
        Dim bNwMoetUit As Boolean = If((autogegevens Is Nothing OrElse
                                        Not autogegevens.TellerRegistratieDatum.HasValue), True,
                                       ((Now() - autogegevens.TellerRegistratieDatum.Value).TotalDays > 1))
        If (bMoetUit <> bNwMoetUit) OrElse (rootCtrl IsNot Nothing) Then
            Dim Ctrl As Control = rootCtrl
            If Ctrl Is Nothing Then
                ' Starting from the parent reaches sibling controls as well as this one.
                Ctrl = Me.Parent
            End If
            bMoetUit = bNwMoetUit
            Dim childCtrl As Control
            For Each childCtrl In Ctrl.Controls
                If childCtrl.Name.ToUpper().Contains("TELLERSTAND") Then
                    If TypeOf childCtrl Is TextEdit Then
                        Dim tb As TextEdit = CType(childCtrl, TextEdit)
                        If bNwMoetUit Then
                            tb.Properties.Appearance.ForeColor = Color.Red
                            tb.Properties.Appearance.Options.UseForeColor = True
                        Else
                            ' Switching UseForeColor off falls back to the default colour without
                            ' removing the stored red.
                            tb.Properties.Appearance.Options.UseForeColor = False
                        End If
                    ElseIf TypeOf childCtrl Is LabelControl Then
                        Dim tb As LabelControl = CType(childCtrl, LabelControl)
                        If bNwMoetUit Then
                            tb.Appearance.ForeColor = Color.Red
                            tb.Appearance.Options.UseForeColor = True
                        Else
                            tb.Appearance.Options.UseForeColor = False
                        End If
                    End If
                End If
                If childCtrl.HasChildren Then
                    HighiliteTellerstand(autogegevens, childCtrl)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets every LookUpEdit whose name contains TELLERSOORT, anywhere under the parent, to the
    ''' vehicle's counter type text. Unlike the highlight, it walks the tree on every call.
    ''' </summary>
    Private Sub SetControlTellersoort(autogegevens As CAutoGegevens, Optional rootCtrl As Control = Nothing)
        Dim Ctrl As Control = rootCtrl
        If Ctrl Is Nothing Then
            Ctrl = Me.Parent
        End If
        Dim childCtrl As Control
        For Each childCtrl In Ctrl.Controls
            If childCtrl.Name.ToUpper().Contains("TELLERSOORT") AndAlso TypeOf (childCtrl) Is LookUpEdit Then
                Dim tb As LookUpEdit = CType(childCtrl, LookUpEdit)
                ' Only editors showing a different text are changed. A change fires their
                ' EditValueChanged handlers, so a text that lowercases to "geen teller" can show
                ' the warning once per handled editor.
                If tb.EditValue?.ToString <> autogegevens.Tellersoort.ToString Then
                    tb.EditValue = autogegevens.Tellersoort.ToString
                End If
            End If
            If childCtrl.HasChildren Then
                SetControlTellersoort(autogegevens, childCtrl)
            End If
        Next
    End Sub


End Class
