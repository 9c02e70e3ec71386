' Part of the ucDiensten control that supplies repair points, starting values for its input fields
' and the storage of APK answers. Repair-point rows come from the Apkrep table through one UNION
' query grouped by action code, and GetVoertuigGebreken turns them into RDW_Controlepunt objects.
' SetDefaultValues fills the drop-down lists and start values and gives UcAPKMeldpunten1 an empty
' list. FillReparatiepunten later replaces that list with clones, and the isGoedkeur overload of
' GetReparatiePunten reads it back. StoreAPK writes one APK answer into apkform, inserting or
' updating by kenteken, and returns the row's Guid.
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.Generic
Imports Prinevia.Generic.GlobalFunctions
Imports Prinevia.QuickORM
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout.Utils
Imports System.ComponentModel

Partial Public Class ucDiensten
    Inherits EasyCore.WinForms.UcBaseFunctionkeysDevX

#Region "Methoden"
    ''' <summary>
    ''' Geeft de reparatiepunten
    ''' </summary>
    ''' <param name="metAdviespunten">Wilt u Adviespunten?</param>
    ''' <param name="metOpmerkingen">Wilt u Opmerkingen?</param>
    ''' <param name="metReparatiepunten">Wilt u reparatiepunten?</param>
    ''' <param name="metRapportagepunten">Wilt u Rapportagepunten?</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetReparatiePunten(ByVal metAdviespunten As Boolean, ByVal metOpmerkingen As Boolean, ByVal metReparatiepunten As Boolean, ByVal metRapportagepunten As Boolean) As DataTable

        ' Builds one query whose parts are joined by UNION. Each part tags its rows with an
        ' OrderPos (1 advice, 2 remarks, 3 report points, 99 all other action codes), so the final
        ' ORDER BY keeps the groups in that order and sorts by code within each group. Because
        ' OrderPos differs per part, UNION can only drop rows that are identical within the same
        ' part.
        Dim sql As String = ""
        If metAdviespunten Then
            ' ISNULL followed by UPPER turns a null code into an empty string and makes codes
            ' upper case. DisplayValue joins code and description, for example 'ABC -
            ' description'.
            AddStr(sql, "SELECT     UPPER(ISNULL(apkr_Kode, '')) AS apkr_Kode, apkr_Omschrijving, UPPER(ISNULL(apkr_ActieCode, '')) AS apkr_ActieCode, UPPER(ISNULL(apkr_Kode, '')) ")
            AddStr(sql, "                      + ' - ' + apkr_Omschrijving AS DisplayValue, 1 AS OrderPos")
            AddStr(sql, "FROM         Apkrep")
            AddStr(sql, "WHERE     (apkr_ActieCode = 'ADV')")
        End If
        If metOpmerkingen Then
            ' UNION is only inserted when an earlier part was already added, so the join stays
            ' correct whichever earlier flags were off. With only metOpmerkingen set, the query
            ' starts directly with this SELECT.
            If Not String.IsNullOrEmpty(sql) Then AddStr(sql, "UNION")
            AddStr(sql, "SELECT     UPPER(ISNULL(apkr_Kode, '')) AS apkr_Kode, apkr_Omschrijving, UPPER(ISNULL(apkr_ActieCode, '')) AS apkr_ActieCode, UPPER(ISNULL(apkr_Kode, '')) ")
            AddStr(sql, "                      + ' - ' + apkr_Omschrijving AS DisplayValue, 2 AS OrderPos")
            AddStr(sql, "FROM         Apkrep AS Apkrep_1")
            AddStr(sql, "WHERE     (apkr_ActieCode = 'OPM')")
        End If
        ' The order of the parts in the text does not affect the result. OrderPos 3 sorts these
        ' rows before the repair points at 99.
        If metRapportagepunten Then
            If Not String.IsNullOrEmpty(sql) Then AddStr(sql, "UNION")
            AddStr(sql, "SELECT     UPPER(ISNULL(apkr_Kode, '')) AS apkr_Kode, apkr_Omschrijving, UPPER(ISNULL(apkr_ActieCode, '')) AS apkr_ActieCode, UPPER(ISNULL(apkr_Kode, '')) ")
            AddStr(sql, "                      + ' - ' + apkr_Omschrijving AS DisplayValue, 3 AS OrderPos")
            AddStr(sql, "FROM         Apkrep AS Apkrep_2")
            AddStr(sql, "WHERE     (apkr_ActieCode = 'RAP')")
        End If
        If metReparatiepunten Then
            If Not String.IsNullOrEmpty(sql) Then AddStr(sql, "UNION")
            AddStr(sql, "SELECT     UPPER(ISNULL(apkr_Kode, '')) AS apkr_Kode, apkr_Omschrijving, UPPER(ISNULL(apkr_ActieCode, '')) AS apkr_ActieCode, UPPER(ISNULL(apkr_Kode, '')) ")
            AddStr(sql, "                      + ' - ' + apkr_Omschrijving AS DisplayValue, 99 AS OrderPos")
            AddStr(sql, "FROM         Apkrep AS Apkrep_3")
            ' This catch-all part takes every action code other than the three above. Rows whose
            ' apkr_ActieCode is NULL fail these comparisons as well as the equality tests, so they
            ' appear in no part.
            AddStr(sql, "WHERE     (apkr_ActieCode <> 'ADV') AND (apkr_ActieCode <> 'OPM') AND (apkr_ActieCode <> 'RAP')")
        End If
        ' ORDER BY applies to the whole UNION, not only to the last part, which is why it uses the
        ' OrderPos alias shared by all parts.
        AddStr(sql, "ORDER BY OrderPos, apkr_Kode")

        ' The query has no parameters; all filter values are literals in the text.
        Dim cmd As New ExtSqlCommand(sql, False, m_ConnectionString)
        Return cmd.GetDataTable

    End Function

    ''' <summary>
    ''' Geeft de voertuiggebreken
    ''' </summary>
    ''' <returns></returns>
    Public Function GetVoertuigGebreken() As List(Of RDW_Controlepunt)

        ' Asks for all four groups, so the list holds advice, remarks, report points and then the
        ' other points, each group in code order. Every row becomes a defect with Artikelnummer
        ' '-'.
        Dim list As New List(Of RDW_Controlepunt)
        Dim dt As DataTable = GetReparatiePunten(True, True, True, True) ' We zullen ze als reparatiepunten behandelen

        For Each dr As DataRow In dt.Rows
            ' apkr_Kode and apkr_ActieCode arrive as upper-case strings made non-null by ISNULL in
            ' the query, so CStr receives a string for them.
            Dim gebrek As New RDW_Controlepunt With {.Artikelnummer = "-", .GebrekActie = CStr(dr("apkr_ActieCode")), .GebrekIdentificatie = CStr(dr("apkr_Kode")), .GebrekOmschrijving = CStr(dr("apkr_Omschrijving"))}
            list.Add(gebrek)
        Next
        Return list

    End Function

#Region "SetDefaultValues"
    ''' <summary>
    ''' Each drop-down gets its list (DataSource), a visible row count and a DefaultValue. Where the
    ''' list is an enum, DropDownRows is the number of enum members, so the whole list shows without
    ''' scrolling.
    ''' </summary>
    Private Sub SetDefaultValues()

        ' RDW algemeen
        ' BPM herberekening
        BPM_Inruildatum.DateTime = Now.Date

        '' APK melden
        APKMelden_ErkenningKI.Properties.DataSource = [Enum].GetValues(GetType(RDW_SoortErkenningKeuringsinstantie))
        APKMelden_ErkenningKI.Properties.DropDownRows = [Enum].GetValues(GetType(RDW_SoortErkenningKeuringsinstantie)).Length
        APKMelden_ErkenningKI.DefaultValue = RDW_SoortErkenningKeuringsinstantie.AL

        APKMelden_MeldingKI.Properties.DataSource = [Enum].GetValues(GetType(RDW_SoortMeldingKeuringsinstantie))
        APKMelden_MeldingKI.Properties.DropDownRows = [Enum].GetValues(GetType(RDW_SoortMeldingKeuringsinstantie)).Length
        APKMelden_MeldingKI.DefaultValue = RDW_SoortMeldingKeuringsinstantie.PC

        APKMelding_RedenNietUitlezenVerbruik.Properties.DataSource = [Enum].GetValues(GetType(RDW_RedenNietUitlezenVerbruik))
        APKMelding_RedenNietUitlezenVerbruik.Properties.DropDownRows = [Enum].GetValues(GetType(RDW_RedenNietUitlezenVerbruik)).Length
        APKMelding_RedenNietUitlezenVerbruik.DefaultValue = RDW_RedenNietUitlezenVerbruik.T

        ' String lists come from splitting on ';', so the stored value is the text itself, e.g.
        ' 'Licht', and DefaultValue must match one of the parts exactly.
        APKMelding_IndicatieLichtZwaar.Properties.DataSource = "Licht;Zwaar;Landbouw".Split(CChar(";"))
        APKMelding_IndicatieLichtZwaar.Properties.DropDownRows = 3
        APKMelding_IndicatieLichtZwaar.DefaultValue = "Licht"

        SetTellerSoortKeuzeAPK()

        ' DisplayMember 'Naam' shows the Naam property of each Voertuigsoorten item, while the
        ' default is the Personenauto item itself.
        APKMelding_Soortvoertuig.Properties.DataSource = ApkGebrekVoertuigsoort.Voertuigsoorten
        APKMelding_Soortvoertuig.Properties.DropDownRows = ApkGebrekVoertuigsoort.Voertuigsoorten.Count
        APKMelding_Soortvoertuig.Properties.DisplayMember = "Naam"
        APKMelding_Soortvoertuig.DefaultValue = ApkGebrekVoertuigsoort.Personenauto

        APKMelding_Soortkeuring.Properties.DataSource = "Goedkeur;Afkeur".Split(CChar(";"))
        APKMelding_Soortkeuring.Properties.DropDownRows = 2
        ' There is no default here, so the keuring type starts empty for APK melding, unlike the
        ' Raadplegen field, which starts on 'Goedkeur'.
        APKMelding_Soortkeuring.DefaultValue = Nothing

        APKRaadplegen_ErkenningKI.Properties.DataSource = [Enum].GetValues(GetType(RDW_SoortErkenningKeuringsinstantie))
        APKRaadplegen_ErkenningKI.Properties.DropDownRows = [Enum].GetValues(GetType(RDW_SoortErkenningKeuringsinstantie)).Length
        APKRaadplegen_ErkenningKI.DefaultValue = RDW_SoortErkenningKeuringsinstantie.AL

        APKRaadplegen_Soortkeuring.Properties.DataSource = "Goedkeur;Afkeur".Split(CChar(";"))
        APKRaadplegen_Soortkeuring.Properties.DropDownRows = 2
        APKRaadplegen_Soortkeuring.DefaultValue = "Goedkeur"


        ' The 2-letter code list pairs with the default 'NL'. Fields further down that use
        ' Code3Letters default to 'NLD' instead, so each default must follow the format of its
        ' list.
        APKWijzigKM_Landcode.Properties.DataSource = Landcodes(LandWeergave.Code2Letters)
        APKWijzigKM_Landcode.DefaultValue = "NL"
        APKWijzigKM_CorLandcode.Properties.DataSource = Landcodes(LandWeergave.Code2Letters)
        APKWijzigKM_CorLandcode.DefaultValue = "NL"

        ' The correction codes use PropertyList items: the user sees Name and the field holds
        ' Value. The default '01' therefore selects 'Stand onjuist ingevoerd'.
        Dim lijst As New List(Of PropertyList)
        lijst.Add(New PropertyList("Stand onjuist ingevoerd", "01"))
        lijst.Add(New PropertyList("Stand onjuist afgelezen", "02"))
        lijst.Add(New PropertyList("Overig", "99"))
        NAPCorrectie_CorrectieCode.Properties.DisplayMember = "Name"
        NAPCorrectie_CorrectieCode.Properties.ValueMember = "Value"
        NAPCorrectie_CorrectieCode.Properties.DataSource = lijst
        NAPCorrectie_CorrectieCode.Properties.DropDownRows = lijst.Count
        NAPCorrectie_CorrectieCode.DefaultValue = "01"

        NAPCorrectie_DatumOud.DateTime = Now.Date

        OKR_Broncode.Properties.DataSource = [Enum].GetValues(GetType(RDW_OKRBroncode))
        OKR_Broncode.Properties.DropDownRows = [Enum].GetValues(GetType(RDW_OKRBroncode)).Length
        OKR_Broncode.DefaultValue = RDW_OKRBroncode.ROB

        OKR_Tellersoort.Properties.DataSource = "Kilometers;Miles".Split(CChar(";"))
        OKR_Tellersoort.Properties.DropDownRows = 2
        OKR_Tellersoort.DefaultValue = "Kilometers"

        ORxDemontage_Documenttype.Properties.DataSource = "Kentekenbewijs;Kentekencard;Vrijeingave".Split(CChar(";"))
        ORxDemontage_Documenttype.Properties.DropDownRows = 3
        ORxDemontage_Documenttype.DefaultValue = "Kentekencard"
        ' The default document type is Kentekencard, so the card code field starts enabled and the
        ' kenteken code field disabled to match.
        ORxDemontage_CGCKentekenCard.Enabled = True
        ORxDemontage_CGCKenteken.Enabled = False

        ORxDemontage_TellerSoort.Properties.DataSource = "Kilometers;Miles".Split(CChar(";"))
        ORxDemontage_TellerSoort.Properties.DropDownRows = 3
        ORxDemontage_TellerSoort.DefaultValue = "Kilometers"

        ORxExportKnt_Documenttype.Properties.DataSource = "Kentekenbewijs;Kentekencard;Vrijeingave".Split(CChar(";"))
        ORxExportKnt_Documenttype.Properties.DropDownRows = 3
        ORxExportKnt_Documenttype.DefaultValue = "Kentekencard"
        ORxExportKnt_CGCKentekenCard.Enabled = True
        ORxDemontage_CGCKenteken.Enabled = False

        ORxExportKnt_Tellersoort.Properties.DataSource = "Kilometers;Miles".Split(CChar(";"))
        ORxExportKnt_Tellersoort.Properties.DropDownRows = 3

        ORxExportKnt_Legitimatiesoort.Properties.DataSource = [Enum].GetValues(GetType(RDW_SoortLegitimatie))
        ORxExportKnt_Legitimatiesoort.Properties.DropDownRows = [Enum].GetValues(GetType(RDW_SoortLegitimatie)).Length
        ORxExportKnt_Legitimatiesoort.EditValue = RDW_SoortLegitimatie.BSN

        ORxExportKnt_Landcode.Properties.DataSource = Landcodes(LandWeergave.Code3Letters)
        ORxExportKnt_Landcode.DefaultValue = "NLD"
        ORxExportKnt_LegitimatieLand.Properties.DataSource = Landcodes(LandWeergave.Code3Letters)
        ORxExportKnt_LegitimatieLand.DefaultValue = "NLD"

        ORxEVerklaring_Documenttype.Properties.DataSource = "Kentekenbewijs;Kentekencard".Split(CChar(";"))
        ORxEVerklaring_Documenttype.Properties.DropDownRows = 2
        ORxEVerklaring_Documenttype.DefaultValue = "Kentekencard"
        ORxEVerklaring_CGCKentekenCard.Enabled = True
        ORxEVerklaring_CGCKenteken.Enabled = False

        ORxEVerklaring_TellerSoort.Properties.DataSource = "Kilometers;Miles".Split(CChar(";"))
        ORxEVerklaring_TellerSoort.Properties.DropDownRows = 3
        ORxEVerklaring_TellerSoort.DefaultValue = "Kilometers"

        ORxEVerklaring_Legitimatiesoort.Properties.DataSource = [Enum].GetValues(GetType(RDW_SoortLegitimatie))
        ORxEVerklaring_Legitimatiesoort.Properties.DropDownRows = [Enum].GetValues(GetType(RDW_SoortLegitimatie)).Length
        ORxEVerklaring_Legitimatiesoort.DefaultValue = RDW_SoortLegitimatie.BSN

        ORxEVerklaring_Landcode.Properties.DataSource = Landcodes(LandWeergave.Code3Letters)
        ORxEVerklaring_Landcode.DefaultValue = "NLD"
        ORxEVerklaring_LegitimatieLand.Properties.DataSource = Landcodes(LandWeergave.Code3Letters)
        ORxEVerklaring_LegitimatieLand.DefaultValue = "NLD"

        ORxInBedrijfsVrrd_Documenttype.Properties.DataSource = "Kentekenbewijs;Kentekencard;Overdracht;Eigen voertuig".Split(CChar(";"))
        ORxInBedrijfsVrrd_Documenttype.Properties.DropDownRows = 5
        ORxInBedrijfsVrrd_Documenttype.DefaultValue = "Kentekencard"
        ORxInBedrijfsVrrd_CGCKentekenCard.Enabled = True
        ORxInBedrijfsVrrd_CGCKenteken.Enabled = False

        ORxInBedrijfsVrrd_Tellersoort.Properties.DataSource = "Kilometers;Miles".Split(CChar(";"))
        ORxInBedrijfsVrrd_Tellersoort.Properties.DropDownRows = 3
        ORxInBedrijfsVrrd_Tellersoort.DefaultValue = "Kilometers"

        ORxInBedrijfsVrrd_WachtOpKeurenToestaan.Checked = False

        ' These fields are reset through their own SetDefault rather than through a list and a
        ' DefaultValue.
        ORxOpvragenVoorraadstatus_Kenteken.SetDefault()

        ORxInvoerenVerkoop_BedrijfsnrKoper.SetDefault()
        ORxInvoerenVerkoop_Kenteken.SetDefault()
        ORxInvoerenVerkoop_Meldcode.SetDefault()
        ORxInvoerenVerkoop_Tellerstand.SetDefault()
        ORxInvoerenVerkoop_TellerSoort.Properties.DataSource = "Kilometers;Miles".Split(CChar(";"))
        ORxInvoerenVerkoop_TellerSoort.Properties.DropDownRows = 3
        ORxInvoerenVerkoop_TellerSoort.DefaultValue = "Kilometers"
        ORxInvoerenVerkoop_WOKToestaan.Checked = False

        ORxIntrekkenVerkoop_Kenteken.SetDefault()
        ORxIntrekkenVerkoop_Meldcode.SetDefault()


        ' RDW info gegevens
        lblKINummer.Text = "Onbekend"
        lblBedrijfsnummer.Text = "Onbekend"

        ' APK Melden meldpunten vullen met lege lijst
        Me.UcAPKMeldpunten1.Reparatiepunten = New BindingList(Of RDW_VoertuigGebrek)

    End Sub
#End Region

    ''' <summary>
    ''' Builds a two-line address from m_AdresSteekproef, which must be set before this runs. The
    ''' first line holds street, house number and addition, and the second holds postcode and place.
    ''' With an empty addition, the first line ends in a space.
    ''' </summary>
    Private Sub SetSteekproefAdresLabel()

        Dim a As RDW_Adres = m_AdresSteekproef
        APKMelden_SteekProefAdres.Text = a.Straat & " " & a.Huisnummer.ToString & " " & a.HuisnummerToevoeging _
                        & vbNewLine & a.Postcode & " " & a.Woonplaats
        ' Copying the text into DefaultValue keeps the field's default equal to the address just
        ' shown.
        APKMelden_SteekProefAdres.DefaultValue = APKMelden_SteekProefAdres.Text

        ' Only clears the local reference; m_AdresSteekproef keeps the address.
        a = Nothing
    End Sub

    ''' <summary>
    ''' Geeft de lijst van reparatiepunten voor goedgekeurd of afgekeurd voertuig.
    ''' </summary>
    ''' <param name="isGoedkeur"></param>
    ''' <returns></returns>
    Private Function GetReparatiePunten(ByVal isGoedkeur As Boolean) As List(Of RDW_VoertuigGebrek)

        ' The control is told whether the vehicle was approved before its list is read. ToList
        ' returns a new List holding the same RDW_VoertuigGebrek objects, so adding or removing
        ' entries does not reach the control, but changes to the items do.
        Me.UcAPKMeldpunten1.IsGoedkeur = isGoedkeur
        ' Invulling reparatiepunten
        If Me.UcAPKMeldpunten1.Reparatiepunten Is Nothing Then
            ' A missing list yields an empty list rather than Nothing, so callers can loop over
            ' the result without a check.
            Return New List(Of RDW_VoertuigGebrek)
        Else
            Return Me.UcAPKMeldpunten1.Reparatiepunten.ToList
        End If

    End Function

    ''' <summary>
    ''' Replaces the control's list with a fresh BindingList and fills it with clones, so edits made
    ''' in the control do not change the objects in gebreken. gebreken must not be Nothing.
    ''' </summary>
    Private Sub FillReparatiepunten(ByVal gebreken As List(Of RDW_VoertuigGebrek))
        ' Reparatiepunten opgeven

        Me.UcAPKMeldpunten1.Reparatiepunten = New BindingList(Of RDW_VoertuigGebrek)
        For Each gebrek As RDW_VoertuigGebrek In gebreken
            ' DirectCast converts the result of Clone back to RDW_VoertuigGebrek before it is
            ' added.
            Me.UcAPKMeldpunten1.Reparatiepunten.Add(DirectCast(gebrek.Clone, RDW_VoertuigGebrek))
        Next

    End Sub
#End Region

#Region "bug apk"

    ''' <summary>
    ''' Writes the APK answer into apkform as an insert or an update keyed on the kenteken and
    ''' returns the row's ID. When several rows share the kenteken, only the first one returned is
    ''' updated.
    ''' </summary>
    Private Function StoreAPK(ByRef antwoordAPK As dataEKIAPK_MeldingGoedkeuringAPK.antwoordClass, _
                              ByRef antwoordAPKFormulier As dataEKIAPK_opvragenAPKrapport.antwoordClass) As Guid


        ' A new Guid is made up front. It is the result for an insert, and for an update it is
        ' replaced by the stored apkf_ID. In VB6Modus apkf_ID is neither written nor read, so the
        ' fresh Guid is returned but not saved.
        Dim idnew As Guid = Guid.NewGuid
        ' Using closes the connection when the block is left, also when an exception is thrown.
        Using conn As New ExtSqlConnection(Me.m_ConnectionString)

            Dim cmd As New ExtSqlCommand(conn, "Select * FROM apkform WHERE apkf_Kenteken = @kenteken")
            cmd.AddSqlParameter("kenteken", antwoordAPK.Kenteken)

            Dim eds As ExtDataSet = cmd.GetExtDataSet

            If Not eds Is Nothing Then

                Dim tbl As DataTable = eds.Tables(0)

                Dim dr As DataRow
                ' An empty result means no APK record exists yet for this kenteken.
                If tbl.Rows.Count = 0 Then
                    ' Insert
                    dr = tbl.NewRow
                    If Not VB6Modus Then dr("apkf_ID") = idnew
                    ' TmsCreate is only set on insert, so an update keeps the original creation
                    ' time.
                    dr("TmsCreate") = Now
                Else
                    ' Update
                    dr = tbl.Rows(0)
                    If Not VB6Modus Then idnew = DirectCast(dr("apkf_ID"), Guid)
                End If

                'Vul de datarow met data van de antwoordklasse

                With antwoordAPK
                    dr("apkf_Kenteken") = .Kenteken
                    ' Merk, type and chassis number are blanked on every save, so an update also
                    ' clears values stored earlier.
                    dr("apkf_Automerk") = ""
                    dr("apkf_Autotype") = ""
                    dr("apkf_Chassisnr") = ""
                    dr("apkf_Meldkode") = .Meldcode
                    dr("apkf_Kilometerstand") = .Tellerstand
                    dr("apkf_eigenaar") = 0     'Hebben wij in deze antwoordklasse niet maar moet een waarde hebben
                    dr("apkf_Naam") = "" 'Hebben wij in deze antwoordklasse niet maar moet een waarde hebben
                    ' Each date or time from the answer is passed to FixSQLDateString with the
                    ' pattern for its column: dd-MM-yyyy for dates and HH:mm for times.
                    ' apkf_WachtenTot receives the end of the quarantine time as HH:mm.
                    dr("apkf_Afmelddatum") = FixSQLDateString(antwoordAPK.MeldingsdatumKeuringsinstantie, "dd-MM-yyyy")
                    dr("apkf_Afmeldtijd") = FixSQLDateString(antwoordAPK.MeldingstijdKeuringsinstantie, "HH:mm")
                    dr("apkf_Vervaldatum") = FixSQLDateString(antwoordAPK.VervaldatumKeuring, "dd-MM-yyyy")
                    dr("apkf_WachtenTot") = FixSQLDateString(antwoordAPK.EindeQuarantaineTijd, "HH:mm")
                    ' WelSteekproef and GeenSteekproef are always stored as exact opposites of
                    ' .Steekproef.
                    dr("apkf_WelSteekproef") = .Steekproef
                    dr("apkf_GeenSteekproef") = Not .Steekproef
                    dr("apkf_Transaktiekode") = .TransactiecodeErkenning
                    dr("apkf_AfmeldStatus") = 0   'moet een default waarde hebben
                    dr("apkf_Keurmeesternr") = 0    'moet een default waarde hebben
                    dr("apkf_Pasnr") = .PasnummerKeurmeester
                    dr("apkf_KeurmeesterNaam") = "" 'Hebben wij in deze antwoordklasse niet maar moet een waarde hebben
                    dr("apkf_KInr") = .KINummerMelding
                    dr("apkf_Goedgekeurd") = True    'moet een default waarde hebben
                    dr("apkf_Formuliernr") = "" 'moet een default waarde hebben
                    dr("apkf_GoedgekeurdNaRep") = False        'moet een default waarde hebben
                    dr("apkf_Afgekeurd") = False    'moet een default waarde hebben

                    'variabelen voor AC zijn nog niet bekend bij antwoordklasse van de meldfunctie deze hebben dus default waarden gekregen
                    dr("apkf_AC1") = 0            'moet een default waarde hebben
                    dr("apkf_AC2") = 0            'moet een default waarde hebben
                    dr("apkf_AC3") = 0            'moet een default waarde hebben
                    dr("apkf_AC4") = 0            'moet een default waarde hebben
                    dr("apkf_AC5") = 0            'moet een default waarde hebben
                    dr("apkf_OmsAC1") = ""          'moet een default waarde hebben
                    dr("apkf_OmsAC2") = ""          'moet een default waarde hebben
                    dr("apkf_OmsAC3") = ""          'moet een default waarde hebben
                    dr("apkf_OmsAC4") = ""          'moet een default waarde hebben
                    dr("apkf_OmsAC5") = ""          'moet een default waarde hebben

                    'variabelen voor apkrap kode zijn nog niet bekend bij antwoordklasse van de meldfunctie deze hebben dus default waarden gekregen
                    dr("apkf_Repkode1") = ""      'moet een default waarde hebben
                    dr("apkf_Repkode2") = ""      'moet een default waarde hebben
                    dr("apkf_Repkode3") = ""      'moet een default waarde hebben
                    dr("apkf_Repkode4") = ""      'moet een default waarde hebben
                    dr("apkf_Repkode5") = ""      'moet een default waarde hebben
                    dr("apkf_Repkode6") = ""      'moet een default waarde hebben
                    dr("apkf_Repkode7") = ""      'moet een default waarde hebben
                    dr("apkf_Repkode8") = ""      'moet een default waarde hebben
                    dr("apkf_Repkode9") = ""      'moet een default waarde hebben
                    dr("apkf_Repkode10") = ""      'moet een default waarde hebben
                    dr("apkf_Repkode11") = ""      'moet een default waarde hebben
                    dr("apkf_Repkode12") = ""      'moet een default waarde hebben


                    dr("apkf_Referentie") = ""    'moet een default waarde hebben
                    'Toevoegen van de PDF
                    If antwoordAPKFormulier IsNot Nothing Then
                        ' With a report the PDF column gets APKrapport. Without one it is set to
                        ' DBNull, which on an update also clears a PDF stored earlier.
                        dr("apkf_PDF") = antwoordAPKFormulier.APKrapport
                    Else
                        dr("apkf_PDF") = DBNull.Value
                    End If

                End With

                ' NewRow does not attach the row, so Rows.Count is still 0 on the insert path and
                ' the row is added here. On the update path the row is already in the table.
                If tbl.Rows.Count = 0 Then tbl.Rows.Add(dr)
                ' Update is called once, after all columns are set, on both the insert and the
                ' update path.
                eds.Update()

                tbl = Nothing

            End If

        End Using
        ' The ID is returned even when eds was Nothing and no row was written.
        Return idnew

    End Function

#End Region

End Class
