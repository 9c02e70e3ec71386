' Collects APK reports into the multi-APK bar, restores a queued report back into the form, and
' provides entry points that open a service page with prefilled plate data, plus small lookup,
' print and formatting helpers. AddMultiAPK turns the form into a goedkeur or afkeur request and
' hands it to UcMultiAPKBar1. Selecting a bar item reverses this: the form is refilled and the
' item is removed from the bar. The flag m_KentekenChangedForClear is shared state: plate edits
' set it, Kenteken_Validated consumes it, and code that sets the plate itself clears it. Each
' start method calls nbi_LinkClicked before FillKentekenVelden, so pcDiensten.SelectedTabPage is
' already the target page when the fields are filled.
Imports System.Text.RegularExpressions
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.WinForms.EasyControls
Imports Prinevia.Generic
Imports Prinevia.QuickORM
Imports EasyDialog.BA
Imports Prinevia.EasyCore.EcGlobalFunctions
Imports Prinevia.RDW.KentekenCard
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI


Partial Public Class ucDiensten
    Inherits UcBaseFunctionkeysDevX

    ''' <summary>
    ''' Runs only when multi-APK is allowed and CheckAPKFields(False) passes. Soortkeuring
    ''' "Goedkeur" builds an approval request; any other value builds a rejection request. The form
    ''' is cleared only when the bar accepts the item, so a rejected add keeps the user's input.
    ''' </summary>
    Private Sub AddMultiAPK()
        If AllowMultiAPK AndAlso CheckAPKFields(False) Then
            If APKMelding_Soortkeuring.EditValue = "Goedkeur" Then

                Dim newAPK As New dataEKIAPK_MeldingGoedkeuringAPK
                With newAPK.Aanvraag
                    ' Only the approval request carries the sample address and the reason
                    ' consumption was not read; the rejection branch sets neither.
                    .AdresSteekproef = m_AdresSteekproef
                    ' Any value other than "Licht", including an empty selection, maps to Zwaar.
                    .IndicatieLichtZwaar = CType(IIf(APKMelding_IndicatieLichtZwaar.EditValue = "Licht", RDW_IndicatieLichtZwaar.Licht, RDW_IndicatieLichtZwaar.Zwaar), RDW_IndicatieLichtZwaar)
                    .Kenteken = APKMelden_Kenteken.Text
                    .KINummerMelding = m_RDW_Vast.RDW_KeuringsInstantienr
                    .Meldcode = APKMelden_Meldcode.Text
                    .PasnummerKeurmeester = APKMelden_Pasnummer.Text
                    .PincodeKeurmeester = APKMelden_Pincode.Text
                    .RDCNummer = m_ActiveUsernumber
                    .SoortErkenningKeuringsinstantie = CType(APKMelden_ErkenningKI.EditValue, RDW_SoortErkenningKeuringsinstantie)
                    .SoortMeldingKeuringsinstantie = CType(APKMelden_MeldingKI.EditValue, RDW_SoortMeldingKeuringsinstantie)
                    ' "Geen teller" forces the reading to 0 whatever was typed. Otherwise
                    ' "Kilometers" selects kilometres and every other value selects miles.
                    If APKMelding_Tellersoort.EditValue = "Geen teller" Then
                        .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                        .Tellerstand = 0
                    Else
                        If APKMelding_Tellersoort.EditValue = "Kilometers" Then
                            .TellerEenheid = RDW_TellerstandEenheid.Kilometers
                        Else
                            .TellerEenheid = RDW_TellerstandEenheid.Miles
                        End If
                        .Tellerstand = APKMelden_Tellerstand.Text.ToInt(0)
                    End If
                    .RedenNietUitlezenVerbruik = CType(APKMelding_RedenNietUitlezenVerbruik.EditValue, RDW_RedenNietUitlezenVerbruik)
                    ' The flag passed to GetReparatiePunten matches the branch: True here, False
                    ' in the rejection branch.
                    .VoertuigGebreken = GetReparatiePunten(True)
                End With
                ' The owner, inspector, make and type labels are stored with the item, and the
                ' restore handler later writes them back from it.
                If UcMultiAPKBar1.AddAPKGoedkeur(newAPK, APKMelden_lblEigenaar.Text, APKMelden_lblKeurmeester.Text, APKMelden_lblMerk.Text, APKMelden_lblType.Text) Then
                    ' Passing True also clears the result group and the sample label, so the next
                    ' vehicle starts with an empty result.
                    ClearAPKGedeeltelijk(True)
                    APKMelden_Kenteken.Focus()
                End If
            Else

                Dim newAPK As New dataEKIAPK_MeldingAfkeuringAPK
                With newAPK.Aanvraag
                    .IndicatieLichtZwaar = CType(IIf(APKMelding_IndicatieLichtZwaar.EditValue = "Licht", RDW_IndicatieLichtZwaar.Licht, RDW_IndicatieLichtZwaar.Zwaar), RDW_IndicatieLichtZwaar)
                    .Kenteken = APKMelden_Kenteken.Text
                    .KINummerMelding = m_RDW_Vast.RDW_KeuringsInstantienr
                    .Meldcode = APKMelden_Meldcode.Text
                    .PasnummerKeurmeester = APKMelden_Pasnummer.Text
                    .PincodeKeurmeester = APKMelden_Pincode.Text
                    .RDCNummer = m_ActiveUsernumber
                    .SoortErkenningKeuringsinstantie = CType(APKMelden_ErkenningKI.EditValue, RDW_SoortErkenningKeuringsinstantie)
                    .SoortMeldingKeuringsinstantie = CType(APKMelden_MeldingKI.EditValue, RDW_SoortMeldingKeuringsinstantie)
                    If APKMelding_Tellersoort.EditValue = "Geen teller" Then
                        .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
                        .Tellerstand = 0
                    Else
                        If APKMelding_Tellersoort.EditValue = "Kilometers" Then
                            .TellerEenheid = RDW_TellerstandEenheid.Kilometers
                        Else
                            .TellerEenheid = RDW_TellerstandEenheid.Miles
                        End If
                        .Tellerstand = APKMelden_Tellerstand.Text.ToInt(0)
                    End If
                    .VoertuigGebreken = GetReparatiePunten(False)
                End With
                If UcMultiAPKBar1.AddAPKAfkeur(newAPK, APKMelden_lblEigenaar.Text, APKMelden_lblKeurmeester.Text, APKMelden_lblMerk.Text, APKMelden_lblType.Text) Then
                    ClearAPKGedeeltelijk(True)
                    APKMelden_Kenteken.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then clears the form and refills it from whichever payload the item
    ''' holds. The approval payload is checked first. After that the item is deleted from the bar,
    ''' even when neither payload is set, so the report then exists only in the form until it is
    ''' added again.
    ''' </summary>
    Private Sub UcMultiAPKBar1__ItemSelected(ByRef item As ucMultiAPKBar.APKBarItem) Handles UcMultiAPKBar1._ItemSelected
        If EcMsgBox.Show(String.Format("Let op: de huidige APK velden worden overschreven met de opgeslagen waarden._Kenteken {0} wordt verwijderd uit de lijst._Door 'opslaan' te kiezen kunt u het kenteken weer toevoegen.__Wilt u doorgaan?", item.Kenteken), MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "") = MsgBoxResult.Yes Then
            ClearAPKGedeeltelijk(True)

            If item.DataAPKGoedkeur IsNot Nothing Then
                With item.DataAPKGoedkeur.Aanvraag

                    ' The Meldpunten control is switched to approval mode in the same step that
                    ' loads the defects.
                    UcAPKMeldpunten1.IsGoedkeur = True
                    FillReparatiepunten(.VoertuigGebreken)

                    APKMelden_ErkenningKI.ItemIndex = CInt(.SoortErkenningKeuringsinstantie)
                    APKMelden_Kenteken.Text = .Kenteken
                    ' The plate text was just set in code, so the pending-change flag is cleared
                    ' here. Without this, the next Validated event would reset the page and look
                    ' up the plate again, overwriting the restored values.
                    m_KentekenChangedForClear = False
                    ' The inspector number returns to its default and is filled only when the name
                    ' lookup finds a user id above 0.
                    APKMelden_Keurmeesternr.SetDefault()
                    Dim knr As Integer = GetKeurmeesterNummerViaNaam(item.KeurmeesterNaam)
                    If knr > 0 Then
                        APKMelden_Keurmeesternr.Text = knr.ToString
                    End If
                    APKMelden_lblKeurmeester.Text = item.KeurmeesterNaam

                    APKMelden_Meldcode.Text = .Meldcode
                    APKMelden_MeldingKI.ItemIndex = CInt(.SoortMeldingKeuringsinstantie)
                    APKMelden_Pasnummer.Text = .PasnummerKeurmeester
                    APKMelden_Pincode.Text = .PincodeKeurmeester
                    APKMelden_Tellerstand.Text = .Tellerstand
                    ' Except for "Geen teller", the counter unit is chosen by using the enum's
                    ' integer value as the combo index. The same holds for ErkenningKI, MeldingKI
                    ' and Licht/Zwaar, so combo item order must match the enum values.
                    If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then APKMelding_Tellersoort.EditValue = "Geen teller" Else APKMelding_Tellersoort.ItemIndex = .TellerEenheid.ToInt(0)
                    APKMelding_IndicatieLichtZwaar.ItemIndex = .IndicatieLichtZwaar.ToInt(0)
                    ' Index 0 is assumed to be the approval entry; the rejection branch uses index
                    ' 1.
                    APKMelding_Soortkeuring.ItemIndex = 0

                    FillRedenNietUitlezenVerbruik(APKMelding_RedenNietUitlezenVerbruik, .RedenNietUitlezenVerbruik)

                    APKMelden_lblEigenaar.Text = item.EigenaarNaam
                    APKMelden_lblMerk.Text = item.AutoMerk
                    APKMelden_lblType.Text = item.AutoType

                    APKMelding_lblSteekproef.SetDefault()

                    ' Shows the answer fields of the earlier submission and reports any stored
                    ' error from it.
                    gcAPK_Melding.DataSource = item.DataAPKGoedkeur.Antwoord.AlleVelden
                    If item.LastErrorMessage IsNot Nothing AndAlso item.LastErrorMessage <> "" Then
                        EcMsgBox.Show("Onderstaande fout is opgetreden tijdens het afmelden:__" & item.LastErrorMessage, MsgBoxStyle.Information, "Ter informatie...")
                    End If
                End With
            ElseIf item.DataAPKAfkeur IsNot Nothing Then
                With item.DataAPKAfkeur.Aanvraag

                    UcAPKMeldpunten1.IsGoedkeur = False
                    FillReparatiepunten(.VoertuigGebreken)

                    APKMelden_ErkenningKI.ItemIndex = CInt(.SoortErkenningKeuringsinstantie)
                    APKMelden_Kenteken.Text = .Kenteken
                    m_KentekenChangedForClear = False
                    APKMelden_Keurmeesternr.SetDefault()
                    Dim knr As Integer = GetKeurmeesterNummerViaNaam(item.KeurmeesterNaam)
                    If knr > 0 Then
                        APKMelden_Keurmeesternr.Text = knr.ToString
                    End If
                    APKMelden_lblKeurmeester.Text = item.KeurmeesterNaam

                    APKMelden_Meldcode.Text = .Meldcode
                    APKMelden_MeldingKI.ItemIndex = CInt(.SoortMeldingKeuringsinstantie)
                    APKMelden_Pasnummer.Text = .PasnummerKeurmeester
                    APKMelden_Pincode.Text = .PincodeKeurmeester
                    APKMelden_Tellerstand.Text = .Tellerstand
                    If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then APKMelding_Tellersoort.EditValue = "Geen teller" Else APKMelding_Tellersoort.ItemIndex = .TellerEenheid.ToInt(0)
                    APKMelding_IndicatieLichtZwaar.ItemIndex = .IndicatieLichtZwaar.ToInt(0)
                    APKMelding_Soortkeuring.ItemIndex = 1

                    FillRedenNietUitlezenVerbruik(APKMelding_RedenNietUitlezenVerbruik, .RedenNietUitlezenVerbruik)

                    APKMelden_lblEigenaar.Text = item.EigenaarNaam
                    APKMelden_lblMerk.Text = item.AutoMerk
                    APKMelden_lblType.Text = item.AutoType

                    APKMelding_lblSteekproef.SetDefault()

                    gcAPK_Melding.DataSource = item.DataAPKAfkeur.Antwoord.AlleVelden
                    If item.LastErrorMessage IsNot Nothing AndAlso item.LastErrorMessage <> "" Then
                        EcMsgBox.Show("Onderstaande fout is opgetreden tijdens het afmelden:__" & item.LastErrorMessage, MsgBoxStyle.Information, "Ter informatie...")
                    End If
                End With
            End If

            UcMultiAPKBar1.DeleteItem(item)
        End If
    End Sub

    ''' <summary>
    ''' VB6Modus decides whether users are read from Gebruikers or OptieGebruikers. Only users
    ''' flagged as inspector match, and the name is passed as a parameter. When several users share
    ''' a name, the first returned row wins; when none match, the result is 0.
    ''' </summary>
    Private Function GetKeurmeesterNummerViaNaam(ByVal naam As String) As Integer
        Dim sql As String = ""
        If VB6Modus Then
            sql = "SELECT gebr_UserId FROM Gebruikers WHERE gebr_Naam = @naam AND gebr_Keurmeester = 1"
        Else
            sql = "SELECT gebr_UserId FROM OptieGebruikers WHERE gebr_Naam = @naam AND gebr_Keurmeester = 1"
        End If
        Dim sqlcmd As New ExtSqlCommand(sql, False, m_ConnectionString)
        sqlcmd.AddSqlParameter("@naam", naam)
        Dim dtRow As DataRow = sqlcmd.GetFirstDataRow()
        If dtRow IsNot Nothing Then
            Return CInt(dtRow("gebr_UserId"))
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Opens the APK report page, then fills its plate fields with the given counter data. Fuel
    ''' code B, Licht, empty texts and Date.MinValue are fixed defaults. The flag is cleared last so
    ''' the filled plate does not trigger a reset on validation.
    ''' </summary>
    Public Sub startAPKMelden(kentekenVerkort As String, chassisnr As String, tellerstand As Integer,
                              tellersoort As RDW_TellerstandEenheid, kentekencarddocumentnr As String, kentekencarddeel1 As String, kentekencarddeel2 As String)
        nbi_LinkClicked(nbiAPKMelding, Nothing)
        With pcDiensten
            FillKentekenVelden(.SelectedTabPage, kentekenVerkort, chassisnr, RDW_Brandstofcode.B,
                               tellerstand, tellersoort, kentekencarddocumentnr, kentekencarddeel1, kentekencarddeel2,
                               "", "", "", Nothing, Nothing, RDW_IndicatieLichtZwaar.Licht, Date.MinValue, False)
        End With
        m_KentekenChangedForClear = False
    End Sub

    ''' <summary>
    ''' Same pattern for the vehicle data page, with counter 0 in kilometres because no reading is
    ''' given.
    ''' </summary>
    Public Sub startVoertuiggegevens(kentekenVerkort As String, chassisnr As String, kentekencarddocumentnr As String, kentekencarddeel1 As String, kentekencarddeel2 As String)
        nbi_LinkClicked(nbiAPKVoertuiggegevens, Nothing)
        With pcDiensten
            FillKentekenVelden(.SelectedTabPage, kentekenVerkort, chassisnr, RDW_Brandstofcode.B,
                               0, RDW_TellerstandEenheid.Kilometers, kentekencarddocumentnr, kentekencarddeel1, kentekencarddeel2,
                               "", "", "", Nothing, Nothing, RDW_IndicatieLichtZwaar.Licht, Date.MinValue, False)
        End With
        m_KentekenChangedForClear = False
    End Sub

    ''' <summary>
    ''' Same pattern for the OKR counter page, passing the given reading through.
    ''' </summary>
    Public Sub startOKRTellerstand(kentekenVerkort As String, chassisnr As String, tellerstand As Integer,
                              tellersoort As RDW_TellerstandEenheid, kentekencarddocumentnr As String, kentekencarddeel1 As String, kentekencarddeel2 As String)
        nbi_LinkClicked(nbiOKRTellerstand, Nothing)
        With pcDiensten
            FillKentekenVelden(.SelectedTabPage, kentekenVerkort, chassisnr, RDW_Brandstofcode.B,
                               tellerstand, tellersoort, kentekencarddocumentnr, kentekencarddeel1, kentekencarddeel2,
                               "", "", "", Nothing, Nothing, RDW_IndicatieLichtZwaar.Licht, Date.MinValue, False)
        End With
        m_KentekenChangedForClear = False
    End Sub
    
    ''' <summary>
    ''' Only switches page; nothing is prefilled.
    ''' </summary>
    Public Sub startAPKFormulieren()
        nbi_LinkClicked(nbiAPKFormulier, Nothing)
    End Sub
    
    Public Sub startUpdateTechnischecontrolepunten()
        nbi_LinkClicked(nbiAPKTechnischecontrolepunten, Nothing)
    End Sub
    
    ''' <summary>
    ''' Marks the plate as changed. Kenteken_Validated consumes the clear flag; the counter-replace
    ''' flag is only set here.
    ''' </summary>
    Private Sub Kenteken_EditValueChanged(sender As Object, e As EventArgs)
        m_KentekenChangedReplaceTellerstand = True
        m_KentekenChangedForClear = True
    End Sub

    ''' <summary>
    ''' When a change is pending, the flag is cleared first, then the current page's plate fields
    ''' are reset and plate data is looked up with the untrimmed text. Separately, a plate that is
    ''' empty after trimming resets the page again with different arguments, so clearing the plate
    ''' empties the dependent fields.
    ''' </summary>
    Private Sub Kenteken_Validated(sender As Object, e As EventArgs)
        Dim strKenteken As String = DirectCast(sender, Control).Text.Trim
        If m_KentekenChangedForClear Then
            m_KentekenChangedForClear = False
            With pcDiensten
                ResetKentekenVelden(.SelectedTabPage, True, False)
            End With
            FindKentekendata(DirectCast(sender, Control).Text, Nothing)
        End If
        If String.IsNullOrEmpty(strKenteken) Then
            With pcDiensten
                ResetKentekenVelden(.SelectedTabPage, False, False)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Only a non-empty numeric entry is looked up, and the inspector fields are reset only when
    ''' FindKeurmeester fails. Empty or non-numeric input leaves the fields as they are.
    ''' </summary>
    Private Sub Keurmeesternr_Validated(sender As Object, e As EventArgs)
        Dim strKeurmeesterNr As String = DirectCast(sender, Control).Text.Trim
        If Not String.IsNullOrEmpty(strKeurmeesterNr) AndAlso IsNumeric(strKeurmeesterNr) Then
            If Not FindKeurmeester(strKeurmeesterNr.ToInt(0)) Then
                With pcDiensten
                    ResetKeurmeesterVelden(.SelectedTabPage, True)
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints only when the grid's source is a non-empty List(Of PropertyList); any other source
    ''' shows the "no data" message. The first view is treated as a GridView. Only the print dialog
    ''' is inside Try, and both printing objects are disposed in Finally.
    ''' </summary>
    Private Sub printGridGegegvens(ByRef grid As GridControl, ByVal printHeaders As Boolean)
        If grid IsNot Nothing AndAlso grid.DataSource IsNot Nothing AndAlso TypeOf grid.DataSource Is List(Of Generic.PropertyList) AndAlso DirectCast(grid.DataSource, List(Of Generic.PropertyList)).Count > 0 Then
            Dim ps As New DevExpress.XtraPrinting.PrintingSystem
            Dim pl As New DevExpress.XtraPrinting.PrintableComponentLink(ps)

            ' This header setting stays on the grid view after printing.
            CType(grid.Views(0), DevExpress.XtraGrid.Views.Grid.GridView).OptionsPrint.PrintHeader = printHeaders
            pl.PaperKind = Printing.PaperKind.A4
            pl.Component = grid
            pl.CreateDocument()
            Try
                pl.PrintDlg()
            Catch ex As Exception
                EcMsgBox.Show("Er is een probleem met de printer," & "kindly check if the printer is online and is functioning properly.", MsgBoxStyle.Exclamation)
            Finally
                pl.Dispose()
                ps.Dispose()
            End Try
        Else
            EcMsgBox.Show("Geen gegevens om af te drukken gevonden.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Vehicle and report-point groups are always reset. The result group and the sample label are
    ''' reset only when clearResultaat is True; it defaults to False.
    ''' </summary>
    Private Sub ClearAPKGedeeltelijk(Optional clearResultaat As Boolean = False)
        APKMelding_gcAutotgegevens.SetDefaultsForChildControls()
        APKMelding_gcMeldpunten.SetDefaultsForChildControls()
        If clearResultaat Then
            APKMelding_gcResultaat.SetDefaultsForChildControls()
            APKMelding_lblSteekproef.SetDefault()
        End If
    End Sub

    Private Sub APKMelding_lblSteekproef_TextChanged(sender As Object, e As EventArgs) Handles APKMelding_lblSteekproef.TextChanged
        ' Compared case-insensitively, so the label hides whenever it shows its default text, for
        ' example after SetDefault.
        APKMelding_lblSteekproef.Visible = Not (APKMelding_lblSteekproef.Text.ToUpper = APKMelding_lblSteekproef.DefaultValue.ToUpper)
    End Sub

    ''' <summary>
    ''' Date.MinValue serves as "no date" and becomes DBNull for database parameters.
    ''' </summary>
    Private Function FixSQLDate(datetime As Date) As Object
        If datetime = Date.MinValue Then
            Return DBNull.Value
        Else
            Return datetime
        End If
    End Function

    ''' <summary>
    ''' Same sentinel rule for text output: Date.MinValue gives an empty string, other dates use the
    ''' given format.
    ''' </summary>
    Private Function FixSQLDateString(datetime As Date, format As String) As String
        If datetime = Date.MinValue Then
            Return ""
        Else
            Return datetime.ToString(format)
        End If
    End Function

    ''' <summary>
    ''' Keeps the digits only, left-pads them with "X" to at least 4 characters and returns the last
    ''' 4. For example, "WVW1234567" gives digits "1234567" and returns "4567"; "AB12" gives "12",
    ''' padded to "XX12"; input without digits gives "XXXX".
    ''' </summary>
    Private Function ChassisnrToMeldcode(ByVal chassisnr As String) As String
        Dim normalizedchassisnr As String = Regex.Replace(chassisnr, "[^0-9]", "").PadLeft(4, "X")
        Return normalizedchassisnr.Substring(normalizedchassisnr.Length - 4)
    End Function

    ''' <summary>
    ''' Reads all country rows ordered by name. Name is always the country name, and Value is the
    ''' 2-letter code, the 3-letter code or the name, upper-cased, depending on weergave. Any other
    ''' weergave adds nothing, and a missing table gives an empty list.
    ''' </summary>
    Public Function Landcodes(weergave As LandWeergave) As List(Of PropertyList)
        Dim SQL As String
        SQL = "SELECT * FROM LandKodes ORDER BY lk_Landnaam"
        Dim dt = New ExtSqlCommand(SQL, False, m_ConnectionString).GetDataTable()
        Dim pl As New List(Of PropertyList)
        If dt IsNot Nothing Then
            For Each row As DataRow In dt.Rows
                Select Case weergave
                    Case LandWeergave.Code2Letters
                        pl.Add(New PropertyList With {.Name = row("lk_Landnaam").ToString, .Value = row("lk_Landkode2").ToString.ToUpper})
                    Case LandWeergave.Code3Letters
                        pl.Add(New PropertyList With {.Name = row("lk_Landnaam").ToString, .Value = row("lk_Landkode3").ToString.ToUpper})
                    Case LandWeergave.Landnaam
                        pl.Add(New PropertyList With {.Name = row("lk_Landnaam").ToString, .Value = row("lk_Landnaam").ToString.ToUpper})
                End Select

            Next
        End If
        Return pl

    End Function

End Class
