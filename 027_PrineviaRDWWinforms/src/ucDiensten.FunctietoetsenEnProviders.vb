' Sets up the Diensten control's function keys, its version label, its navigation bar and its
' provider choice. Whenever the `_SetFunctietoetsenVoorControl` event fires, the handler rebuilds
' the key captions and targets from two inputs: the page selected in `pcDiensten` and the name of
' the control passed in. `SetNavPanelDiensten` reads the active services for one provider from
' `m_RDWDiensten` and shows only the matching navigation items and the groups that still contain
' visible items. `SetActieveProviders` rebuilds the provider radio group from the allowed and
' preferred providers held in `m_RDW_Vast`.
Partial Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    ''' <summary>
    ''' Runs once per firing of the base event, and `control` may be Nothing. Keys are set in a
    ''' fixed order: Esc, then the optional F9, then F5 for search fields, then F4, and finally the
    ''' page-specific F1 and F8 pairs. The APK form branch passes F4 and F9 a second time after the
    ''' earlier calls, with its own captions.
    ''' </summary>
    Private Sub ucDiensten__SetFunctietoetsenVoorControl(control As System.Windows.Forms.Control) Handles Me._SetFunctietoetsenVoorControl
        ' Esc ("Terug") is passed with the same arguments on every page and for every control,
        ' bound to this user control itself.
        Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.Esc, "Terug", True, False, Me)
        ' F9 "Opslaan" is only set up when `AllowMultiAPK` is on. Its third argument is True only
        ' while the APK_Melden page is selected, and it is bound to whichever page is selected.
        If Me.AllowMultiAPK Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F9, "Opslaan", Me.pcDiensten.SelectedTabPage Is Me.tpAPK_Melden, True, Me.pcDiensten.SelectedTabPage)
        End If
        ' With no control there is no F5 call at all. The first name test below excludes the
        ' kenteken card fields before the broader KENTEKEN match can catch them.
        If Not control Is Nothing Then
            'Here the zoeken function key is overriden is certain cases
            If control.Name.ToUpper.IndexOf("KENTEKENCARDNR") < 0 AndAlso control.Name.ToUpper.IndexOf("KENTEKENCARDCODE1") < 0 AndAlso control.Name.ToUpper.IndexOf("KENTEKENCARDCODE2") < 0 Then
                ' Matching is case-insensitive, because names are upper-cased, and works on
                ' substrings. For example, "txtKenteken" becomes "TXTKENTEKEN", which contains
                ' KENTEKEN, so F5 is set. "txtKentekenCardNr" also contains KENTEKENCARDNR, so the
                ' outer test already skipped it. `UcAPKMeldpunten1` qualifies only while its
                ' `ShowZoeken` is True.
                If control.Name.ToUpper.IndexOf("KENTEKEN") >= 0 OrElse control.Name.ToUpper.IndexOf("PASNUMMER") >= 0 OrElse control.Name.ToUpper.IndexOf("KEURMEESTERNR") >= 0 OrElse (control Is Me.UcAPKMeldpunten1 AndAlso Me.UcAPKMeldpunten1.ShowZoeken) Then
                    ' Unlike the other keys, F5 "Zoeken" is bound to the focused control itself
                    ' rather than to the selected page.
                    Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F5, "Zoeken", True, True, control)
                End If
            End If
        End If
        ' F4 "Wissen" is passed for every page and is bound to the selected page. The start page
        ' only changes the third argument to False.
        If Me.pcDiensten.SelectedTabPage IsNot Me.tpStart Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F4, "Wissen", True, True, Me.pcDiensten.SelectedTabPage)
        Else
            ' Same key, caption and target as above; only the third argument differs for the start
            ' page.
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F4, "Wissen", False, True, Me.pcDiensten.SelectedTabPage)
        End If

        ' Exactly one branch runs for the selected page. Each named page gets an F1 whose caption
        ' names that page's action, bound to the page, and an F8 "Afdrukken" bound to that page's
        ' result grid. Adding a page therefore needs its own branch here, or it falls into the
        ' final Else.
        If Me.pcDiensten.SelectedTabPage Is Me.tpBPM Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvragen", True, True, Me.pcDiensten.SelectedTabPage)
            ' F8 is bound to the BPM result grid rather than to the page.
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcBPMResultaat)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpDVS Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvragen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcDVSResultaat)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpAPK_Melden Then
            ' On the APK_Melden page F1 reads "Afmelden"; this is the same page for which the F9
            ' "Opslaan" call above gets True.
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Afmelden", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcAPK_Melding)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpAPKRaadplegen Then
            ' F1 reads "Raadplegen" here, unlike the "Opvragen" used on most lookup pages.
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Raadplegen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcAPKRaadplegenResultaat)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpAPKVoertuiggegevens Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvragen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcAPKVoertuiggeg)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpAPKTCP Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvragen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcAPKTCP)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpAPKPincode Then
            ' The pincode page uses "Wijzigen" for F1, like the keurmeester change page below.
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Wijzigen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcAPKPincode)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpWijzKeurmeester Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Wijzigen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcAPKWijzigKM)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpOpvKeurmeester Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvragen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcAPKOpvKeurmeester)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpOpvKeuringsInstantie Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvragen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcAPKOpvKeuringsInstantie)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpNAPOpvoer Then
            ' For NAP entry the F1 caption is "Opvoeren".
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvoeren", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcNAPOpvoer)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpNAPCorrectie Then
            ' For NAP correction the F1 caption is "Corrigeren".
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Corrigeren", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcNAPCorrectie)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpNAPBepaling Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvragen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcNAPBepaling)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpOKR Then
            ' OKR uses "Verwerken" for F1, as do the ORX demontage, in-voorraad, verkoop and
            ' intrekken pages.
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Verwerken", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcOKR)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpORxDemontage Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Verwerken", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcORxDemontage)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpORxVrrdBewijs Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvragen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcORxVrrdBewijs)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpORxEKenteken Then
            ' Export kenteken is the only page whose F1 caption is "Aanvragen".
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Aanvragen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcORxEKenteken)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpORxEVerklaring Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvragen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcORxEVerklaring)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpORxInBedrijfsVrrd Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Verwerken", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcORxInBedrijfsVrrd)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpORxVrijBewijs Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvragen", True, True, Me.pcDiensten.SelectedTabPage)
            ' The vrijwaringsbewijs page prints from the grid named `gcORxVrijwaring`.
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcORxVrijwaring)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpORxWok Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvragen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcORxWok)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpOrxInvoerenVerkoop Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Verwerken", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcORxInvoerenVerkoop)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpORxIntrekkenOpenstaandeVerkoop Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Verwerken", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcORxIntrekkenVerkoop)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpORxOpvragenVoorraadstatus Then
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvragen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.gcORxOpvragenVoorraadstatus)
        ElseIf Me.pcDiensten.SelectedTabPage Is Me.tpAPKFormulier Then
            ' The APK form page differs from the other pages in several ways: F1 gets False as its
            ' third argument, F4 is re-set as "Verwijderen", F8 is bound to the page instead of a
            ' grid, and F9 is re-set with an empty caption. These calls come after the general F4
            ' and F9 calls above.
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvragen", False, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F4, "Verwijderen", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", True, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F9, "", True, True, Me.pcDiensten.SelectedTabPage)
        Else
            ' This covers any page without its own branch, including the start page. F1 gets False
            ' as its third argument, and F8 gets no target at all.
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Opvragen", False, True, Me.pcDiensten.SelectedTabPage)
            Me._SetFunctietoets(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Afdrukken", False, True, Nothing)
        End If
    End Sub

    Private Sub ucDiensten_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' `DefaultValue` and `Text` receive the same string, so the label's shown text and its
        ' default agree from load onward.
        Me.lblVersion.DefaultValue = "Versie: " & System.Reflection.Assembly.GetExecutingAssembly.GetName().Version.ToString()
        Me.lblVersion.Text = "Versie: " & System.Reflection.Assembly.GetExecutingAssembly.GetName().Version.ToString()
    End Sub

    ''' <summary>
    ''' `GetActieveDienstenVoorProvider` returns a bit combination of `RDW_Dienst` flags for the
    ''' given provider. Each navigation item is visible exactly when its flag's bits are set. For
    ''' example, a result of BPM Or DVS shows only `nbiBPM` and `nbiDVSRijbewijs`, and every other
    ''' listed item is hidden.
    ''' </summary>
    Private Sub SetNavPanelDiensten(provider As RDW_Provider)
        Dim rdwDienst As RDW_Dienst = Me.m_RDWDiensten.GetActieveDienstenVoorProvider(provider)
        Me.nbiBPM.Visible = ((rdwDienst And RDW_Dienst.BPM) <> 0)
        Me.nbiAPKFormulier.Visible = ((rdwDienst And RDW_Dienst.APK_AanvragenFormulier) <> 0)
        Me.nbiAPKMelding.Visible = ((rdwDienst And RDW_Dienst.APK_AfmeldenMelding) <> 0)
        Me.nbiAPKRaadplegen.Visible = ((rdwDienst And RDW_Dienst.APK_RaadplegenResultaat) <> 0)
        Me.nbiAPKTechnischecontrolepunten.Visible = ((rdwDienst And RDW_Dienst.APK_Tcp) <> 0)
        Me.nbiAPKVoertuiggegevens.Visible = ((rdwDienst And RDW_Dienst.APK_OpvragenVoertuigIdentificatie) <> 0)
        Me.nbiDVSRijbewijs.Visible = ((rdwDienst And RDW_Dienst.DVS) <> 0)
        Me.nbiOKRTellerstand.Visible = ((rdwDienst And RDW_Dienst.OKR) <> 0)
        Me.nbiORXAutodemontage.Visible = ((rdwDienst And RDW_Dienst.ORX_Demontage) <> 0)
        Me.nbiORXBedrijfsvoorraadbewijs.Visible = ((rdwDienst And RDW_Dienst.ORX_VoorraadBewijs) <> 0)
        Me.nbiORXExportkenteken.Visible = ((rdwDienst And RDW_Dienst.ORX_ExportKenteken) <> 0)
        Me.nbiORXExportverklaring.Visible = ((rdwDienst And RDW_Dienst.ORX_ExportVerklaring) <> 0)
        Me.nbiORXInBedrijfsvoorraad.Visible = ((rdwDienst And RDW_Dienst.ORX_InBedrijfsvoorraad) <> 0)
        Me.nbiORXVrijwaringsbewijs.Visible = ((rdwDienst And RDW_Dienst.ORX_VrijwaringsBewijs) <> 0)
        Me.nbiORXWokstatus.Visible = ((rdwDienst And RDW_Dienst.ORX_WokVoorraadstatus) <> 0)
        Me.nbiOverigeWijzigenKeurmeester.Visible = ((rdwDienst And RDW_Dienst.APK_WijzigenKeurmeester) <> 0)
        Me.nbiOverigOpvragenKeuringsinstantie.Visible = ((rdwDienst And RDW_Dienst.APK_OpvragenKeuringsinstantie) <> 0)
        Me.nbiOverigOpvragenKeurmeester.Visible = ((rdwDienst And RDW_Dienst.APK_OpvragenKeurmeester) <> 0)
        Me.nbiOverigWijzigenPincode.Visible = ((rdwDienst And RDW_Dienst.APK_WijzigenPincode) <> 0)
        Me.nbiORXAanvragenTenaamstellingscodes.Visible = ((rdwDienst And RDW_Dienst.ORX_Tenaamstellingscodes) <> 0)
        Me.nbiORXIntrekkenOpenstaandeVerkoop.Visible = ((rdwDienst And RDW_Dienst.ORX_IntrekkenOpenstaandeVerkoop) <> 0)
        Me.nbiORXInvoerenVerkoop.Visible = ((rdwDienst And RDW_Dienst.ORX_InvoerenVerkoop) <> 0)
        Me.nbiORXOpvragenOpenstaandeAankopen.Visible = ((rdwDienst And RDW_Dienst.ORX_Kenteken_OpvragenOpenstaandeAankopen) <> 0)
        ' This item uses the same `ORX_Tenaamstellingscodes` flag as the Aanvragen
        ' Tenaamstellingscodes item, so the two are shown and hidden together.
        Me.nbiORXOpvragenOpenstaandeDocumentnummers.Visible = ((rdwDienst And RDW_Dienst.ORX_Tenaamstellingscodes) <> 0)
        ' This item uses the same `ORX_Kenteken_OpvragenOpenstaandeAankopen` flag as the
        ' Openstaande Aankopen item, so the two are shown and hidden together.
        Me.nbiORXOpvragenOpenstaandeVerkopen.Visible = ((rdwDienst And RDW_Dienst.ORX_Kenteken_OpvragenOpenstaandeAankopen) <> 0)
        Me.nbiORXOpvragenVoorraadstatus.Visible = ((rdwDienst And RDW_Dienst.ORX_Kenteken_OpvragenVoorraadstatus) <> 0)
        ' This must run after all the item visibilities are set. A group is hidden when none of
        ' its item links is visible, so a provider without any ORX flag, for example, leaves no
        ' empty ORX group behind.
        For Each g As DevExpress.XtraNavBar.NavBarGroup In Me.nbcDiensten.Groups
            g.Visible = (g.VisibleItemLinks.Count <> 0)
        Next
    End Sub

    ''' <summary>
    ''' Does nothing when `m_RDW_Vast` is Nothing, which leaves the radio group as it was. Otherwise
    ''' it rebuilds the group from scratch. Each provider item is enabled only when its bit is set
    ''' in `ProvidersAllowed`.
    ''' </summary>
    Private Sub SetActieveProviders()
        If Not Me.m_RDW_Vast Is Nothing Then
            ' In `VB6Modus` only RDC and VWE are offered; outside it, A2SP is added as a third
            ' item.
            If Me.VB6Modus Then
                ' Clearing first means repeated calls do not stack up duplicate items.
                Me.rgProvider.Properties.Items.Clear()
                Me.rgProvider.Properties.Items.Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(RDW_Provider.RDC, "RDC", (Me.m_RDW_Vast.ProvidersAllowed And RDW_Provider.RDC) <> 0))
                Me.rgProvider.Properties.Items.Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(RDW_Provider.VWE, "VWE", (Me.m_RDW_Vast.ProvidersAllowed And RDW_Provider.VWE) <> 0))
                ' `SelectedIndex` maps to the position in which items were added: VWE gives 1, and
                ' any other preference gives 0 (RDC). In this mode an A2SP preference therefore
                ' lands on RDC. The index follows the preference alone, even if that provider's
                ' item was added disabled.
                Select Case Me.m_RDW_Vast.ProviderPreference
                    Case RDW_Provider.VWE : Me.rgProvider.SelectedIndex = 1
                    Case Else : Me.rgProvider.SelectedIndex = 0
                End Select
            Else
                Me.rgProvider.Properties.Items.Clear()
                Me.rgProvider.Properties.Items.Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(RDW_Provider.RDC, "RDC", (Me.m_RDW_Vast.ProvidersAllowed And RDW_Provider.RDC) <> 0))
                Me.rgProvider.Properties.Items.Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(RDW_Provider.VWE, "VWE", (Me.m_RDW_Vast.ProvidersAllowed And RDW_Provider.VWE) <> 0))
                Me.rgProvider.Properties.Items.Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(RDW_Provider.A2SP, "A2SP", (Me.m_RDW_Vast.ProvidersAllowed And RDW_Provider.A2SP) <> 0))
                ' The same mapping as in the branch above, extended with A2SP at position 2. If
                ' the order of the Add calls above is changed, these index values must change with
                ' it.
                Select Case Me.m_RDW_Vast.ProviderPreference
                    Case RDW_Provider.VWE : Me.rgProvider.SelectedIndex = 1
                    Case RDW_Provider.A2SP : Me.rgProvider.SelectedIndex = 2
                    Case Else : Me.rgProvider.SelectedIndex = 0
                End Select
            End If
        End If
    End Sub
End Class
