' Looks up, updates and creates article records while importing supplier data, working on
' ArtikelStam, ArtikelInkoop, the supplier-group mapping in RaiArtGroepLev and per-branch stock
' data through the ExtDbContext held in _DbContext. The two ArtikelAanwezig overloads run a series
' of ever looser queries and stop at the first one that finds rows. That tier fills a list of
' loaded articles and an exact-match flag. ArtikelBijwerken and ArtikelAanmaken each open their
' own connection with a transaction, so the article row, its purchase row and, on creation, the
' stock rows are saved or rolled back together. Where a choice is left to the user, ShowMessageBox
' is raised and the handler writes the answer back by reference. The context must be set through
' the constructor or DbContext before any method is called.
Imports Prinevia.QuickORM
Imports Prinevia.EasyWork.Core.Enums
Imports Prinevia.Generic
Imports Prinevia.GenericResources
Imports System.Windows.Forms

Public Class EwArtikelImport

    ''' <summary>
    ''' Raised by ArtikelBijwerken when the caller asked to be consulted about taking over the
    ''' description or the sales price; a handler sets result, and Yes or Ok counts as consent. With
    ''' no handler attached the result keeps its preset Abort, which is treated as a refusal.
    ''' </summary>
    Public Event ShowMessageBox(message As String, ByRef result As MsgBoxResult)

    ''' <summary>
    ''' Shared by every method; the update and create methods only read its ConnectionString to open
    ''' their own transactional connection, while the lookups query through it directly.
    ''' </summary>
    Private _DbContext As ExtDbContext
    ''' <summary>
    ''' Tries four tiers in turn: the supplier's unique article number, then the article number plus
    ''' the numeric supplier group, then the group mapped to an internal group, and finally the bare
    ''' article number. The first tier that returns rows fills artikelen with one loaded article per
    ''' row and returns True. exacteMatch becomes True only when that tier found exactly one row.
    ''' When nothing matches, exacteMatch is left as the caller passed it and False is returned.
    ''' </summary>
    Public Function ArtikelAanwezig(artikelnr As String, uniekArtikelnrLeverancier As String, leveranciernr As Integer, artikelgroepLeverancier As String, ByRef exacteMatch As Boolean, ByRef artikelen As List(Of DboArtikelStamRow)) As Boolean

        ' A fresh list is assigned before any query, so the caller never sees a stale list even
        ' when the result is False.
        artikelen = New List(Of DboArtikelStamRow)

        Try
            Dim row As DataRow = Nothing

            ' Tier one runs only when uniekArtikelnrLeverancier holds a non-blank value; otherwise
            ' control falls through to the group-based tiers.
            If Not String.IsNullOrEmpty(uniekArtikelnrLeverancier) AndAlso Not String.IsNullOrWhiteSpace(uniekArtikelnrLeverancier) Then
                Dim cmd = New ExtSqlCommand("SELECT * FROM ArtikelInkoop WHERE " _
                                            & "(arti_Levnr = @Levnr) AND (arti_ArtikelnrLev = @ArtikelnrLev)")
                cmd.AddSqlParameter("Levnr", leveranciernr)
                cmd.AddSqlParameter("ArtikelnrLev", uniekArtikelnrLeverancier)
                ' Both the supplier number and the supplier's article number must match, so equal
                ' article numbers from different suppliers do not collide.
                Dim _Rows = _DbContext.GetDataTable(cmd)
                If _Rows IsNot Nothing AndAlso _Rows.Rows.Count > 0 Then
                    ' Example: two ArtikelInkoop rows for supplier 12 with the same number give
                    ' exacteMatch False but still return True with both articles.
                    exacteMatch = _Rows.Rows.Count = 1

                    For Each row In _Rows.Rows
                        ' Each purchase row carries the internal article number, which is used to
                        ' load the full article; FixDBNullInt is given 0 as the fallback value.
                        artikelen.Add(DboArtikelStamRow.GetArtikel(_DbContext.ConnectionString, FixDBNullInt(row("arti_internartikelnr"), 0)))
                    Next
                    Return True
                End If
            End If

            ' Tier two needs a numeric supplier group because the value goes through CInt into an
            ' integer parameter; a group such as "A1" skips straight to the mapping lookup. This
            ' tier matches arti_ArtikelnrLev against artikelnr rather than against the unique
            ' supplier number.
            If Not String.IsNullOrEmpty(artikelgroepLeverancier) AndAlso Not String.IsNullOrWhiteSpace(artikelgroepLeverancier) AndAlso IsNumeric(artikelgroepLeverancier) Then
                Dim cmd = New ExtSqlCommand("SELECT * FROM ArtikelInkoop WHERE " _
                                            & "(arti_Levnr = @Levnr) AND (arti_ArtikelnrLev = @ArtikelnrLev) AND (arti_ArtikelgroepLev = @ArtikelgroepLev)")
                cmd.AddSqlParameter("Levnr", leveranciernr)
                cmd.AddSqlParameter("ArtikelnrLev", artikelnr)
                cmd.AddSqlParameter("ArtikelgroepLev", CInt(artikelgroepLeverancier))
                Dim _Rows = _DbContext.GetDataTable(cmd)
                If _Rows IsNot Nothing AndAlso _Rows.Rows.Count > 0 Then
                    exacteMatch = _Rows.Rows.Count = 1

                    For Each row In _Rows.Rows
                        artikelen.Add(DboArtikelStamRow.GetArtikel(_DbContext.ConnectionString, FixDBNullInt(row("arti_internartikelnr"), 0)))
                    Next
                    Return True
                End If
            End If

            ' Zoeken op artikelgroep van de leverancier geconverteerd naar artikelgroep van ons
            Dim rowLevgr As DataRow = Nothing
            ' Tier three translates the supplier's group to an internal group via RaiArtGroepLev;
            ' only the first matching mapping row is used, even when several exist.
            Dim cmd2 = New ExtSqlCommand("SELECT * FROM RaiArtGroepLev WHERE " _
                                        & "(agl_Leverancier = @Levnr) AND (agl_ArtgroepLev = @Artgroeplev)")
            cmd2.AddSqlParameter("Levnr", leveranciernr)
            ' Here the group is passed as the raw string, so this tier still runs when the group
            ' was empty or not numeric.
            cmd2.AddSqlParameter("Artgroeplev", artikelgroepLeverancier)
            rowLevgr = _DbContext.GetFirstDataRow(cmd2)

            If rowLevgr IsNot Nothing Then
                cmd2 = New ExtSqlCommand("select * from artikelstam where art_Artikelnr = @Artnr " _
                                        & "AND art_Artikelgroep = @ArtGroepnr")
                cmd2.AddSqlParameter("Artnr", artikelnr)
                ' FixDBNullInt is given -1 as the fallback for the mapped group, and that value is
                ' then used as the group to match.
                cmd2.AddSqlParameter("ArtGroepnr", FixDBNullInt(rowLevgr("agl_Artgroep"), -1))
                Dim _Rows = _DbContext.GetDataTable(cmd2)
                If _Rows IsNot Nothing AndAlso _Rows.Rows.Count > 0 Then
                    exacteMatch = _Rows.Rows.Count = 1
                    For Each row In _Rows.Rows
                        artikelen.Add(DboArtikelStamRow.GetArtikel(_DbContext.ConnectionString, FixDBNullInt(row("art_internartikelnr"), 0)))
                    Next
                    Return True
                End If
            End If


            ' Alleen zoeken op artikelnummer
            cmd2 = New ExtSqlCommand("select * from artikelstam where art_Artikelnr = @Artnr")
            ' Tier four ignores supplier and group and matches the article number alone; any hit
            ' is reported as not exact, even a single row.
            cmd2.AddSqlParameter("Artnr", artikelnr)
            Dim _Rows2 = _DbContext.GetDataTable(cmd2)
            If _Rows2 IsNot Nothing AndAlso _Rows2.Rows.Count > 0 Then
                exacteMatch = False
                For Each row In _Rows2.Rows
                    artikelen.Add(DboArtikelStamRow.GetArtikel(_DbContext.ConnectionString, FixDBNullInt(row("art_internartikelnr"), 0)))
                Next
                Return True
            End If
        Catch ex As Exception
            ' Exceptions from any query or article load propagate to the caller.
            Throw ex
        End Try

        ' Reached only when none of the four tiers found a row.
        Return False

    End Function

    ''' <summary>
    ''' Variant without a supplier number: it first tries a known internal article number, then maps
    ''' the supplier group through RaiArtGroepLev for any supplier, then falls back to the bare
    ''' article number. Only the internal-number tier can report an exact match. The default
    ''' internArtikelnr of -1, like 0, skips that first tier.
    ''' </summary>
    Public Function ArtikelAanwezig(artikelnr As String, artikelgroepLeverancier As String, ByRef exacteMatch As Boolean, ByRef artikelen As List(Of DboArtikelStamRow), Optional internArtikelnr As Integer = -1) As Boolean

        artikelen = New List(Of DboArtikelStamRow)

        Try
            Dim row As DataRow = Nothing

            ' Eerst kijken of het intern artikelnummer al bekend is
            If internArtikelnr > 0 Then
                ' With a positive internal number the query filters on art_InternArtikelnr, and
                ' exacteMatch follows the row count exactly as in the other overload.
                Dim cmd As New ExtSqlCommand("select * from artikelstam where art_InternArtikelnr = @Artnr")
                cmd.AddSqlParameter("Artnr", internArtikelnr)
                Dim _Rows = _DbContext.GetDataTable(cmd)
                If _Rows IsNot Nothing AndAlso _Rows.Rows.Count > 0 Then
                    exacteMatch = _Rows.Rows.Count = 1

                    For Each row In _Rows.Rows
                        artikelen.Add(DboArtikelStamRow.GetArtikel(_DbContext.ConnectionString, FixDBNullInt(row("art_internartikelnr"), 0)))
                    Next
                    Return True
                End If
            End If

            ' Zoeken op artikelgroep van de leverancier geconverteerd naar artikelgroep van ons
            Dim rowLevgr As DataRow = Nothing
            ' The mapping lookup filters only on the supplier group, so a group code used by
            ' several suppliers takes whichever mapping row comes first.
            Dim cmd2 = New ExtSqlCommand("SELECT * FROM RaiArtGroepLev WHERE " _
                                        & "(agl_ArtgroepLev = @Artgroeplev)")
            cmd2.AddSqlParameter("Artgroeplev", artikelgroepLeverancier)
            rowLevgr = _DbContext.GetFirstDataRow(cmd2)

            If rowLevgr IsNot Nothing Then
                cmd2 = New ExtSqlCommand("select * from artikelstam where art_Artikelnr = @Artnr " _
                                        & "AND art_Artikelgroep = @ArtGroepnr")
                cmd2.AddSqlParameter("Artnr", artikelnr)
                cmd2.AddSqlParameter("ArtGroepnr", FixDBNullInt(rowLevgr("agl_Artgroep"), -1))
                Dim _Rows = _DbContext.GetDataTable(cmd2)
                If _Rows IsNot Nothing AndAlso _Rows.Rows.Count > 0 Then
                    ' Unlike the other overload, a group match is never flagged exact here, even
                    ' when it returns a single row.
                    exacteMatch = False
                    For Each row In _Rows.Rows
                        artikelen.Add(DboArtikelStamRow.GetArtikel(_DbContext.ConnectionString, FixDBNullInt(row("art_internartikelnr"), 0)))
                    Next
                    Return True
                End If
            End If


            ' Alleen zoeken op artikelnummer
            cmd2 = New ExtSqlCommand("select * from artikelstam where art_Artikelnr = @Artnr")
            cmd2.AddSqlParameter("Artnr", artikelnr)
            Dim _Rows2 = _DbContext.GetDataTable(cmd2)
            If _Rows2 IsNot Nothing AndAlso _Rows2.Rows.Count > 0 Then
                exacteMatch = False
                For Each row In _Rows2.Rows
                    artikelen.Add(DboArtikelStamRow.GetArtikel(_DbContext.ConnectionString, FixDBNullInt(row("art_internartikelnr"), 0)))
                Next
                Return True
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return False
    End Function

    ''' <param name="internArtikelnrEW">Het interne artikelnummer</param>
    ''' <param name="leverancier">Het hoofdleveranciersnummer</param>
    ''' <param name="artikelnr">Het artikelnummer (eventueel afgekapt)</param>
    ''' <param name="artikelnrLeverancier">Het artikelnummer van de leverancier</param>
    ''' <param name="artikelOmschrijvingLeverancier">De omschrijving van het artikel van de leverancier</param>
    Public Sub ArtikelBijwerken(internArtikelnrEW As Integer, courantheidscode As String, leverancier As Integer, artikelnr As String,
                                artikelnrLeverancier As String, artikelOmschrijvingLeverancier As String, artikelgroepLeverancier As Integer,
                                inkoopprijs As Decimal, handelsKorting As Decimal, verkoopprijs As Decimal, inkoopEenheid As Double, verkoopEenheid As Double,
                                bestelEenheid As Double,
                                verpakkingsFactor As Double, statiegeldArtikel As Integer, statiegeldBedrag As Decimal,
                                verwijderingsbijdrageArtikel As Integer, verwijderingsbijdrageBedrag As Decimal,
                                OmschrijvingOvernemen As ImportActieOmschrijving, verkoopprijsOvernemen As ImportActiePrijzen)

        ' Updates an existing article and, when a purchase price is given, its purchase row for
        ' the given supplier, all in one transaction. A missing supplier article number falls back
        ' to artikelnr so that a purchase row still gets a number.
        If String.IsNullOrEmpty(artikelnrLeverancier) AndAlso Not String.IsNullOrEmpty(artikelnr) Then
            artikelnrLeverancier = artikelnr
        End If

        Dim rows As ExtDataSet = Nothing
        Dim rowsInkoop As ExtDataSet = Nothing
        ' With no context the method returns without touching anything.
        If _DbContext IsNot Nothing Then
            ' A dedicated connection per call lets the article update and the purchase update
            ' commit or roll back together; it is disposed in Finally on every path.
            Dim _conn = New ExtSqlConnection(_DbContext.ConnectionString)
            Try
                _conn.BeginTransaction()

                ' If no article row has this internal number, nothing is changed, but the empty
                ' transaction is still committed.
                Dim mycmd = ExtSqlCommand.CreateWithParams("SELECT * FROM ArtikelStam WHERE art_internArtikelnr = @p0", internArtikelnrEW)
                mycmd.Connection = _conn
                rows = mycmd.GetExtDataSet()
                If rows IsNot Nothing AndAlso rows.Rows.Count > 0 Then

                    ' The changes made through this wrapper are what rows.Update later writes
                    ' back.
                    Dim row = New DboArtikelStamRow(rows.Rows(0))

                    ' Turns the ask mode into a fixed decision before it is used; any answer other
                    ' than Yes or Ok becomes Niet_overnemen.
                    If OmschrijvingOvernemen = ImportActieOmschrijving.Vragen_voor_overnemen Then
                        Dim antwoord As MsgBoxResult = MsgBoxResult.Abort
                        RaiseEvent ShowMessageBox("Wilt u de omschrijving overnemen?", antwoord)
                        If antwoord = MsgBoxResult.Yes OrElse antwoord = MsgBoxResult.Ok Then
                            OmschrijvingOvernemen = ImportActieOmschrijving.Direct_overnemen
                        Else
                            OmschrijvingOvernemen = ImportActieOmschrijving.Niet_overnemen
                        End If
                    End If

                    If OmschrijvingOvernemen = ImportActieOmschrijving.Direct_overnemen Then
                        ' An empty or whitespace supplier description never overwrites the current
                        ' one; a kept description is trimmed and passed through MaxLength with 60.
                        If FixDBNullString(artikelOmschrijvingLeverancier, "").Trim <> "" Then
                            row.art_Omschrijving = MaxLength(FixDBNullString(artikelOmschrijvingLeverancier, "").Trim, 60)
                        End If
                    End If

                    ' The previous code is moved into the second-to-last field before it is
                    ' overwritten, so one earlier value is kept; a blank code leaves both fields
                    ' untouched.
                    If Not String.IsNullOrWhiteSpace(courantheidscode) Then
                        row.art_Kourantheidskode_Voorlaatste = row.art_Kourantheidskode
                        row.art_Kourantheidskode = courantheidscode
                    End If

                    ' Asked separately from the description, so the user can answer the two
                    ' questions differently.
                    If verkoopprijsOvernemen = ImportActiePrijzen.Vragen_voor_overnemen Then
                        Dim antwoord As MsgBoxResult = MsgBoxResult.Abort
                        RaiseEvent ShowMessageBox("Wilt u de prijs overnemen?", antwoord)
                        If antwoord = MsgBoxResult.Yes OrElse antwoord = MsgBoxResult.Ok Then
                            verkoopprijsOvernemen = ImportActiePrijzen.Direct_overnemen
                        Else
                            verkoopprijsOvernemen = ImportActiePrijzen.Niet_overnemen
                        End If
                    End If

                    ' The price is written only when it is positive and either the article allows
                    ' automatic sales-price updates or the decision is Direct_overnemen. Example:
                    ' with art_GeenAutUpdVerkoopprijs True and Niet_overnemen the old price stays,
                    ' while with Direct_overnemen a price of 12.50 replaces it. Both update dates
                    ' are set only when the price is taken.
                    If verkoopprijs > 0 And (Not row.art_GeenAutUpdVerkoopprijs OrElse verkoopprijsOvernemen = ImportActiePrijzen.Direct_overnemen) Then
                        row.art_Verkoopprijs = verkoopprijs
                        ' A non-positive sales unit keeps the existing price unit.
                        If verkoopEenheid > 0 Then
                            row.art_Prijseenheid = verkoopEenheid
                        End If
                        row.art_PrijsUpdateDatum = Now()
                        row.art_RaiUpdateDatum = Now()
                    End If

                    ' Deposit data is replaced only when both the linked article and the amount
                    ' are positive; otherwise the stored values stay and are not cleared.
                    If statiegeldArtikel > 0 AndAlso statiegeldBedrag > 0 Then
                        row.art_StatiegeldInternArtikelnr = statiegeldArtikel
                        row.art_StatieGeld = statiegeldBedrag
                    End If

                    If verwijderingsbijdrageArtikel > 0 AndAlso verwijderingsbijdrageBedrag > 0 Then
                        row.art_VerwbijdrInternArtikelnr = verwijderingsbijdrageArtikel
                        row.art_Verwbijdr = verwijderingsbijdrageBedrag
                    End If

                    ' The article row is saved before the purchase step so that both changes run
                    ' in the open transaction.
                    rows.Update()

                    ' The purchase row is touched only when a positive purchase price is supplied;
                    ' zero leaves ArtikelInkoop unchanged.
                    If inkoopprijs > 0 Then
                        ' Selects on internal article number and supplier; when several rows come
                        ' back, only the first is updated.
                        mycmd = mycmd.CreateWithParams("SELECT * FROM ArtikelInkoop WHERE arti_InternArtikelnr = @p0 AND arti_Levnr = @p1", internArtikelnrEW, leverancier)
                        mycmd.Connection = _conn
                        rowsInkoop = mycmd.GetExtDataSet()
                        If rowsInkoop IsNot Nothing Then
                            If rowsInkoop.Rows.Count > 0 Then

                                Dim rowInkoop = New DboArtikelInkoopRow(rowsInkoop.Rows(0))

                                ' Price and trade discount are always overwritten, even with a
                                ' zero discount.
                                rowInkoop.arti_InkoopPrijs = inkoopprijs
                                rowInkoop.arti_InkoopHandelsKorting = handelsKorting

                                If Not String.IsNullOrEmpty(artikelnrLeverancier) Then
                                    ' arti_uniekArtikelnrLeverancier bewaar ik niet omdat deze te lang kan zijn
                                    rowInkoop.arti_ArtikelnrLev = artikelnrLeverancier
                                End If

                                ' On an existing row only a positive purchase unit replaces the
                                ' price unit; bestelEenheid and verpakkingsFactor are not applied
                                ' to an existing row.
                                If inkoopEenheid > 0 Then
                                    rowInkoop.arti_Prijseenheid = inkoopEenheid
                                End If

                                If statiegeldArtikel > 0 AndAlso statiegeldBedrag > 0 Then
                                    rowInkoop.arti_StatieGeldInternArtikelnr = statiegeldArtikel
                                    rowInkoop.arti_StatieGeld = statiegeldBedrag
                                End If

                                If verwijderingsbijdrageArtikel > 0 AndAlso verwijderingsbijdrageBedrag > 0 Then
                                    rowInkoop.arti_VerwbijdrInternArtikelnr = verwijderingsbijdrageArtikel
                                    rowInkoop.arti_Verwbijdr = verwijderingsbijdrageBedrag
                                End If

                            Else
                                ' With no purchase row yet, a new one is built on the dataset's
                                ' schema with currency EUR and each missing unit set to 1.
                                Dim rowInkoop = New DboArtikelInkoopRow(rowsInkoop.NewRow())

                                For Each p As System.Reflection.PropertyInfo In rowInkoop.GetType().GetProperties()
                                    If (p.CanRead) Then
                                        Dim val = p.GetValue(rowInkoop, Nothing)
                                    End If
                                Next

                                ' Key columns that tie the new row to the article and the
                                ' supplier.
                                rowInkoop.arti_InternArtikelnr = internArtikelnrEW
                                rowInkoop.arti_Levnr = leverancier

                                rowInkoop.arti_InkoopPrijs = inkoopprijs
                                rowInkoop.arti_Valuta = "EUR"
                                rowInkoop.arti_InkoopHandelsKorting = handelsKorting

                                ' arti_uniekArtikelnrLeverancier bewaar ik niet omdat deze te lang kan zijn
                                rowInkoop.arti_ArtikelnrLev = artikelnrLeverancier

                                ' Example: inkoopEenheid 0 gives price unit 1, while inkoopEenheid
                                ' 100 keeps 100.
                                If inkoopEenheid > 0 Then
                                    rowInkoop.arti_Prijseenheid = inkoopEenheid
                                Else
                                    rowInkoop.arti_Prijseenheid = 1
                                End If

                                If bestelEenheid > 0 Then
                                    rowInkoop.arti_Besteleenheid = bestelEenheid
                                Else
                                    rowInkoop.arti_Besteleenheid = 1
                                End If

                                If verpakkingsFactor > 0 Then
                                    rowInkoop.arti_Verpakkingsfactor = verpakkingsFactor
                                Else
                                    rowInkoop.arti_Verpakkingsfactor = 1
                                End If

                                ' Unlike the update branch, the new row gets explicit zeros when
                                ' the deposit or disposal-fee data is incomplete.
                                If statiegeldArtikel > 0 AndAlso statiegeldBedrag > 0 Then
                                    rowInkoop.arti_StatieGeldInternArtikelnr = statiegeldArtikel
                                    rowInkoop.arti_StatieGeld = statiegeldBedrag
                                Else
                                    rowInkoop.arti_StatieGeldInternArtikelnr = 0
                                    rowInkoop.arti_StatieGeld = 0
                                End If

                                If verwijderingsbijdrageArtikel > 0 AndAlso verwijderingsbijdrageBedrag > 0 Then
                                    rowInkoop.arti_VerwbijdrInternArtikelnr = verwijderingsbijdrageArtikel
                                    rowInkoop.arti_Verwbijdr = verwijderingsbijdrageBedrag
                                Else
                                    rowInkoop.arti_VerwbijdrInternArtikelnr = 0
                                    rowInkoop.arti_Verwbijdr = 0
                                End If

                                ' The supplier group is stored as given, including 0 or negative
                                ' values.
                                rowInkoop.arti_ArtikelgroepLev = artikelgroepLeverancier

                                ' The wrapped row is added to the table only after all fields are
                                ' set; rowsInkoop.Update then saves either the changed row or the
                                ' new one.
                                rowsInkoop.Rows.Add(rowInkoop.LinkedDataRow)
                            End If
                            rowsInkoop.Update()
                        End If
                    End If
                End If
                ' Commits the article and purchase changes together.
                _conn.CommitTransaction()
            Catch ex As Exception
                ' Any failure undoes both saves before the exception is rethrown.
                _conn.RollbackTransaction()
                Throw ex
            Finally
                _conn.Dispose()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Creates a new article with its purchase row and a stock row for each branch in one
    ''' transaction and returns the new internal article number. It returns -1 when the input is
    ''' rejected or no context is set. Defaults come from the standard record of the article group,
    ''' and explicit arguments override them.
    ''' </summary>
    Public Function ArtikelAanmaken(artikelgroep As Integer, courantheidscode As String, leverancier As Integer, artikelnr As String, artikelnrLeverancier As String, artikelOmschrijvingLeverancier As String, artikelgroepLeverancier As Integer, inkoopprijs As Decimal, handelsKorting As Decimal, verkoopprijs As Decimal, inkoopEenheid As Double, prijsEenheid As Double, verkoopEenheid As Double, bestelEenheid As Double, verpakkingsFactor As Double, statiegeldArtikel As Integer, statiegeldBedrag As Decimal, verwijderingsbijdrageArtikel As Integer, verwijderingsbijdrageBedrag As Decimal, EAN As String, herkomst As String, OmschrijvingOvernemen As ImportActieOmschrijving, Optional Btwkode As Integer = -1, Optional Voorraadkode As Integer = -1) As Integer

        ' -1 is the failure value returned on every early exit.
        Dim result As Integer = -1

        Dim rowsStam As ExtDataSet = Nothing
        Dim rowsInkoop As ExtDataSet = Nothing
        Dim rowsVrDat As ExtDataSet = Nothing
        Dim rowsFil As ExtDataSet = Nothing

        ' Net purchase price per unit, filled by the purchase step and later used as the average
        ' purchase price; it stays 0 when that step is skipped.
        Dim prijsexBtw As Double = 0
        Dim i As Integer = 0

        'Geen naam meegegeven
        If Not String.IsNullOrEmpty(artikelnrLeverancier) AndAlso String.IsNullOrEmpty(artikelnr) Then
            ' Article number and supplier article number fill each other when only one is given,
            ' so both the article and the purchase row get a number.
            artikelnr = artikelnrLeverancier
        End If

        If String.IsNullOrEmpty(artikelnrLeverancier) AndAlso Not String.IsNullOrEmpty(artikelnr) Then
            artikelnrLeverancier = artikelnr
        End If

        ' Rejects a missing group or supplier (below 1) and a blank article number; Trim turns
        ' Nothing into an empty string, so a null number is rejected too.
        If (artikelgroep < 1) Or (leverancier < 1) Or Trim(artikelnr) = "" Then
            Return result
        End If


        ' Without a context nothing is created and -1 is returned.
        If _DbContext IsNot Nothing Then
            Dim _conn = New ExtSqlConnection(_DbContext.ConnectionString)
            Try
                _conn.BeginTransaction()

                ' TOP(0) returns no rows but yields a dataset with the ArtikelStam schema in which
                ' the new row is created.
                Dim mycmd = ExtSqlCommand.CreateWithParams("SELECT TOP(0) * FROM ArtikelStam")
                mycmd.Connection = _conn
                rowsStam = mycmd.GetExtDataSet()
                If rowsStam IsNot Nothing Then

                    Dim row = New DboArtikelStamRow(rowsStam.NewRow())

                    For Each p As System.Reflection.PropertyInfo In row.GetType().GetProperties()
                        If (p.CanRead) Then
                            Dim val = p.GetValue(row, Nothing)
                        End If
                    Next

                    'Standaardgegevens ophalen
                    Dim myArtikelStandaard As DboArtikelStandaardRow = DboArtikelStandaardRow.GetArtikelStandaard(DbContext.ConnectionString, artikelgroep)
                    ' The group defaults from the standard record are applied first, so every
                    ' explicit argument set below overrides them. The standard record is read
                    ' through the context's connection string, not through the transaction's
                    ' connection.
                    If myArtikelStandaard IsNot Nothing Then
                        row.art_Actief = myArtikelStandaard.arts_Actief
                        row.art_Artikelgroep = myArtikelStandaard.arts_Artikelgroep
                        row.art_Barcode = myArtikelStandaard.arts_Barcode
                        row.art_BeperktHoudbaar = myArtikelStandaard.arts_BeperktHoudbaar
                        row.art_BestelBlokkade = myArtikelStandaard.arts_BestelBlokkade
                        row.art_Breedte = myArtikelStandaard.arts_Breedte
                        row.art_BTWCode = myArtikelStandaard.arts_BTWCode
                        row.art_ConsignatieVoorraad = myArtikelStandaard.arts_ConsignatieVoorraad
                        row.art_GeenAutUpdVerkoopprijs = myArtikelStandaard.arts_GeenAutUpdVerkoopprijs
                        row.art_Gewicht = myArtikelStandaard.arts_Gewicht
                        row.art_Herkomst_Artikel = myArtikelStandaard.arts_Herkomst_Artikel
                        row.art_HoofdLevnr = myArtikelStandaard.arts_HoofdLevnr
                        row.art_Hoogte = myArtikelStandaard.arts_Hoogte
                        row.art_Kode_voorraad = myArtikelStandaard.arts_Kode_voorraad
                        row.art_Kourantheidskode = myArtikelStandaard.arts_Kourantheidskode
                        row.art_Lengte = myArtikelStandaard.arts_Lengte
                        row.art_NietOpPrijslijstGarage = myArtikelStandaard.arts_NietOpPrijslijstGarage
                        row.art_Prijseenheid = myArtikelStandaard.arts_Prijseenheid
                        row.art_RetourBlokkade = myArtikelStandaard.arts_RetourBlokkade
                        row.art_Sorteercode = myArtikelStandaard.arts_Sorteercode
                        row.art_StatieGeld = myArtikelStandaard.arts_StatieGeld
                        row.art_StatiegeldInternArtikelnr = myArtikelStandaard.arts_StatiegeldInternArtikelnr
                        row.art_Verkoopblokkade = myArtikelStandaard.arts_Verkoopblokkade
                        row.art_Verkoopeenheid = myArtikelStandaard.arts_Verkoopeenheid
                        row.art_Verpakkingseenheid = myArtikelStandaard.arts_Verpakkingseenheid
                        row.art_Verwbijdr = myArtikelStandaard.arts_Verwbijdr
                        row.art_VerwbijdrInternArtikelnr = myArtikelStandaard.arts_VerwbijdrInternArtikelnr
                    End If

                    ' The article number is passed through MaxLength with 25. The short number is
                    ' derived by EwAlgemeen.GenereerVerkortNummer from the full input and then
                    ' limited the same way.
                    row.art_Artikelnr = MaxLength(artikelnr, 25)
                    row.art_Verkort_Artikelnr = MaxLength(EwAlgemeen.GenereerVerkortNummer(artikelnr), 25)

                    ' On creation the description is always taken over and OmschrijvingOvernemen
                    ' is not consulted; a null description gives an empty string.
                    row.art_Omschrijving = MaxLength(FixDBNullString(artikelOmschrijvingLeverancier, "").Trim, 60)

                    ' Group and main supplier from the arguments replace any values from the
                    ' standard record.
                    row.art_Artikelgroep = artikelgroep
                    row.art_HoofdLevnr = leverancier
                    ' Origin (passed through MaxLength with 6), barcode and courantheidscode
                    ' override the standard only when they are non-empty.
                    If Not String.IsNullOrEmpty(herkomst) Then
                        row.art_Herkomst_Artikel = MaxLength(herkomst, 6)
                    End If

                    If Not String.IsNullOrEmpty(EAN) Then
                        row.art_Barcode = EAN
                    End If

                    If Not String.IsNullOrEmpty(courantheidscode) Then
                        row.art_Kourantheidskode = courantheidscode
                    End If

                    ' A zero or negative price leaves any value already on the row.
                    If verkoopprijs > 0 Then
                        row.art_Verkoopprijs = verkoopprijs
                    End If

                    ' A positive argument wins after conversion with CShort; otherwise a zero left
                    ' by the standard becomes 1. Example: prijsEenheid 0 with a standard unit of
                    ' 10 keeps 10, and with a standard unit of 0 it becomes 1.
                    If prijsEenheid > 0 Then
                        row.art_Prijseenheid = CShort(prijsEenheid)
                    ElseIf row.art_Prijseenheid = 0 Then
                        row.art_Prijseenheid = 1
                    End If

                    ' Same rule for the sales unit: a positive argument wins, and a remaining zero
                    ' becomes 1.
                    If verkoopEenheid > 0 Then
                        row.art_Verkoopeenheid = verkoopEenheid
                    ElseIf row.art_Verkoopeenheid = 0 Then
                        row.art_Verkoopeenheid = 1
                    End If

                    ' Both update dates are stamped with the current time on creation.
                    row.art_PrijsUpdateDatum = Now()
                    row.art_RaiUpdateDatum = Now()

                    If statiegeldArtikel > 0 AndAlso statiegeldBedrag > 0 Then
                        row.art_StatiegeldInternArtikelnr = statiegeldArtikel
                        row.art_StatieGeld = statiegeldBedrag
                    End If

                    If verwijderingsbijdrageArtikel > 0 AndAlso verwijderingsbijdrageBedrag > 0 Then
                        row.art_VerwbijdrInternArtikelnr = verwijderingsbijdrageArtikel
                        row.art_Verwbijdr = verwijderingsbijdrageBedrag
                    End If

                    ' The optional codes default to -1, which keeps the standard's value; 0 or
                    ' higher overrides it.
                    If Btwkode > -1 Then
                        row.art_BTWCode = Btwkode
                    End If

                    If Voorraadkode > -1 Then
                        row.art_Kode_voorraad = Voorraadkode
                    End If

                    ' New articles are always active and get a fresh GUID, whatever the standard
                    ' says.
                    row.art_Actief = True
                    row.art_GUID = Guid.NewGuid()

                    rowsStam.Rows.Add(row.LinkedDataRow)

                    ' Saving here makes the identity available, so the identity lookup has to
                    ' follow this Update.
                    rowsStam.Update()

                    ' The new internal article number, used as the key for the purchase and stock
                    ' rows and returned to the caller.
                    result = rowsStam.GetLastIdentityForTable("ArtikelStam")

                    ' leverancier is already known to be at least 1; a non-positive identity skips
                    ' the purchase step and leaves prijsexBtw at 0.
                    If (leverancier > 0) AndAlso (result > 0) Then
                        mycmd = mycmd.CreateWithParams("SELECT * FROM ArtikelInkoop WHERE arti_InternArtikelnr = @p0 AND arti_Levnr = @p1", result, leverancier)
                        mycmd.Connection = _conn

                        rowsInkoop = mycmd.GetExtDataSet()
                        If rowsInkoop IsNot Nothing Then
                            If rowsInkoop.Rows.Count > 0 Then

                                ' An existing purchase row keeps its supplier article number
                                ' unless that number is empty.
                                Dim rowInkoop = New DboArtikelInkoopRow(rowsInkoop.Rows(0))


                                rowInkoop.arti_InkoopPrijs = inkoopprijs
                                rowInkoop.arti_InkoopHandelsKorting = handelsKorting
                                If Not String.IsNullOrEmpty(artikelnrLeverancier) AndAlso String.IsNullOrEmpty(rowInkoop.arti_ArtikelnrLev) Then
                                    rowInkoop.arti_ArtikelnrLev = artikelnrLeverancier
                                End If

                                If inkoopEenheid > 0 Then
                                    rowInkoop.arti_Prijseenheid = inkoopEenheid
                                End If
                                ' Protects the division below: a stored price unit of 0 is
                                ' replaced by 1.
                                If rowInkoop.arti_Prijseenheid = 0 Then
                                    rowInkoop.arti_Prijseenheid = 1
                                End If

                                If statiegeldArtikel > 0 AndAlso statiegeldBedrag > 0 Then

                                    rowInkoop.arti_StatieGeldInternArtikelnr = statiegeldArtikel
                                    rowInkoop.arti_StatieGeld = statiegeldBedrag
                                End If

                                If verwijderingsbijdrageArtikel > 0 AndAlso verwijderingsbijdrageBedrag > 0 Then
                                    rowInkoop.arti_VerwbijdrInternArtikelnr = verwijderingsbijdrageArtikel
                                    rowInkoop.arti_Verwbijdr = verwijderingsbijdrageBedrag
                                End If

                                ' Net price per price unit is the purchase price minus the
                                ' trade-discount percentage, divided by the price unit. Example:
                                ' 20.00 with a 25 percent discount and unit 10 gives 20 * 75 / 100
                                ' / 10 = 1.5.
                                prijsexBtw = Convert.ToDouble(inkoopprijs * (100 - handelsKorting) / 100) / rowInkoop.arti_Prijseenheid

                            Else

                                ' Built like the new row in ArtikelBijwerken, except that the
                                ' supplier group is stored only when it is positive.
                                Dim rowInkoop = New DboArtikelInkoopRow(rowsInkoop.NewRow())

                                For Each p As System.Reflection.PropertyInfo In rowInkoop.GetType().GetProperties()
                                    If (p.CanRead) Then
                                        Dim val = p.GetValue(rowInkoop, Nothing)
                                    End If
                                Next

                                rowInkoop.arti_InternArtikelnr = result
                                rowInkoop.arti_Levnr = leverancier
                                rowInkoop.arti_InkoopPrijs = inkoopprijs
                                rowInkoop.arti_Valuta = "EUR"
                                rowInkoop.arti_InkoopHandelsKorting = handelsKorting
                                rowInkoop.arti_ArtikelnrLev = artikelnrLeverancier

                                If artikelgroepLeverancier > 0 Then
                                    rowInkoop.arti_ArtikelgroepLev = artikelgroepLeverancier
                                End If

                                If inkoopEenheid > 0 Then
                                    rowInkoop.arti_Prijseenheid = inkoopEenheid
                                Else
                                    rowInkoop.arti_Prijseenheid = 1
                                End If

                                If bestelEenheid > 0 Then
                                    rowInkoop.arti_Besteleenheid = bestelEenheid
                                Else
                                    rowInkoop.arti_Besteleenheid = 1
                                End If

                                If verpakkingsFactor > 0 Then
                                    rowInkoop.arti_Verpakkingsfactor = verpakkingsFactor
                                Else
                                    rowInkoop.arti_Verpakkingsfactor = 1
                                End If

                                If statiegeldArtikel > 0 AndAlso statiegeldBedrag > 0 Then

                                    rowInkoop.arti_StatieGeldInternArtikelnr = statiegeldArtikel
                                    rowInkoop.arti_StatieGeld = statiegeldBedrag
                                Else
                                    rowInkoop.arti_StatieGeldInternArtikelnr = 0
                                    rowInkoop.arti_StatieGeld = 0
                                End If

                                If verwijderingsbijdrageArtikel > 0 AndAlso verwijderingsbijdrageBedrag > 0 Then
                                    rowInkoop.arti_VerwbijdrInternArtikelnr = verwijderingsbijdrageArtikel
                                    rowInkoop.arti_Verwbijdr = verwijderingsbijdrageBedrag
                                Else
                                    rowInkoop.arti_VerwbijdrInternArtikelnr = 0
                                    rowInkoop.arti_Verwbijdr = 0
                                End If

                                ' For a new purchase row the net price is also divided by the
                                ' packing factor. Example: 20.00 with 25 percent, unit 10 and
                                ' factor 2 gives 15 / 10 / 2 = 0.75.
                                prijsexBtw = Convert.ToDouble(inkoopprijs * (100 - handelsKorting) / 100) / rowInkoop.arti_Prijseenheid / rowInkoop.arti_Verpakkingsfactor
                                rowsInkoop.Rows.Add(rowInkoop.LinkedDataRow)

                            End If

                            ' Saves the changed or new purchase row on the transaction's
                            ' connection.
                            rowsInkoop.Update()
                        End If
                    End If

                    ' i holds the branch number currently being processed.
                    i = -1
                    Dim rowsbdr As ExtDataSet = Nothing
                    ' Every branch listed in BdrNaam gets a stock record for the new article.
                    mycmd = mycmd.CreateWithParams("SELECT bdr_Filiaalnr FROM BdrNaam")
                    mycmd.Connection = _conn
                    rowsbdr = mycmd.GetExtDataSet()
                    If rowsbdr IsNot Nothing Then
                        For Each rowbdr As DataRow In rowsbdr.Rows
                            i = CInt(rowbdr("bdr_Filiaalnr"))

                            rowsVrDat = Nothing
                            ' An existing stock record for this article and branch is left
                            ' untouched, so only missing ones are created.
                            mycmd = mycmd.CreateWithParams("SELECT * FROM ArtikelVrrdGeg WHERE avr_InternArtikelnr = @p0 AND avr_Filiaalnr = @p1", result, i)
                            mycmd.Connection = _conn

                            rowsVrDat = mycmd.GetExtDataSet()
                            If rowsVrDat IsNot Nothing Then
                                If rowsVrDat.RowCount < 1 Then

                                    Dim rowVrDat = New DboArtikelVrrdGegRow(rowsVrDat.NewRow)
                                    rowVrDat.OverwriteMode = True

                                    For Each p As System.Reflection.PropertyInfo In rowVrDat.GetType().GetProperties()
                                        If (p.CanRead) Then
                                            Dim val = p.GetValue(rowVrDat, Nothing)
                                        End If
                                    Next

                                    ' New stock records start with all quantities and limits at
                                    ' zero and an empty picking location.
                                    rowVrDat.avr_InternArtikelnr = result
                                    rowVrDat.avr_Filiaalnr = CShort(i)
                                    rowVrDat.avr_Backorder = 0
                                    rowVrDat.avr_BestelBlokkade = False
                                    rowVrDat.avr_BesteldeVoorraad = 0
                                    rowVrDat.avr_GemiddeldeInkoopPrijs = 0
                                    ' Only when the caller passes Voorraadkode 1 is the computed
                                    ' net price stored as the average purchase price; the default
                                    ' -1, or a code that came only from the standard record, gives
                                    ' 0. Example: prijsexBtw 0.75 with Voorraadkode 1 stores 0.75.
                                    If Voorraadkode = 1 Then
                                        rowVrDat.avr_GemiddeldeInkoopPrijs = prijsexBtw
                                    Else
                                        rowVrDat.avr_GemiddeldeInkoopPrijs = 0
                                    End If
                                    rowVrDat.avr_GereserveerdeVoorraad = 0
                                    rowVrDat.avr_Maximaal = 0
                                    rowVrDat.avr_Minimaal = 0
                                    rowVrDat.avr_PickingLocatieArtikel = ""
                                    rowVrDat.avr_Technisch = 0
                                    rowsVrDat.Rows.Add(rowVrDat.LinkedDataRow)
                                    ' Each branch's row is saved at once, inside the same
                                    ' transaction.
                                    rowsVrDat.Update()
                                End If
                            End If
                        Next
                    End If

                    ' The commit follows the article, the purchase row and all stock rows, so a
                    ' failure anywhere before it rolls all of them back.
                    _conn.CommitTransaction()
                End If
            Catch ex As Exception
                _conn.RollbackTransaction()
                Throw ex
            Finally
                _conn.Dispose()
            End Try
        End If

        ' The new identity, or -1 when creation was skipped.
        Return result

    End Function

    ''' <summary>
    ''' Every method depends on this context; ArtikelAanwezig uses it without a null check.
    ''' </summary>
    Public Sub New(dbContext As ExtDbContext)
        _DbContext = dbContext
    End Sub


    ''' <summary>
    ''' Replacing the context affects later calls only, because each update or create call reads the
    ''' connection string when it opens its connection.
    ''' </summary>
    Public Property DbContext() As ExtDbContext
        Get
            Return _DbContext
        End Get
        Set(value As ExtDbContext)
            _DbContext = value
        End Set
    End Property
End Class
