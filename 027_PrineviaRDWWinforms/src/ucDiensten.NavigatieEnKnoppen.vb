' Partial code of the ucDiensten control that routes the navigation bar to its service tab pages
' and wires the processing buttons to their verwerk routines. Choosing a nav item sets the tab and
' an RDC participant-number override, and SetActiveUserData then picks username, password and
' participant number for the provider chosen in rgProvider. The APK form page loads stored PDFs
' through GetAPKFormulieren into a grid, shows the focused one in the PDF viewer, and can delete
' ticked or focused rows before reloading. LoopAllFields walks a control tree recursively to
' attach the licence-plate and inspector-number validation handlers.
Imports System.Windows.Forms

Imports System.Drawing

Imports Prinevia.EasyCore.WinForms

Imports Prinevia.QuickORM
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Imports Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraNavBar


Partial Public Class ucDiensten
    Inherits UcBaseFunctionkeysDevX

    ''' <summary>
    ''' Loads every apkform row that has a PDF, newest first by TmsCreate, and returns it as a
    ''' grid-ready table with typed date columns; returns Nothing when the query yields no table.
    ''' </summary>
    Private Function GetAPKFormulieren() As System.Data.DataTable

        ' The extra verwijder column is always False on load and acts as the tick box the delete
        ' routine reads.
        Dim dt As System.Data.DataTable = New ExtSqlCommand("SELECT *, CAST(0 AS BIT) as verwijder FROM apkform WHERE (apkf_PDF IS NOT NULL) ORDER BY TmsCreate DESC", False, m_ConnectionString).GetDataTable

        If Not dt Is Nothing Then

            ' The stored text columns are renamed first so the typed DateTime columns added below
            ' can take the original names the grid binds to.
            dt.Columns("apkf_Afmelddatum").ColumnName = "apkf_AfmelddatumString"
            dt.Columns("apkf_Afmeldtijd").ColumnName = "apkf_AfmeldtijdString"
            dt.Columns("apkf_Vervaldatum").ColumnName = "apkf_VervaldatumString"

            dt.Columns.Add("apkf_Afmelddatum", GetType(DateTime))
            dt.Columns.Add("apkf_Afmeldtijd", GetType(DateTime))
            dt.Columns.Add("apkf_Vervaldatum", GetType(DateTime))

            ' Each row's text dates are parsed into the new columns; any value that is empty,
            ' missing or in the wrong format becomes DBNull instead of raising.
            For Each dr As DataRow In dt.Rows

                Dim datumTijd As String = ""

                ' The DBNull test comes first and AndAlso stops there, so IsNullOrEmpty never
                ' receives a DBNull value.
                If dr("apkf_AfmelddatumString") IsNot DBNull.Value AndAlso Not String.IsNullOrEmpty(dr("apkf_AfmelddatumString")) Then
                    datumTijd = dr("apkf_AfmelddatumString").ToString.Trim

                    ' A missing time falls back to midnight, so a date alone such as "05-03-2021"
                    ' becomes "05-03-2021 00:00" and still matches the parse pattern.
                    If dr("apkf_AfmeldtijdString") IsNot DBNull.Value AndAlso Not String.IsNullOrEmpty(dr("apkf_AfmeldtijdString")) Then
                        datumTijd &= " " & dr("apkf_AfmeldtijdString").ToString.Trim
                    Else
                        datumTijd &= " 00:00"
                    End If
                End If

                If dr("apkf_VervaldatumString") IsNot DBNull.Value AndAlso Not String.IsNullOrEmpty(dr("apkf_VervaldatumString")) Then
                    Try
                        ' Passing Nothing as provider makes ParseExact use the current culture;
                        ' the pattern wants a two-digit day and month, so "5-3-2021" fails and is
                        ' stored as DBNull.
                        dr("apkf_Vervaldatum") = DateTime.ParseExact(dr("apkf_VervaldatumString").ToString.Trim, "dd-MM-yyyy", Nothing)
                    Catch ex As Exception
                        dr("apkf_Vervaldatum") = DBNull.Value
                    End Try
                Else
                    dr("apkf_Vervaldatum") = DBNull.Value
                End If

                If Not String.IsNullOrEmpty(datumTijd) Then
                    Try
                        ' Example: "05-03-2021" and "14:30" combine to "05-03-2021 14:30", giving
                        ' 5 March 2021 14:30 in apkf_Afmelddatum.
                        Dim dt2 As DateTime = DateTime.ParseExact(datumTijd, "dd-MM-yyyy HH:mm", Nothing)
                        dr("apkf_Afmelddatum") = dt2
                        ' Only the time of day is kept here, on day zero of DateTime, so 14:30
                        ' becomes 01-01-0001 14:30 and the column can be shown as a time.
                        dr("apkf_Afmeldtijd") = New DateTime(0).Add(dt2.TimeOfDay)
                    Catch ex As Exception
                        dr("apkf_Afmelddatum") = DBNull.Value
                        dr("apkf_Afmeldtijd") = DBNull.Value
                    End Try

                Else
                    dr("apkf_Afmelddatum") = DBNull.Value
                    dr("apkf_Afmeldtijd") = DBNull.Value
                End If

            Next
        End If

        Return dt

    End Function

    ''' <summary>
    ''' Shows one PDF in the viewer and titles the group box with the given text, in practice the
    ''' licence plate; the byte array is only handed to the viewer.
    ''' </summary>
    Private Sub ShowPDF(ByRef data() As Byte, title As String)
        gbAPKFormulier.Text = "APK Formulier: " & title
        APKFormulier_PdfViewer.PDFDocument = data
        APKFormulier_PdfViewer.Visible = True
    End Sub


    ''' <summary>
    ''' Routes every NavBarItem of nbcDiensten to nbi_LinkClicked; each call adds another handler,
    ''' so repeated calls make one click run the handler more than once.
    ''' </summary>
    Private Sub AddHandlersNavbuttons()
        For Each nbi As NavBarItem In nbcDiensten.Items
            AddHandler nbi.LinkClicked, AddressOf nbi_LinkClicked
        Next
    End Sub

#Region " Kentekennr en Kenteken Validated "

    ''' <summary>
    ''' Walks Parent and all its descendants recursively and attaches handlers to TextEdit controls
    ''' by name, compared in upper case so name casing does not matter.
    ''' </summary>
    Private Sub LoopAllFields(ByRef Parent As Control)

        For Each ctrl As Control In Parent.Controls
            If TypeOf (ctrl) Is EasyControls.TextEdit Then

                ' Plate fields are those whose name contains KENTEKEN but none of the three
                ' card-number or card-code names, so card fields never get the plate handlers.
                If ctrl.Name.ToUpper.IndexOf("KENTEKENCARDNR") < 0 AndAlso _
                    ctrl.Name.ToUpper.IndexOf("KENTEKENCARDCODE1") < 0 AndAlso _
                    ctrl.Name.ToUpper.IndexOf("KENTEKENCARDCODE2") < 0 AndAlso _
                    ctrl.Name.ToUpper.IndexOf("KENTEKEN") >= 0 Then

                    AddHandler ctrl.Validated, AddressOf Kenteken_Validated
                    If TypeOf (ctrl) Is EasyControls.TextEdit Then _
                        AddHandler CType(ctrl, EasyControls.TextEdit).EditValueChanged, AddressOf Kenteken_EditValueChanged

                End If


                ' This check is separate from the plate check, so a name containing both KENTEKEN
                ' and KEURMEESTERNR gets both sets of handlers.
                If ctrl.Name.ToUpper.IndexOf("KEURMEESTERNR") >= 0 Then
                    AddHandler ctrl.Validated, AddressOf Keurmeesternr_Validated
                End If
            End If

            ' Recursion reaches TextEdits nested in panels, group boxes and tab pages at any
            ' depth.
            If ctrl.HasChildren Then
                LoopAllFields(ctrl)
            End If
        Next
    End Sub

#End Region


    ''' <summary>
    ''' Shadows hides the base member, so callers holding a ucDiensten reference always get False,
    ''' while calls through a base-class reference still reach the base version.
    ''' </summary>
    Public Shadows Function CheckFunctietoets(ByVal functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, Optional ByVal useCallBack As Boolean = True) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Empty shadow: calls through a ucDiensten reference do nothing, whatever WisTekst is.
    ''' </summary>
    Public Shadows Sub DisableFunctietoetsen(Optional ByVal WisTekst As Boolean = False)
    End Sub

    ''' <summary>
    ''' A provider change reloads credentials and the nav panel for that provider and returns to the
    ''' start page, so no service page stays open under the previous provider.
    ''' </summary>
    Private Sub rgProvider_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles rgProvider.EditValueChanged

        SetActiveUserData(CType(rgProvider.EditValue, RDW_Provider))
        SetNavPanelDiensten(CType(rgProvider.EditValue, RDW_Provider))
        pcDiensten.SelectedTabPage = tpStart

    End Sub

    Private Sub APKMelding_IndicatieLichtZwaar_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles APKMelding_IndicatieLichtZwaar.EditValueChanged
        'de keuringsinstantie kenmerk mag niet na het zetten van indicatielicht zwaar naar IL worden teruggezet.
        '(Dit geldt ook voor het vrijstellings ondernemers kenmerk; welke hier niet gebruikt kan worden.)

        If APKMelding_IndicatieLichtZwaar.EditValue = "Licht" Then
            ' Any value other than "Licht", including an empty edit value, falls to the heavy
            ' branch with AZ.
            APKMelden_ErkenningKI.EditValue = RDW_SoortErkenningKeuringsinstantie.AL
            m_ActieveAutotgegevens.Gewichtsklasse = RDW_IndicatieLichtZwaar.Licht
        Else
            APKMelden_ErkenningKI.EditValue = RDW_SoortErkenningKeuringsinstantie.AZ
            m_ActieveAutotgegevens.Gewichtsklasse = RDW_IndicatieLichtZwaar.Zwaar
        End If
        ' Runs after Gewichtsklasse is updated, so the list of reasons is rebuilt for the new
        ' weight class.
        FillRedenNietUitlezenVerbruik(APKMelding_RedenNietUitlezenVerbruik, m_ActieveAutotgegevens)
    End Sub

    ''' <summary>
    ''' Opens the clicked form's PDF unless the click lands in the verwijder tick-box column, so
    ''' ticking a row does not replace the viewer.
    ''' </summary>
    Private Sub gvAPKFormulieren_Click(sender As Object, e As System.EventArgs) Handles gvAPKFormulieren.Click
        Dim view As GridView = CType(sender, GridView)
        ' The mouse position is in screen coordinates and is converted to grid client coordinates
        ' before hit testing.
        Dim pt As System.Drawing.Point = view.GridControl.PointToClient(System.Windows.Forms.Control.MousePosition)
        Dim Info As GridHitInfo = view.CalcHitInfo(pt)

        If Info.InRow OrElse Info.InRowCell Then
            If Info.Column Is Nothing OrElse Info.Column.FieldName.ToLower = "verwijder" Then
                'do nothing
            Else
                ' The row is read from the focused row handle, relying on the click having focused
                ' that row already.
                Dim pdfBytes As Byte() = CType(CType(gvAPKFormulieren.GetRow(gvAPKFormulieren.FocusedRowHandle), DataRowView)("apkf_pdf"), Byte())
                ShowPDF(pdfBytes, CType(gvAPKFormulieren.GetRow(gvAPKFormulieren.FocusedRowHandle), DataRowView)("apkf_kenteken").ToString())
            End If
        End If

    End Sub


    Private Sub APKFormulierVerwijderen_Click(sender As System.Object, e As System.EventArgs) Handles APKFormulier_Verwijderen.Click
        APKFormulierVerwijderen()
    End Sub

    ''' <summary>
    ''' Deletes the ticked forms, or the focused one when none is ticked, after a Yes/No
    ''' confirmation, then reloads the grid and shows the first remaining PDF.
    ''' </summary>
    Private Sub APKFormulierVerwijderen()
        Dim Rows As New List(Of DataRowView)
        Dim RowsText As String = ""
        ' CloseEditor commits a tick box still being edited, so a tick just made is seen by the
        ' loop below.
        gvAPKFormulieren.CloseEditor()
        gvAPKFormulieren.RefreshData()

        'Verzamel eerst alle aangevinkte regels
        For Each dr As DataRowView In CType(gvAPKFormulieren.DataSource, System.Collections.IEnumerable)
            If CType(dr("verwijder"), Boolean) = True Then
                Rows.Add(dr)
                ' Builds a comma-separated plate list, e.g. two ticked rows give "AB-12-CD,
                ' XY-34-ZZ" for the confirmation text.
                If RowsText <> "" Then RowsText &= ", "
                RowsText &= dr("apkf_kenteken").ToString()
            End If
        Next

        'Als er geen geselecteerd is, neem dan de huidige regel
        Dim DR2 As DataRowView = CType(gvAPKFormulieren.GetRow(gvAPKFormulieren.FocusedRowHandle), DataRowView)
        ' The focused row is used only when nothing is ticked; with an empty grid DR2 is Nothing
        ' and nothing happens.
        If Rows.Count = 0 AndAlso Not DR2 Is Nothing Then
            Rows.Add(DR2)
            RowsText = DR2("apkf_kenteken").ToString()
        End If

        If Rows.Count > 0 Then
            If Rows.Count > 1 Then
                RowsText = "Weet u zeker dat u de formulieren voor kentekens:" & vbCrLf & RowsText & vbCrLf & "wilt verwijderen?"
            Else
                RowsText = "Weet u zeker dat u het formulier voor kenteken " & RowsText & " wilt verwijderen?"
            End If

            ' vbDefaultButton2 makes No the default, so pressing Enter cancels the delete.
            If EcMsgBox.Show(RowsText, vbYesNo Or MsgBoxStyle.Information Or vbDefaultButton2) = MsgBoxResult.Yes Then
                ' The viewer is hidden first because the PDF it shows may belong to a row being
                ' deleted.
                APKFormulier_PdfViewer.Visible = False
                For Each dr In Rows
                    ' The delete is keyed on the licence plate: apkform holds one row per plate
                    ' (StoreAPK updates that row), so only the ticked form is removed.
                    Dim sql As New ExtSqlCommand("DELETE FROM apkform WHERE (apkf_kenteken = @kenteken)", False, m_ConnectionString)
                    sql.AddSqlParameter("kenteken", dr("apkf_kenteken").ToString())
                    sql.ExecuteNonQuery()
                Next
                ' The grid is rebuilt from the database rather than by removing rows locally, so
                ' it matches what remains in apkform.
                gcAPKFormulieren.DataSource = GetAPKFormulieren()
                gvAPKFormulieren.MoveFirst()
                ' A negative handle after MoveFirst means the table is empty, so no PDF is shown
                ' and the viewer stays hidden.
                If gvAPKFormulieren.FocusedRowHandle >= 0 Then
                    Dim pdfBytes As Byte() = CType(CType(gvAPKFormulieren.GetRow(gvAPKFormulieren.FocusedRowHandle), DataRowView)("apkf_pdf"), Byte())
                    ShowPDF(pdfBytes, CType(gvAPKFormulieren.GetRow(gvAPKFormulieren.FocusedRowHandle), DataRowView)("apkf_kenteken").ToString())
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps the clicked nav item to its tab page and, for most items, to the matching RDC
    ''' participant number from m_RDW_Vast; an unmatched sender leaves the tab unchanged.
    ''' </summary>
    Private Sub nbi_LinkClicked(sender As Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs)
        If sender Is nbiBPM Then
            pcDiensten.SelectedTabPage = tpBPM
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_BPMDeelnemersnr

        ElseIf sender Is nbiDVSRijbewijs Then
            pcDiensten.SelectedTabPage = tpDVS
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_DVSDeelnemersnr

        ElseIf sender Is nbiAPKMelding Then
            pcDiensten.SelectedTabPage = tpAPK_Melden
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_APKDeelnemersnr

        ElseIf sender Is nbiAPKRaadplegen Then
            pcDiensten.SelectedTabPage = tpAPKRaadplegen
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_APKDeelnemersnr

        ElseIf sender Is nbiAPKFormulier Then
            ' This branch leaves m_ActiveUsernumberRDCOverride as set by the previous item and
            ' reloads the form list on every visit.
            pcDiensten.SelectedTabPage = tpAPKFormulier

            gcAPKFormulieren.DataSource = GetAPKFormulieren()
            gvAPKFormulieren.MoveFirst()
            If gvAPKFormulieren.FocusedRowHandle >= 0 Then
                Dim pdfBytes As Byte() = CType(CType(gvAPKFormulieren.GetRow(gvAPKFormulieren.FocusedRowHandle), DataRowView)("apkf_pdf"), Byte())
                ShowPDF(pdfBytes, CType(gvAPKFormulieren.GetRow(gvAPKFormulieren.FocusedRowHandle), DataRowView)("apkf_kenteken").ToString())
            End If

        ElseIf sender Is nbiAPKVoertuiggegevens Then
            pcDiensten.SelectedTabPage = tpAPKVoertuiggegevens
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_APKDeelnemersnr

        ElseIf sender Is nbiAPKTechnischecontrolepunten Then
            ' The technical checkpoints are fetched at once on opening the page instead of through
            ' a button, and the override also stays unchanged here.
            pcDiensten.SelectedTabPage = tpAPKTCP
            APK_TCP()

        ElseIf sender Is nbiOverigWijzigenPincode Then
            pcDiensten.SelectedTabPage = tpAPKPincode
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_APKDeelnemersnr

        ElseIf sender Is nbiOverigeWijzigenKeurmeester Then
            pcDiensten.SelectedTabPage = tpWijzKeurmeester
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_APKDeelnemersnr

        ElseIf sender Is nbiOverigOpvragenKeurmeester Then
            pcDiensten.SelectedTabPage = tpOpvKeurmeester
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_APKDeelnemersnr

        ElseIf sender Is nbiOverigOpvragenKeuringsinstantie Then
            pcDiensten.SelectedTabPage = tpOpvKeuringsInstantie
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_APKDeelnemersnr
            ' Credentials are set here as well because the keuringsinstantie query runs right
            ' away, before the general SetActiveUserData call at the end.
            SetActiveUserData(CType(rgProvider.EditValue, RDW_Provider))
            APKOpvKeuringsInstantie()

        ElseIf sender Is nbiOKRTellerstand Then
            pcDiensten.SelectedTabPage = tpOKR
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_OKRDeelnemersnr

        ElseIf sender Is nbiORXAutodemontage Then
            pcDiensten.SelectedTabPage = tpORxDemontage
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_ORXDeelnemersnr

        ElseIf sender Is nbiORXBedrijfsvoorraadbewijs Then
            pcDiensten.SelectedTabPage = tpORxVrrdBewijs
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_ORXDeelnemersnr

        ElseIf sender Is nbiORXExportkenteken Then
            pcDiensten.SelectedTabPage = tpORxEKenteken
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_ORXDeelnemersnr

        ElseIf sender Is nbiORXExportverklaring Then
            pcDiensten.SelectedTabPage = tpORxEVerklaring
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_ORXDeelnemersnr

        ElseIf sender Is nbiORXInBedrijfsvoorraad Then
            pcDiensten.SelectedTabPage = tpORxInBedrijfsVrrd
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_ORXDeelnemersnr

        ElseIf sender Is nbiORXVrijwaringsbewijs Then
            pcDiensten.SelectedTabPage = tpORxVrijBewijs
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_ORXDeelnemersnr

        ElseIf sender Is nbiORXInvoerenVerkoop Then
            pcDiensten.SelectedTabPage = tpOrxInvoerenVerkoop
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_ORXDeelnemersnr

        ElseIf sender Is nbiORXIntrekkenOpenstaandeVerkoop Then
            pcDiensten.SelectedTabPage = tpORxIntrekkenOpenstaandeVerkoop
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_ORXDeelnemersnr

        ElseIf sender Is nbiORXOpvragenOpenstaandeVerkopen Then
            pcDiensten.SelectedTabPage = tpORxOpvragenOpenstaandeVerkopen
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_ORXDeelnemersnr

        ElseIf sender Is nbiORXOpvragenOpenstaandeAankopen Then
            pcDiensten.SelectedTabPage = tpORxOpvragenOpenstaandeInkopen
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_ORXDeelnemersnr

        ElseIf sender Is nbiORXAanvragenTenaamstellingscodes Then
            pcDiensten.SelectedTabPage = tpORxAanvragenTenaamstellingscodes
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_ORXDeelnemersnr

        ElseIf sender Is nbiORXOpvragenOpenstaandeDocumentnummers Then
            pcDiensten.SelectedTabPage = tpORxOpvragenOpenstaandeDocumentnummers
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_ORXDeelnemersnr

        ElseIf sender Is nbiORXOpvragenVoorraadstatus Then
            pcDiensten.SelectedTabPage = tpORxOpvragenVoorraadstatus
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_ORXDeelnemersnr

        ElseIf sender Is nbiORXWokstatus Then
            pcDiensten.SelectedTabPage = tpORxWok
            m_ActiveUsernumberRDCOverride = m_RDW_Vast.RDC_ORXDeelnemersnr

        End If

        ' Runs after the override is set, so the RDC Gateway participant number reflects the
        ' chosen service.
        SetActiveUserData(CType(rgProvider.EditValue, RDW_Provider))
        ' Moves focus to the first tab-stop control inside the selected page so the user can type
        ' at once.
        SelectNextControl(pcDiensten.SelectedTabPage, True, True, True, True)
    End Sub

    ''' <summary>
    ''' Copies the stored credentials of the given provider into the active fields; a provider value
    ''' not listed leaves them unchanged.
    ''' </summary>
    Private Sub SetActiveUserData(provider As RDW_Provider)
        Select Case provider
            Case RDW_Provider.RDC_Gateway
                m_ActivePassword = m_RDW_Vast.RDC_Gateway_Password
                m_ActiveUsername = m_RDW_Vast.RDC_Gateway_Username
                ' Only the RDC Gateway honours the per-service override; an empty override falls
                ' back to the general RDC participant number.
                If m_ActiveUsernumberRDCOverride <> "" Then
                    m_ActiveUsernumber = m_ActiveUsernumberRDCOverride
                Else
                    m_ActiveUsernumber = m_RDW_Vast.RDC_Deelnemersnr
                End If

            ' VWE and A2SP ignore the override and always use their single stored user number.
            Case RDW_Provider.VWE
                m_ActivePassword = m_RDW_Vast.VWE_UserPassword
                m_ActiveUsername = m_RDW_Vast.VWE_UserName
                m_ActiveUsernumber = m_RDW_Vast.VWE_UserNumber

            Case RDW_Provider.A2SP
                m_ActivePassword = m_RDW_Vast.A2SP_UserPassword
                m_ActiveUsername = m_RDW_Vast.A2SP_UserName
                m_ActiveUsernumber = m_RDW_Vast.A2SP_UserNumber

        End Select

    End Sub

    Private Sub btnBPMVerwerken_Click(sender As System.Object, e As System.EventArgs) Handles btnBPMVerwerken.Click
        verwerkBPM()
    End Sub

    Private Sub btnDVSVerwerk_Click(sender As System.Object, e As System.EventArgs) Handles btnDVSVerwerk.Click
        verwerkDVS()
    End Sub

    Private Sub APKMelding_Raadplegen_Click(sender As System.Object, e As System.EventArgs) Handles APKRaadplegen_Verwerk.Click
        verwerkAPKRaadplegen()
    End Sub

    Private Sub APKVoertuiggegevens_Click(sender As System.Object, e As System.EventArgs) Handles APKVoertuiggeg_Verwerken.Click
        verwerkVoertuiggegevens()
    End Sub

    ''' <summary>
    ''' Shows a progress window over this control while the checkpoints are fetched synchronously;
    ''' AutoDisableBaseControl blocks input meanwhile, and StepValueMax of zero gives no step count.
    ''' </summary>
    Private Sub APK_TCP()
        With m_ProgressBar
            .BaseControl = Me
            .AutoDisableBaseControl = True

            .Text = "Bezig met communiceren..."
            .StepValueMax = 0
            .StepValue = 0

            .Show()

            verwerkTechnischeControlepunten()

            .Hide()
        End With
    End Sub

    Private Sub APKPincode_Click(sender As System.Object, e As System.EventArgs) Handles APKPincode_Verwerk.Click
        verwerkPincode()
    End Sub

    Private Sub APKOpvKeurmeester_Click(sender As System.Object, e As System.EventArgs) Handles APKOpvKeurmeester_Verwerk.Click
        verwerkOpvragenKeurmeester()
    End Sub

    Private Sub APKOpvKeuringsInstantie()
        verwerkOpvragenKeuringsinstantie()
    End Sub

    Private Sub APKWijzigKM_Click(sender As System.Object, e As System.EventArgs) Handles APKWijzigKM_Verwerk.Click
        verwerkWijzigenKeurmeester()
    End Sub

    Private Sub NAP_Opvoer_Click(sender As System.Object, e As System.EventArgs) Handles NAPOpvoer_Verwerk.Click
        verwerkNAPKilometerOpvoer()
    End Sub

    Private Sub NAP_Bepaling_Click(sender As System.Object, e As System.EventArgs) Handles NAPBepaling_Verwerk.Click
        verwerkNAPBepaling()
    End Sub

    Private Sub ORxAutoDemontage_Click(sender As System.Object, e As System.EventArgs)
        verwerkORxAutoDemontage()
    End Sub

    Private Sub ORxExportKenteken_Click(sender As System.Object, e As System.EventArgs) Handles ORxExportKnt_Verwerk.Click
        verwerkORxAanvraagExportkenteken()
    End Sub

    Private Sub ORxVrijwaring_Click(sender As System.Object, e As System.EventArgs) Handles ORxVrijwaring_Verwerk.Click
        ' Both string arguments are passed empty from this button.
        verwerkORxOpvragenVrijwaringsbewijs("", "")
    End Sub

    Private Sub ORxExportVerklaring_Click(sender As System.Object, e As System.EventArgs)
        verwerkORxAanvragenExportverklaring()
    End Sub

    Private Sub ORxInBedrijfsvoorraad_Click(sender As System.Object, e As System.EventArgs) Handles ORxInBedrijfsVrrd_Verwerk.Click
        verwerkORxOpnemenInBedrijfsvoorraad()
    End Sub

    Private Sub ORxVoorraadBewijs_Click(sender As System.Object, e As System.EventArgs) Handles ORxVrrdBewijs_Verwerk.Click
        verwerkORxOpvragenVoorraadbewijs("", "")
    End Sub

    Private Sub ORxWokStatus_Click(sender As System.Object, e As System.EventArgs) Handles ORxWok_Verwerk.Click
        verwerkORxOpvragenWokStatus()
    End Sub

    ''' <summary>
    ''' Switching page refreshes the function-key assignments for the newly selected page.
    ''' </summary>
    Private Sub pcDiensten_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles pcDiensten.SelectedPageChanged
        ucDiensten__SetFunctietoetsenVoorControl(sender)

        ' With AllowMultiAPK on, the multi-APK bar is reloaded from the database each time the APK
        ' melding page is entered.
        If pcDiensten.SelectedTabPage Is tpAPK_Melden AndAlso AllowMultiAPK Then
            UcMultiAPKBar1.GetFromDB()
        End If


    End Sub

End Class
