Imports Prinevia.EasyWork.Business
Imports Prinevia.EasyWork.Core.Enums
''' <summary>
''' Result of a price lookup. It carries the candidate agreement (Afspraak), volume (Staffel) and
''' promotion (Actie) terms, records in Kortingscode which of them won, and holds the outcome fields
''' that BerekenKorting fills from the winner.
''' </summary>
Public Class EwKorting
    ''' <summary>
    ''' Selects which pair of Afspraak, Staffel or Actie fields BerekenKorting turns into the net
    ''' price; Geen or any other value means the gross price is used unchanged.
    ''' </summary>
    Private m_Kortingscode As EwKortingSoort
    ''' <summary>
    ''' In each IsKorting/KortingOfPrijs pair, True means the value is a discount percentage off the
    ''' gross price and False means the value is the net price itself.
    ''' </summary>
    Private m_AfspraakIsKorting As Boolean
    Private m_AfspraakKortingOfPrijs As Double
    Private m_StaffelIsKorting As Boolean
    Private m_StaffelKortingOfPrijs As Double
    Private m_ActieIsKorting As Boolean
    Private m_ActieKortingOfPrijs As Double
    ''' <summary>
    ''' These and the next three fields are outputs written by BerekenKorting from the winning pair;
    ''' KortingOfPrijs is not written when no pair won.
    ''' </summary>
    Private m_KortingOfPrijs As Double
    Private m_IsKorting As Boolean
    Private m_berekendeNettoPrijs As Double
    Private m_kortingsPercentage As Double
    Public Property KortingOfPrijs As Double
        Get
            Return (m_KortingOfPrijs)
        End Get
        Set(value As Double)
            m_KortingOfPrijs = value
        End Set
    End Property
    Public Property IsKorting As Boolean
        Get
            Return (m_IsKorting)
        End Get
        Set(value As Boolean)
            m_IsKorting = value
        End Set
    End Property
    Public Property Kortingscode As EwKortingSoort
        Get
            Return (m_Kortingscode)
        End Get
        Set(value As EwKortingSoort)
            m_Kortingscode = value
        End Set
    End Property
    Public Property AfspraakIsKorting As Boolean
        Get
            Return (m_AfspraakIsKorting)
        End Get
        Set(value As Boolean)
            m_AfspraakIsKorting = value
        End Set
    End Property
    Public Property AfspraakKortingOfPrijs As Double
        Get
            Return (m_AfspraakKortingOfPrijs)
        End Get
        Set(value As Double)
            m_AfspraakKortingOfPrijs = value
        End Set
    End Property
    Public Property StaffelIsKorting As Boolean
        Get
            Return (m_StaffelIsKorting)
        End Get
        Set(value As Boolean)
            m_StaffelIsKorting = value
        End Set
    End Property
    Public Property StaffelKortingOfPrijs As Double
        Get
            Return (m_StaffelKortingOfPrijs)
        End Get
        Set(value As Double)
            m_StaffelKortingOfPrijs = value
        End Set
    End Property
    Public Property ActieIsKorting As Boolean
        Get
            Return (m_ActieIsKorting)
        End Get
        Set(value As Boolean)
            m_ActieIsKorting = value
        End Set
    End Property
    Public Property ActieKortingOfPrijs As Double
        Get
            Return (m_ActieKortingOfPrijs)
        End Get
        Set(value As Double)
            m_ActieKortingOfPrijs = value
        End Set
    End Property

    Public Property BerekendeNettoPrijs As Double
        Get
            Return (m_berekendeNettoPrijs)
        End Get
        Set(value As Double)
            m_berekendeNettoPrijs = value
        End Set
    End Property
    Public Property KortingsPercentage As Double
        Get
            Return (m_kortingsPercentage)
        End Get
        Set(value As Double)
            m_kortingsPercentage = value
        End Set
    End Property
    ''' <summary>
    ''' Passes -1 as eigenFiliaalnummer; that value only reaches the stock lookup for internal
    ''' orders priced on average purchase price.
    ''' </summary>
    Public Shared Function GetKorting(
        connectionString As String,
        klantsoort As Integer,
        klantnummer As Integer,
        internArtikelnummer As Integer,
        artikelgroep As Integer,
        popcode As String,
        brutoprijs As Double,
        aantal As Integer,
        soortOrder As EwSoortOrder,
        prijseenheid As Integer,
        filiaalnummer As Integer) As EwKorting

        Return GetKorting(connectionString, klantsoort, klantnummer, internArtikelnummer, artikelgroep, popcode, brutoprijs, aantal, soortOrder, prijseenheid, filiaalnummer, -1)
    End Function
    ''' <summary>
    ''' Builds the price result in two stages. Internal orders may be priced directly from purchase
    ''' cost; otherwise today's customer agreement, volume scale and promotion each become a
    ''' candidate price. The cheapest candidate is recorded in Kortingscode before BerekenKorting
    ''' fills the net price.
    ''' </summary>
    Public Shared Function GetKorting(
        connectionString As String,
        klantsoort As Integer,
        klantnummer As Integer,
        internArtikelnummer As Integer,
        artikelgroep As Integer,
        popcode As String,
        brutoprijs As Double,
        aantal As Integer,
        soortOrder As EwSoortOrder,
        prijseenheid As Integer,
        filiaalnummer As Integer,
        eigenFiliaalnummer As Integer) As EwKorting

        Dim retVal As EwKorting
        Dim korting As New EwKorting

        ' The first settings row decides, through fin_IntBasisprijs, how internal orders are
        ' priced, and supplies the markup fin_IntOpslagPerc.
        Dim dtAtpFin As DataRow = DboAtpfinRow.GetFirstRow(connectionString)
        Dim intBasisprijs As Integer = dtAtpFin("fin_IntBasisprijs")

        ' 20221024: bij inkooporder met basisprijs inkoop geeft code 272I in ordertaal, tenminste voor de ogenschijnlijk onduidelijke registratie. Deze is al niet meer beschikbaar bij nieuwe order  tov de oude order module
        Dim kortingsVorm As EwKortingsvorm = EwKortingsvorm.VastePrijs
        ' Only basisprijs 1 and 2 return early; 0 and any other value fall through to the normal
        ' agreement, scale and promotion logic.
        If soortOrder = EwSoortOrder.Intern Then
            Dim gemiddeldeInkooppprijs As Double
            Dim avrow As DboArtikelVrrdGegRow

            Dim arrow As DataRow

            Select Case intBasisprijs

                Case 0 ' vaste prijs

                Case 1 ' gemiddelde inkoopprijs

                    avrow = DboArtikelVrrdGegRow.GetArtikelVoorraadgegevens(connectionString, internArtikelnummer, eigenFiliaalnummer)
                    If avrow Is Nothing Then
                        Throw New Exception("Fout in de database, de voorraadgegevens van een artikel konden niet gevonden worden")
                    Else
                        gemiddeldeInkooppprijs = EigenVal(avrow.avr_GemiddeldeInkoopPrijs)
                        ' A price unit below 1 is treated as 1, so the price is never multiplied
                        ' by zero or a negative number.
                        If (prijseenheid < 1) Then prijseenheid = 1
                        korting.AfspraakIsKorting = False
                        korting.Kortingscode = EwKortingSoort.Afspraak
                        ' Fixed price = average purchase price × price unit × (100 + markup)/100,
                        ' rounded to 2 decimals; e.g. 2.50 × 10 × 120/100 = 30.00.
                        korting.AfspraakKortingOfPrijs = EigenRound(gemiddeldeInkooppprijs * prijseenheid * (100 + EigenVal(dtAtpFin("fin_IntOpslagPerc"))) / 100, 2)
                    End If


                    korting.AfspraakIsKorting = False
                    retVal = BerekenKorting(korting, brutoprijs)
                    Return (retVal)
                Case 2 ' Laatste inkoopprijs
                    arrow = DboArtikelInkoop.GetByArtikelNr(connectionString, internArtikelnummer)
                    If arrow Is Nothing Then
                        Throw New Exception("Fout in de database, de voorraadgegevens van een artikel konden niet gevonden worden")
                    End If
                    Dim valuta As String = arrow("arti_Valuta").ToString()
                    Dim koers As Double = DboValuta.GetKoers(connectionString, valuta)
                    If (prijseenheid < 1) Then prijseenheid = 1
                    ' The purchase price is converted with the currency rate and divided by the
                    ' price unit before the trade discount, then multiplied back by the unit with
                    ' the markup. E.g. 100 at rate 1 and unit 10 gives 10.00; 5% trade discount
                    ' gives 9.50; a 20% markup gives 9.50 × 10 × 1.2 = 114.00.
                    Dim inkoopprijs2 = EigenRound(EigenVal(arrow("arti_InkoopPrijs")) * koers / prijseenheid, 2)
                    inkoopprijs2 = EigenRound(inkoopprijs2 * (100 - EigenVal(arrow("arti_InkoopHandelskorting"))) / 100, 2)
                    korting.Kortingscode = EwKortingSoort.Afspraak
                    korting.AfspraakKortingOfPrijs = EigenRound(inkoopprijs2 * prijseenheid * (100 + EigenVal(dtAtpFin("fin_IntOpslagPerc"))) / 100, 2)
                    korting.AfspraakIsKorting = False
                    retVal = BerekenKorting(korting, brutoprijs)
                    Return (retVal)
            End Select
        End If

        Dim intLen As Integer = 0 'indien een korting dan verwijst deze naar het aantal cijfers dat overeen komt met de behaalde Popcode
        Dim vkk_uitvoering As Integer = 0
        Dim isKorting As Boolean = False

        Dim afspraakKortingOfPrijs As Double = 0
        Dim nettoprijsIsBekend As Boolean = False
        Dim dtKortVerkKond As DataTable = Nothing

        ' Agreement rows are searched from most to least specific: customer and article, customer
        ' and group, customer type and article, then customer type and group. Each later query
        ' runs only when the earlier ones gave no rows, and a number of 0 or less skips a query.
        If klantnummer > 0 And internArtikelnummer > 0 Then
            dtKortVerkKond = DboKortVerkKond.GetByKlantnrAndArtikelnr(connectionString, klantnummer, internArtikelnummer)
        End If

        If (dtKortVerkKond Is Nothing OrElse dtKortVerkKond.Rows.Count = 0) And klantnummer > 0 And artikelgroep > 0 Then
            dtKortVerkKond = DboKortVerkKond.GetByKlantnrAndArtikelgroep(connectionString, klantnummer, artikelgroep)
        End If

        If (dtKortVerkKond Is Nothing OrElse dtKortVerkKond.Rows.Count = 0) And klantsoort > 0 And internArtikelnummer > 0 Then
            dtKortVerkKond = DboKortVerkKond.GetByKlantsoortAndArtikelnr(connectionString, klantsoort, internArtikelnummer)
        End If

        ' This last query runs without checks, so it is also tried with a zero customer type or
        ' group.
        If (dtKortVerkKond Is Nothing OrElse dtKortVerkKond.Rows.Count = 0) Then
            dtKortVerkKond = DboKortVerkKond.GetByKlantsoortAndArtikelgroep(connectionString, klantsoort, artikelgroep)
        End If

        If dtKortVerkKond IsNot Nothing Then
            For Each kvrow As DataRow In dtKortVerkKond.Rows
                ' The first row alone sets vkk_uitvoering: 1 is customer group-level (article
                ' number 0), 2 is customer article-specific, 3 and 4 are the same for customer
                ' type, and -1 means neither matches. Later rows are only used by the group-level
                ' search below.
                If vkk_uitvoering = 0 Then

                    Dim vkkKlantnr As Integer = EigenVal(kvrow("vkk_Klantnr"))
                    Dim vkkKlantsoort As Integer = EigenVal(kvrow("vkk_Klantsoort"))
                    Dim vkkArtikelgroep As Integer = EigenVal(kvrow("vkk_Artikelgroep"))

                    If CInt(kvrow("vkk_Klantnr")) = klantnummer Then
                        If CInt(kvrow("vkk_InternArtikelnr")) = 0 Then
                            vkk_uitvoering = 1
                        Else
                            vkk_uitvoering = 2
                            kortingsVorm = kvrow("vkk_IsKorting")
                            ' Only Kortingspercentage counts as a discount; fixed price and markup
                            ' on purchase both leave isKorting False.
                            isKorting = IIf(kortingsVorm = EwKortingsvorm.Kortingspercentage, True, False)
                            If kortingsVorm = EwKortingsvorm.OpslagpercentageOpInkoop Then
                                ' With markup on purchase, vkk_PrijsOfKorting is the markup
                                ' percentage and the price comes from the purchase data; the price
                                ' counts as known only if a positive purchase price was found.
                                nettoprijsIsBekend = GetNettoprijsMetOpslag(connectionString, internArtikelnummer, kvrow("vkk_PrijsOfKorting"), afspraakKortingOfPrijs)
                            Else
                                afspraakKortingOfPrijs = kvrow("vkk_PrijsOfKorting")
                                nettoprijsIsBekend = True
                            End If

                        End If
                    ElseIf CInt(kvrow("vkk_Klantsoort")) = klantsoort Then
                        If CInt(kvrow("vkk_InternArtikelnr")) = 0 Then
                            vkk_uitvoering = 3
                        Else
                            vkk_uitvoering = 4
                            kortingsVorm = kvrow("vkk_IsKorting")
                            isKorting = IIf(kortingsVorm = EwKortingsvorm.Kortingspercentage, True, False)
                            If kortingsVorm = EwKortingsvorm.OpslagpercentageOpInkoop Then
                                nettoprijsIsBekend = GetNettoprijsMetOpslag(connectionString, internArtikelnummer, kvrow("vkk_PrijsOfKorting"), afspraakKortingOfPrijs)
                            Else
                                afspraakKortingOfPrijs = kvrow("vkk_PrijsOfKorting")
                                nettoprijsIsBekend = True
                            End If

                        End If
                    Else
                        vkk_uitvoering = -1
                        nettoprijsIsBekend = False
                    End If
                End If
                ' For group-level agreements, rows are tried in order until a price is known. A
                ' row without popcode applies as it is; a row with popcode applies only when the
                ' order's popcode starts with it.
                If Not nettoprijsIsBekend And (vkk_uitvoering = 1 Or vkk_uitvoering = 3) Then ' en 3 markeren een korting op prijs enz. (en uitvoering =2 of 4 prijs op artikel enz.)

                    If kvrow("vkk_Popcode").ToString.Trim.Length = 0 Then
                        kortingsVorm = kvrow("vkk_IsKorting")
                        isKorting = IIf(kortingsVorm = EwKortingsvorm.Kortingspercentage, True, False)
                        If kortingsVorm = EwKortingsvorm.OpslagpercentageOpInkoop Then
                            nettoprijsIsBekend = GetNettoprijsMetOpslag(connectionString, internArtikelnummer, kvrow("vkk_PrijsOfKorting"), afspraakKortingOfPrijs)
                        Else
                            afspraakKortingOfPrijs = kvrow("vkk_PrijsOfKorting")
                            nettoprijsIsBekend = True
                        End If

                    ElseIf vkk_uitvoering = 1 Then
                        ' A popcode row whose customer or group differs from the order ends the
                        ' search.
                        If Not (CInt(kvrow("vkk_Klantnr")) = klantnummer And CInt(kvrow("vkk_Artikelgroep")) = artikelgroep) Then
                            Exit For
                        End If
                        ' Case-insensitive prefix test on the trimmed order popcode; e.g. order
                        ' popcode "ab12" matches row "AB" but not "AC". The first matching row
                        ' ends the loop.
                        If popcode.Trim.ToUpper.StartsWith(CStr(kvrow("vkk_Popcode").ToString.ToUpper)) AndAlso intLen < kvrow("vkk_Popcode").ToString.Length Then
                            intLen = kvrow("vkk_Popcode").ToString.Length
                            kortingsVorm = kvrow("vkk_IsKorting")
                            isKorting = IIf(kortingsVorm = EwKortingsvorm.Kortingspercentage, True, False)
                            If kortingsVorm = EwKortingsvorm.OpslagpercentageOpInkoop Then
                                nettoprijsIsBekend = GetNettoprijsMetOpslag(connectionString, internArtikelnummer, kvrow("vkk_PrijsOfKorting"), afspraakKortingOfPrijs)
                                ' The loop ends here even when no purchase price was found, which
                                ' leaves the price unknown.
                                Exit For ' er is voor deze klant een artikel opslag...
                            End If
                            afspraakKortingOfPrijs = kvrow("vkk_PrijsOfKorting")
                            nettoprijsIsBekend = True
                            Exit For
                        End If

                    ElseIf vkk_uitvoering = 3 Then
                        If Not (CInt(kvrow("vkk_Klantsoort")) = klantsoort And CInt(kvrow("vkk_Artikelgroep")) = artikelgroep) Then
                            Exit For
                        End If
                        If popcode.Trim.ToUpper.StartsWith(CStr(kvrow("vkk_Popcode").ToString.ToUpper)) AndAlso intLen < kvrow("vkk_Popcode").ToString.Length Then
                            intLen = kvrow("vkk_Popcode").ToString.Length
                            kortingsVorm = kvrow("vkk_IsKorting")
                            isKorting = IIf(kortingsVorm = EwKortingsvorm.Kortingspercentage, True, False)
                            If kortingsVorm = EwKortingsvorm.OpslagpercentageOpInkoop Then
                                nettoprijsIsBekend = GetNettoprijsMetOpslag(connectionString, internArtikelnummer, kvrow("vkk_PrijsOfKorting"), afspraakKortingOfPrijs)
                                Exit For ' er is voor deze klant een artikel opslag...
                            End If
                            afspraakKortingOfPrijs = kvrow("vkk_PrijsOfKorting")
                            nettoprijsIsBekend = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        ' A popcode match with a form other than markup always counts as a known price.
        If intLen > 0 AndAlso kortingsVorm <> EwKortingsvorm.OpslagpercentageOpInkoop Then
            nettoprijsIsBekend = True
        End If
        ' Stored even when no agreement applies; Kortingscode decides later whether these values
        ' are used.
        korting.AfspraakIsKorting = isKorting
        korting.AfspraakKortingOfPrijs = afspraakKortingOfPrijs


        ' Scale lookup for today's date, article, customer, customer type and quantity; only the
        ' first returned row is used.
        Dim dtKortVerkStaffel As DataTable = DboKortVerkStaffel.GetByArtikelnrAndKlant(connectionString, Date.Now.Date, Date.Now.Date, internArtikelnummer, klantnummer, klantsoort, aantal)

        Dim staffelResultIsBekend As Boolean = False
        If dtKortVerkStaffel IsNot Nothing AndAlso dtKortVerkStaffel.Rows.Count > 0 Then
            staffelResultIsBekend = True
            Dim kvrowStfl As DataRow = dtKortVerkStaffel.Rows(0)
            korting.StaffelIsKorting = kvrowStfl("vkks_IsKorting")
            korting.StaffelKortingOfPrijs = EigenVal(kvrowStfl("vkks_PrijsOfKorting"))
        End If

        ' Promotions are looked up by article, group and customer type, not by customer number.
        Dim dtKortVerkActie As DataTable = DboKortVerkActie.GetByArtikelnrAndKlant(connectionString, Date.Now.Date, Date.Now.Date, internArtikelnummer, artikelgroep, klantsoort)

        Dim actieIsKorting As Boolean = False
        Dim actieIsKortingOfPrijs As Double = 0
        Dim actiePrijsOfKorting As Double = 0
        Dim culprijs As Double = 0
        Dim actieResultIsBekend As Boolean = False
        Dim nieuwePrijs As Double = 0
        If dtKortVerkActie IsNot Nothing AndAlso dtKortVerkActie.Rows.Count > 0 Then
            For Each kvrowActie As DataRow In dtKortVerkActie.Rows
                Dim vkka_IsKorting As Boolean = kvrowActie("vkka_IsKorting")
                actiePrijsOfKorting = EigenVal(kvrowActie("vkka_PrijsOfKorting"))

                If vkka_IsKorting Then
                    nieuwePrijs = EigenRound(brutoprijs * (100 - actiePrijsOfKorting) / 100, 2)
                Else
                    nieuwePrijs = actiePrijsOfKorting
                End If
                ' The first row seeds the running lowest price, so the comparison below always has
                ' a baseline.
                If Not actieResultIsBekend Then
                    culprijs = nieuwePrijs
                    actieResultIsBekend = True
                End If

                ' Keeps the lowest promotion price; because of <=, a later row with an equal price
                ' replaces an earlier one. E.g. at gross 20.00, a 10% row gives 18.00, and a fixed
                ' 17.50 row then wins.
                If nieuwePrijs <= culprijs Then
                    culprijs = nieuwePrijs
                    actieIsKorting = kvrowActie("vkka_IsKorting")
                    actieIsKortingOfPrijs = EigenVal(kvrowActie("vkka_PrijsOfKorting"))
                End If
            Next
        End If
        korting.ActieIsKorting = actieIsKorting
        korting.ActieKortingOfPrijs = actieIsKortingOfPrijs

        ' planairePrijs starts at gross, and each source in turn replaces it only when strictly
        ' cheaper; nettoKortingOfPrijs records the winner (-1 none, 0 agreement, 1 scale, 2
        ' promotion). E.g. gross 20, agreement 10% = 18, scale 17, promotion 17: the scale wins
        ' because the promotion is not lower.
        Dim planairePrijs As Double = 0
        Dim nettoKortingOfPrijs As Integer = -1
        nieuwePrijs = 0

        planairePrijs = brutoprijs
        If nettoprijsIsBekend Then
            ' A customer article fixed price (uitvoering 2 only) or a markup price is taken even
            ' when it is above the gross price.
            If ((vkk_uitvoering = 2 And Not isKorting) OrElse kortingsVorm = EwKortingsvorm.OpslagpercentageOpInkoop) Then
                planairePrijs = afspraakKortingOfPrijs
                nettoKortingOfPrijs = 0
            Else
                If isKorting Then
                    nieuwePrijs = EigenRound(brutoprijs * (100 - afspraakKortingOfPrijs) / 100, 2)
                Else
                    nieuwePrijs = afspraakKortingOfPrijs
                End If
                If planairePrijs > nieuwePrijs Then
                    planairePrijs = nieuwePrijs
                    nettoKortingOfPrijs = 0
                End If
            End If
        End If

        If staffelResultIsBekend Then
            If korting.StaffelIsKorting Then
                nieuwePrijs = EigenRound(brutoprijs * (100 - korting.StaffelKortingOfPrijs) / 100, 2)
            Else
                nieuwePrijs = korting.StaffelKortingOfPrijs
            End If
            If planairePrijs > nieuwePrijs Then
                planairePrijs = nieuwePrijs
                nettoKortingOfPrijs = 1
            End If
        End If

        If actieResultIsBekend AndAlso planairePrijs > culprijs Then
            planairePrijs = culprijs
            nettoKortingOfPrijs = 2
        End If
        ' Maps the winner to the code that BerekenKorting reads.
        Select Case nettoKortingOfPrijs
            Case -1
                korting.Kortingscode = EwKortingSoort.Geen
            Case 0
                korting.Kortingscode = EwKortingSoort.Afspraak
            Case 1
                korting.Kortingscode = EwKortingSoort.Staffel
            Case 2
                korting.Kortingscode = EwKortingSoort.Actie
        End Select
        retVal = BerekenKorting(korting, brutoprijs)
        Return (retVal)

    End Function

    ''' <summary>
    ''' Computes purchase price less trade discount plus the given markup, unrounded and without
    ''' currency rate or price unit; e.g. 10 with 5% and 20% gives 9.5 × 1.2 = 11.4. Returns False
    ''' and leaves nettoprijsMetOpslag untouched when the article number is 0 or less, no row is
    ''' returned or the price is not positive.
    ''' </summary>
    Private Shared Function GetNettoprijsMetOpslag(connectionString As String, internArtikelnr As Integer, opslagPercentage As Double, ByRef nettoprijsMetOpslag As Double) As Boolean
        Dim nettoprijsMetOpslagIsBekend = False


        If internArtikelnr > 0 Then
            Dim inkoopRow As DataRow = DboArtikelInkoop.GetNettoprijsMetKorting(connectionString, internArtikelnr)
            If inkoopRow IsNot Nothing Then
                Dim artiInkoopPrijs As Double = FixDBNullDouble(inkoopRow("arti_InkoopPrijs"), 0)
                Dim artiInkoopHandelsKorting As Double = FixDBNullDouble(inkoopRow("arti_InkoopHandelsKorting"), 0)
                If artiInkoopPrijs > 0 Then
                    nettoprijsMetOpslag = (artiInkoopPrijs * (100 - artiInkoopHandelsKorting) / 100) * (100 + opslagPercentage) / 100
                    nettoprijsMetOpslagIsBekend = True
                End If
            End If
            inkoopRow = Nothing
        End If


        Return nettoprijsMetOpslagIsBekend
    End Function
    ''' <summary>
    ''' Fills the outcome fields on the same instance that was passed in and returns it, so the
    ''' caller's object is changed.
    ''' </summary>
    Private Shared Function BerekenKorting(input As EwKorting, brutoprijs As Double) As EwKorting
        Dim retVal As EwKorting
        Dim kortingOfPrijs As Double = 0
        Dim isKorting As Boolean
        Dim korting As EwKorting = input
        Select Case input.Kortingscode
            Case EwKortingSoort.Actie
                kortingOfPrijs = input.ActieKortingOfPrijs
                isKorting = input.ActieIsKorting
            Case EwKortingSoort.Afspraak
                kortingOfPrijs = input.AfspraakKortingOfPrijs
                isKorting = input.AfspraakIsKorting
            Case EwKortingSoort.Staffel
                kortingOfPrijs = input.StaffelKortingOfPrijs
                isKorting = input.StaffelIsKorting
            ' No winner: the net price equals the gross price, with 0 percent.
            Case EwKortingSoort.Geen
                korting.BerekendeNettoPrijs = brutoprijs
                korting.KortingsPercentage = 0
                korting.IsKorting = False
                retVal = korting
                Return (retVal)
            Case Else
                korting.BerekendeNettoPrijs = brutoprijs
                korting.KortingsPercentage = 0
                korting.IsKorting = False
                retVal = korting
                Return (retVal)
        End Select
        ' Percentage: net = gross × (100 − p)/100, unrounded, so 20 at 15% gives 17. Fixed price:
        ' net is the value itself and the percentage is 0.
        If isKorting Then
            korting.BerekendeNettoPrijs = brutoprijs * ((100 - kortingOfPrijs) / 100)
            korting.KortingsPercentage = kortingOfPrijs
            korting.KortingOfPrijs = kortingOfPrijs
            korting.IsKorting = isKorting
        Else
            korting.BerekendeNettoPrijs = kortingOfPrijs
            korting.KortingsPercentage = 0
            korting.KortingOfPrijs = kortingOfPrijs
            korting.IsKorting = isKorting
        End If
        retVal = korting
        Return (retVal)
    End Function


End Class
